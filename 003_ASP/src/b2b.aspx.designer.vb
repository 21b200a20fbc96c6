Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class b2b_aspx
    Inherits torravan.b2b
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/b2b.aspx"
        If Not b2b_aspx.__initialized Then
            Dim dependencies() As String = New String(1) {}
            dependencies(0) = "~/b2b.aspx"
            dependencies(1) = "~/Main.Master"
            b2b_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            b2b_aspx.__initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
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
    Private Function __BuildControllmeta() As Literal
        Dim ctrl As Literal = New Literal()
        Me.lmeta = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lmeta"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim meta As Literal = Me.__BuildControllmeta()
        parser.AddParsedSubObject(meta)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control5()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        Me.__BuildControl__control4(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = Me.__BuildControl__control3()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable3() As Table
        Dim ctrl As Table = New Table()
        Me.Table3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table3"
        ctrl.CssClass = "tabMain"
        ctrl.Height = New Unit(10.0, UnitType.Pixel)
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.Width = New Unit(980.0, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        Me.__BuildControl__control2(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Login:     " & vbCrLf & "                        "))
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
        ctrl.Width = New Unit(130.0, UnitType.Pixel)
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
    Private Function __BuildControl__control12() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim login As TextBox = Me.__BuildControltbLogin()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(login)
        Dim validator As RequiredFieldValidator = Me.__BuildControlrfvLogin()
        parser.AddParsedSubObject(validator)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = Me.__BuildControl__control11()
        __ctrl.Add(labelCell)
        Dim inputCell As TableCell = Me.__BuildControl__control12()
        __ctrl.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control10(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Hasło:" & vbCrLf & "                        "))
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
        ctrl.Width = New Unit(130.0, UnitType.Pixel)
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
    Private Function __BuildControl__control16() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim password As TextBox = Me.__BuildControltbHaslo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(password)
        Dim validator As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator1()
        parser.AddParsedSubObject(validator)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = Me.__BuildControl__control15()
        __ctrl.Add(labelCell)
        Dim inputCell As TableCell = Me.__BuildControl__control16()
        __ctrl.Add(inputCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control14(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As TableCell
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
    Private Function __BuildControl__control20() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim loginButton As Button = Me.__BuildControlbZaloguj()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(loginButton)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As TableCellCollection)
        Dim emptyCell As TableCell = Me.__BuildControl__control19()
        __ctrl.Add(emptyCell)
        Dim buttonCell As TableCell = Me.__BuildControl__control20()
        __ctrl.Add(buttonCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control18(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableRowCollection)
        Dim loginRow As TableRow = Me.__BuildControl__control9()
        __ctrl.Add(loginRow)
        Dim passwordRow As TableRow = Me.__BuildControl__control13()
        __ctrl.Add(passwordRow)
        Dim buttonRow As TableRow = Me.__BuildControl__control17()
        __ctrl.Add(buttonRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable2() As Table
        Dim ctrl As Table = New Table()
        Me.Table2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table2"
        Me.__BuildControl__control8(ctrl.Rows)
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
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
        Dim loginTable As Table = Me.__BuildControlTable2()
        parser.AddParsedSubObject(loginTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     <div>" & vbCrLf & "                        "))
        Dim info As Label = Me.__BuildControllInfo()
        parser.AddParsedSubObject(info)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                     </div>" & vbCrLf & "                    " & vbCrLf & "            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell2() As TableCell
        Dim ctrl As TableCell = New TableCell()
        Me.TableCell2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell2"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""border2"">" & vbCrLf & "        <span class=""text12""> </span>" & vbCrLf & "                  " & vbCrLf & "            "))
        Dim loginPanel As Panel = Me.__BuildControlPanel1()
        parser.AddParsedSubObject(loginPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              " & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb2b() As Label
        Dim ctrl As Label = New Label()
        Me.lb2b = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb2b"
        ctrl.Text = ""
        ctrl.CssClass = "text12"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell1() As TableCell
        Dim ctrl As TableCell = New TableCell()
        Me.TableCell1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell1"
        Dim message As Label = Me.__BuildControllb2b()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(message)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As TableCellCollection)
        Dim loginCell As TableCell = Me.__BuildControlTableCell2()
        __ctrl.Add(loginCell)
        Dim messageCell As TableCell = Me.__BuildControlTableCell1()
        __ctrl.Add(messageCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow2() As TableRow
        Dim ctrl As TableRow = New TableRow()
        Me.TableRow2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow2"
        Me.__BuildControl__control7(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlliOpis() As Literal
        Dim ctrl As Literal = New Literal()
        Me.liOpis = ctrl
        ctrl.ID = "liOpis"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcell12() As TableCell
        Dim ctrl As TableCell = New TableCell()
        Me.cell12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cell12"
        ctrl.ColumnSpan = 2
        ctrl.HorizontalAlign = HorizontalAlign.Left
        Dim description As Literal = Me.__BuildControlliOpis()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(description)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlcell12()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        Me.__BuildControl__control22(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcell1() As TableCell
        Dim ctrl As TableCell = New TableCell()
        Me.cell1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cell1"
        ctrl.ColumnSpan = 2
        ctrl.HorizontalAlign = HorizontalAlign.Center
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <iframe frameborder=""0"" src=""../b2b.html"" class=""iframeb2b""></iframe>" & vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlcell1()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control24(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableRowCollection)
        Dim loginRow As TableRow = Me.__BuildControlTableRow2()
        __ctrl.Add(loginRow)
        Dim descriptionRow As TableRow = Me.__BuildControl__control21()
        __ctrl.Add(descriptionRow)
        Dim frameRow As TableRow = Me.__BuildControl__control23()
        __ctrl.Add(frameRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable1() As Table
        Dim ctrl As Table = New Table()
        Me.Table1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.CssClass = "tabMain"
        ctrl.Width = New Unit(980.0, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 5
        Me.__BuildControl__control6(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim headerTable As Table = Me.__BuildControlTable3()
        parser.AddParsedSubObject(headerTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        Dim mainTable As Table = Me.__BuildControlTable1()
        parser.AddParsedSubObject(mainTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As b2b_aspx)
        __ctrl.MasterPageFile = "~/Main.Master"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentHead", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(b2b_aspx.__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1438157966
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
