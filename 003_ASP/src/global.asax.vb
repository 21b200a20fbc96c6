Namespace ASP
    ''' <summary>
    ''' The application class that Global.asax names: the code-behind's Global_asax, as the
    ''' precompiled site loads it.
    ''' </summary>
    Public Class _global_asax
        Inherits torravan.Global_asax
    End Class
End Namespace
