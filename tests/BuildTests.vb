Public Class BuildTests
    ''' <summary>The code-behind assembly loads and holds the application class the site starts.</summary>
    <Fact>
    Public Sub CodeBehindAssemblyHoldsGlobalAsax()
        Dim t As Type = GetType(torravan.Global_asax)
        Assert.True(GetType(System.Web.HttpApplication).IsAssignableFrom(t))
    End Sub
End Class
