Option Strict On
Option Explicit On

Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.Profile
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <CompilerGlobalScope()>
    Public Class login_aspx
        Inherits torravan.login
        Implements IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/login.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(0) {}
                dependencies(0) = "~/login.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile() As DefaultProfile
            Get
                Return CType(Me.Context.Profile, DefaultProfile)
            End Get
        End Property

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

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim ctrl As HtmlMeta = New HtmlMeta()
            CType(ctrl, IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
            ctrl.Content = "IE=EmulateIE9"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "~/css/login.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Logowanie"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Dim meta As HtmlMeta = Me.__BuildControl__control3()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(meta)
            Dim link As HtmlLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(link)
            Dim title As HtmlTitle = Me.__BuildControl__control5()
            parser.AddParsedSubObject(title)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Login:     " & vbCrLf & "                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbLogin() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.tbLogin = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbLogin"
            ctrl.CssClass = "textBoxText"
            ctrl.MaxLength = 50
            ctrl.Width = New Unit(130.0R, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfvLogin() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.rfvLogin = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvLogin"
            ctrl.ControlToValidate = "tbLogin"
            ctrl.ErrorMessage = " !"
            ctrl.ValidationGroup = "Login"
            ctrl.Display = ValidatorDisplay.Dynamic
            ctrl.CssClass = "obszKomWazne"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim loginBox As TextBox = Me.__BuildControltbLogin()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(loginBox)
            Dim validator As RequiredFieldValidator = Me.__BuildControlrfvLogin()
            parser.AddParsedSubObject(validator)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As TableCellCollection)
            Dim labelCell As TableCell = Me.__BuildControl__control9()
            __ctrl.Add(labelCell)
            Dim inputCell As TableCell = Me.__BuildControl__control10()
            __ctrl.Add(inputCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control8(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Hasło:" & vbCrLf & "                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbHaslo() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.tbHaslo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbHaslo"
            ctrl.CssClass = "textBoxText"
            ctrl.TextMode = TextBoxMode.Password
            ctrl.MaxLength = 20
            ctrl.Width = New Unit(130.0R, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.RequiredFieldValidator1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RequiredFieldValidator1"
            ctrl.ControlToValidate = "tbHaslo"
            ctrl.ErrorMessage = " !"
            ctrl.ValidationGroup = "Login"
            ctrl.Display = ValidatorDisplay.Dynamic
            ctrl.CssClass = "obszKomWazne"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim passwordBox As TextBox = Me.__BuildControltbHaslo()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(passwordBox)
            Dim validator As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator1()
            parser.AddParsedSubObject(validator)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As TableCellCollection)
            Dim labelCell As TableCell = Me.__BuildControl__control13()
            __ctrl.Add(labelCell)
            Dim inputCell As TableCell = Me.__BuildControl__control14()
            __ctrl.Add(inputCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control12(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbZaloguj() As Button
            Dim ctrl As Button = New Button()
            Me.bZaloguj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bZaloguj"
            ctrl.CssClass = "but1"
            ctrl.Text = "Zaloguj"
            ctrl.ValidationGroup = "Login"
            ctrl.UseSubmitBehavior = False
            ctrl.OnClientClick = "javascript :if ( Page_ClientValidate() ) {this.disabled = true; this.value = 'Ładowanie...';}"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim loginButton As Button = Me.__BuildControlbZaloguj()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(loginButton)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As TableCellCollection)
            Dim emptyCell As TableCell = Me.__BuildControl__control17()
            __ctrl.Add(emptyCell)
            Dim buttonCell As TableCell = Me.__BuildControl__control18()
            __ctrl.Add(buttonCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control16(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As TableRowCollection)
            Dim loginRow As TableRow = Me.__BuildControl__control7()
            __ctrl.Add(loginRow)
            Dim passwordRow As TableRow = Me.__BuildControl__control11()
            __ctrl.Add(passwordRow)
            Dim buttonRow As TableRow = Me.__BuildControl__control15()
            __ctrl.Add(buttonRow)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTable2() As Table
            Dim ctrl As Table = New Table()
            Me.Table2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table2"
            Me.__BuildControl__control6(ctrl.Rows)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllInfo() As Label
            Dim ctrl As Label = New Label()
            Me.lInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lInfo"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPanel1() As Panel
            Dim ctrl As Panel = New Panel()
            Me.Panel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Panel1"
            ctrl.DefaultButton = "bZaloguj"
            ctrl.CssClass = "loginpanel"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
            Dim loginTable As Table = Me.__BuildControlTable2()
            parser.AddParsedSubObject(loginTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div>" & vbCrLf & "                                "))
            Dim infoLabel As Label = Me.__BuildControllInfo()
            parser.AddParsedSubObject(infoLabel)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                             </div>" & vbCrLf & "                            " & vbCrLf & "             "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            ctrl.Target = "_parent"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim loginPanel As Panel = Me.__BuildControlPanel1()
            parser.AddParsedSubObject(loginPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As login_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & vbCrLf))
            Dim head As HtmlHead = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & vbCrLf & "    "))
            Dim form As HtmlForm = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1222900337
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
