' Builds the control tree of a page where a user enters a shop login to request a password-reset
' e-mail, and hosts it in the "ContentDane" placeholder of ~/Main.Master. FrameworkInitialize
' starts the chain: __BuildControlTree registers a template, and the master later runs it to build
' an outer 980-pixel table. The middle row of that table holds instruction text, Panel1 and the
' lTech label. Panel1 wraps an inner table with the login box, its validator and the bReset
' button, followed by the lInfo label. Each named control is stored in its matching member as it
' is created, so other members of the class can reach it after the tree exists.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class przypomnijhaslo_aspx
    Inherits torravan.przypomnijhaslo
    Implements Global.System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of the page class; it is set only once, after the first constructor
    ''' has computed the dependency list.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the wrapped dependency list built once by the constructor and handed to
    ''' AddWrappedFileDependencies on every request.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' The path is set before any other work so that relative URLs and the dependency paths
        ' below resolve against this page.
        Me.AppRelativeVirtualPath = "~/przypomnijhaslo.aspx"
        ' The dependency list is built only by the first instance; later instances reuse
        ' __fileDependencies.
        If Not przypomnijhaslo_aspx.__initialized Then
            ' Dim (1) gives two slots, one for the page itself and one for its master, so a change
            ' to either file invalidates the page.
            Dim dependencies(1) As String
            dependencies(0) = "~/przypomnijhaslo.aspx"
            dependencies(1) = "~/Main.Master"
            przypomnijhaslo_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            przypomnijhaslo_aspx.__initialized = True
        End If
        ' ScriptTimeout is in seconds and is assigned again on every construction, not only on
        ' first use.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As TableCell
        Dim cell As New TableCell()
        ' Each control has the page's style-sheet skin applied before its own properties are set,
        ' so the explicit values below override the skin.
        cell.ApplyStyleSheetSkin(Me)
        ' A 10-pixel spacer cell; its row has one cell and no column span.
        cell.Height = New Unit(10.0, UnitType.Pixel)
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control5()
        __ctrl.Add(cell)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control4(row.Cells)
        Return row
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Height = New Unit(10.0, UnitType.Pixel)
        ' Spans both columns of Table2, whose other rows each have a label cell and an input cell.
        cell.ColumnSpan = 2
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control11()
        __ctrl.Add(cell)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control10(row.Cells)
        Return row
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' Puts the "Login:" caption into the left column of Table2.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Login:     " & vbCrLf & "                                "))
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltbLogin() As TextBox
        Dim textBoxControl As New TextBox()
        ' The member is assigned before configuration, so it refers to the same instance placed in
        ' the tree.
        tbLogin = textBoxControl
        textBoxControl.ApplyStyleSheetSkin(Me)
        textBoxControl.ID = "tbLogin"
        textBoxControl.CssClass = "textBoxText"
        ' The client-side limit stops the box at 50 characters.
        textBoxControl.MaxLength = 50
        textBoxControl.Width = New Unit(130.0, UnitType.Pixel)
        Return textBoxControl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        RequiredFieldValidator1 = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "RequiredFieldValidator1"
        ' Must equal tbLogin's ID; if that ID changes, the validator can no longer find its
        ' target.
        validator.ControlToValidate = "tbLogin"
        validator.ErrorMessage = " !"
        ' Shares the "Login" group with bReset, so that button triggers this check and controls in
        ' other groups do not.
        validator.ValidationGroup = "Login"
        ' Dynamic display takes no layout space until the field is empty and the " !" marker
        ' appears.
        validator.Display = ValidatorDisplay.Dynamic
        validator.CssClass = "obszKomWazne"
        Return validator
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        ' The text box is added before the validator, so the marker renders directly after the
        ' input.
        Dim textBoxControl As TextBox = Me.__BuildControltbLogin()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(textBoxControl)
        Dim validator As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator1()
        parser.AddParsedSubObject(validator)
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control13(ByVal __ctrl As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control14()
        __ctrl.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control15()
        __ctrl.Add(secondCell)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control13(row.Cells)
        Return row
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' A non-breaking space keeps the empty left cell under the caption from collapsing.
        parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbReset() As Button
        Dim buttonControl As New Button()
        bReset = buttonControl
        buttonControl.ApplyStyleSheetSkin(Me)
        buttonControl.ID = "bReset"
        buttonControl.CssClass = "but1"
        buttonControl.Text = "Resetuj"
        ' Clicking bReset validates only the "Login" group, so an empty login blocks the postback
        ' through RequiredFieldValidator1.
        buttonControl.ValidationGroup = "Login"
        Return buttonControl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim buttonControl As Button = Me.__BuildControlbReset()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(buttonControl)
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control18()
        __ctrl.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control19()
        __ctrl.Add(secondCell)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control17(row.Cells)
        Return row
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As TableRowCollection)
        Dim firstRow As TableRow = Me.__BuildControl__control9()
        __ctrl.Add(firstRow)
        Dim secondRow As TableRow = Me.__BuildControl__control12()
        __ctrl.Add(secondRow)
        Dim thirdRow As TableRow = Me.__BuildControl__control16()
        __ctrl.Add(thirdRow)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTable2() As Table
        Dim tableControl As New Table()
        Table2 = tableControl
        tableControl.ApplyStyleSheetSkin(Me)
        tableControl.ID = "Table2"
        Me.__BuildControl__control8(tableControl.Rows)
        Return tableControl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllInfo() As Label
        Dim labelControl As New Label()
        lInfo = labelControl
        labelControl.ApplyStyleSheetSkin(Me)
        labelControl.ID = "lInfo"
        ' Starts empty; as built here, lInfo shows nothing until Text is assigned.
        labelControl.Text = ""
        Return labelControl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlPanel1() As Panel
        Dim panelControl As New Panel()
        Panel1 = panelControl
        panelControl.ApplyStyleSheetSkin(Me)
        panelControl.ID = "Panel1"
        ' Pressing Enter inside the panel submits bReset; the string must match that button's ID.
        panelControl.DefaultButton = "bReset"
        Dim parser As IParserAccessor = panelControl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim tableControl As Table = Me.__BuildControlTable2()
        parser.AddParsedSubObject(tableControl)
        ' Literal markup wraps lInfo in a div after a line break, placing it below Table2.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div>" & vbCrLf & "                             <br />" & vbCrLf & "                                "))
        Dim labelControl As Label = Me.__BuildControllInfo()
        parser.AddParsedSubObject(labelControl)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                             </div>" & vbCrLf & "                            " & vbCrLf & "        "))
        Return panelControl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' The instruction text, in Polish, asks for the shop login so a reset e-mail can be sent;
        ' Panel1 follows it in the same left cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "        Wpisz poniżej swój login do sklepu, aby otrzymać e-maila, który pozwoli na reset hasła." & vbCrLf & "        "))
        Dim panelControl As Panel = Me.__BuildControlPanel1()
        parser.AddParsedSubObject(panelControl)
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllTech() As Label
        Dim labelControl As New Label()
        lTech = labelControl
        labelControl.ApplyStyleSheetSkin(Me)
        labelControl.ID = "lTech"
        labelControl.Text = ""
        labelControl.CssClass = "text18b"
        Return labelControl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTableCell1() As TableCell
        Dim cell As New TableCell()
        ' The centered right-hand cell holds only lTech, which also starts with empty text.
        TableCell1 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell1"
        cell.HorizontalAlign = HorizontalAlign.Center
        Dim labelControl As Label = Me.__BuildControllTech()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(labelControl)
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control7()
        __ctrl.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControlTableCell1()
        __ctrl.Add(secondCell)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTableRow1() As TableRow
        Dim row As New TableRow()
        TableRow1 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow1"
        Me.__BuildControl__control6(row.Cells)
        Return row
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTableCell3() As TableCell
        Dim cell As New TableCell()
        TableCell3 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell3"
        ' Spans the two columns of TableRow1; the first row of Table3 has one unspanned cell.
        cell.ColumnSpan = 2
        Return cell
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control20(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell3()
        __ctrl.Add(cell)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTableRow3() As TableRow
        Dim row As New TableRow()
        TableRow3 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow3"
        ' A 20-pixel bottom row holding an empty cell.
        row.Height = New Unit(20.0, UnitType.Pixel)
        Me.__BuildControl__control20(row.Cells)
        Return row
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        Dim firstRow As TableRow = Me.__BuildControl__control3()
        __ctrl.Add(firstRow)
        Dim secondRow As TableRow = Me.__BuildControlTableRow1()
        __ctrl.Add(secondRow)
        Dim thirdRow As TableRow = Me.__BuildControlTableRow3()
        __ctrl.Add(thirdRow)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTable3() As Table
        Dim tableControl As New Table()
        Table3 = tableControl
        ' Table3 is built inside the content template, so it is tied to this page as its
        ' TemplateControl; the nested controls get no such assignment here.
        tableControl.TemplateControl = Me
        tableControl.ApplyStyleSheetSkin(Me)
        tableControl.ID = "Table3"
        tableControl.CssClass = "tabMain"
        tableControl.HorizontalAlign = HorizontalAlign.Center
        tableControl.Width = New Unit(980.0, UnitType.Pixel)
        ' Zero border, 3-pixel spacing and no padding set the spacing between the outer cells.
        tableControl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        tableControl.CellSpacing = 3
        tableControl.CellPadding = 0
        Me.__BuildControl__control2(tableControl.Rows)
        Return tableControl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        Dim tableControl As Table = Me.__BuildControlTable3()
        parser.AddParsedSubObject(tableControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    " & vbCrLf))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As przypomnijhaslo_aspx)
        ' The master page file is set before the content template is registered, so the template
        ' is bound to a placeholder of that master.
        __ctrl.MasterPageFile = "~/Main.Master"
        Me.InitializeCulture()
        ' The template builder stores only a delegate to __BuildControlContent2; the content
        ' controls do not exist until the master invokes it.
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        ' Only a line-break literal goes directly on the page; all visible markup comes through
        ' the content template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        ' The base initialization runs first, then the tree is built, so the tree attaches to an
        ' initialized page.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        ' Registers the shared two-file list, so a change to this page or to Main.Master
        ' invalidates it.
        Me.AddWrappedFileDependencies(przypomnijhaslo_aspx.__fileDependencies)
        ' Turns on request validation, so form, query-string and cookie values are checked when
        ' they are read, not at this call.
        Me.Request.ValidateInput()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed value is returned on every call, whatever the instance or request.
        Return 1484532039
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        ' Passes the request straight to the base page pipeline, which drives FrameworkInitialize
        ' and the page life cycle.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
