' Serves the page at "~/zdjecie.aspx" as a fixed page: a doctype and opening html tag, a head
' holding an X-UA-Compatible meta tag and the title "Zdjecie", and an empty body. The constructor
' records the page's file dependency once in shared fields, and FrameworkInitialize reads those
' fields later. FrameworkInitialize builds the control tree, attaches the dependency list, and
' then turns on request input validation. Request handling itself is passed to the base page.
Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class zdjecie_aspx
    Inherits torravan.zdjecie
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' These fields are shared across all instances, so the first page constructed builds the
    ''' dependency list and every later instance reuses it.
    ''' </summary>
    Private Shared initialized As Boolean
    Private Shared fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
    MyBase.New()
    Me.AppRelativeVirtualPath = "~/zdjecie.aspx"
    If Not zdjecie_aspx.initialized Then
        Dim dependencies() As String = New String(0) {}
        dependencies(0) = "~/zdjecie.aspx"
        zdjecie_aspx.fileDependencies = Me.GetWrappedFileDependencies(dependencies)
        zdjecie_aspx.initialized = True
    End If
    ' ScriptTimeout is measured in seconds, so this allows 30,000,000 seconds. It is set on every
    ' construction, not only the first.
    Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False means handlers such as Page_Load are not wired up by name, so only handlers
    ''' attached explicitly will run.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildMetaControl() As System.Web.UI.HtmlControls.HtmlMeta
        Dim meta As System.Web.UI.HtmlControls.HtmlMeta = New System.Web.UI.HtmlControls.HtmlMeta()
        ' The attribute is set by name, so it renders as http-equiv="X-UA-Compatible" with content
        ' "IE=EmulateIE9".
        CType(meta, System.Web.UI.IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
        meta.Content = "IE=EmulateIE9"
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTitleControl() As System.Web.UI.HtmlControls.HtmlTitle
        Dim title As System.Web.UI.HtmlControls.HtmlTitle = New System.Web.UI.HtmlControls.HtmlTitle()
        Dim parser As System.Web.UI.IParserAccessor = CType(title, System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Zdjecie"))
        Return title
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildHeadControl() As System.Web.UI.HtmlControls.HtmlHead
        Dim headControl As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
        Dim meta As System.Web.UI.HtmlControls.HtmlMeta = Me.BuildMetaControl()
        Dim parser As System.Web.UI.IParserAccessor = CType(headControl, System.Web.UI.IParserAccessor)
        ' The meta tag is added before the title, so it renders first inside the head.
        parser.AddParsedSubObject(meta)
        Dim title As System.Web.UI.HtmlControls.HtmlTitle = Me.BuildTitleControl()
        parser.AddParsedSubObject(title)
        Return headControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildControlTree(ByVal ctrl As zdjecie_aspx)
        Me.InitializeCulture()
        Dim parser As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)
        ' The order of AddParsedSubObject calls sets the render order: doctype and opening html
        ' first, then the head, then the empty body and closing tags.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & vbCrLf))
        Dim headControl As System.Web.UI.HtmlControls.HtmlHead = Me.BuildHeadControl()
        parser.AddParsedSubObject(headControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.BuildControlTree(Me)
        ' The constructor has already run at this point, so the shared dependency list is filled
        ' in.
        Me.AddWrappedFileDependencies(zdjecie_aspx.fileDependencies)
        ' Validation is enabled after the tree is built, so request collections are checked when
        ' they are first read.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns the same fixed value for every instance.
        Return -1836317684
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
