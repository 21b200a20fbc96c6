' Builds the control tree of a page that uses ~/Main.Master and fills that master's ContentDane
' placeholder with a centred 980-pixel table. The table has a 10-pixel spacer row, a row pairing a
' bordered login panel with a centred lTech label, and a row spanning both columns with an iframe
' for tech.html. Construction runs top-down from FrameworkInitialize: __BuildControlTree registers
' a template that calls __BuildControlContent2, which builds Table3, and each row and cell builder
' creates its control, applies the theme skin, sets properties and appends children in document
' order. Named controls are stored in their matching fields as they are created, and the login
' text boxes, their validators and the button share the "Login" validation group.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Implementing IRequiresSessionState gives every request for this page read-write session access
''' on top of the tech base page.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class tech_aspx
    Inherits torravan.tech
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared, so the first instance constructed in the application domain sets it, and later
    ''' constructors skip building the dependency list.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Wrapped dependency list for the page file and its master, built once in the constructor and
    ''' passed to AddWrappedFileDependencies on every FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/tech.aspx"
        If Not __initialized Then
            ' dependencies(1) declares indexes 0 and 1, so the array holds exactly two paths.
            Dim dependencies(1) As String
            dependencies(0) = "~/tech.aspx"
            dependencies(1) = "~/Main.Master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds and is reassigned by every construction, not only
        ' the first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            ' CType throws InvalidCastException when the context profile is some other type; a
            ' Nothing profile comes back as Nothing.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            ' Returning False stops ASP.NET from wiring Page_Load-style handlers by name, so any
            ' page event handler must be attached explicitly.
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As _global_asax
        Get
            ' Throws InvalidCastException if the running application instance is not a
            ' _global_asax.
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As TableCell
        Dim cell As New TableCell()
        ' The skin is applied before any explicit property, so each value set below overrides what
        ' the theme's skin supplies; every builder here keeps that order.
        cell.ApplyStyleSheetSkin(Me)
        cell.Height = New Unit(10.0, UnitType.Pixel)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        ' The spacer row gets one cell only, while TableRow1 below has two.
        Dim cell As TableCell = __BuildControl__control5()
        __ctrl.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control4(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' The label text is a literal with surrounding whitespace, so it renders as static markup
        ' and has no server control to reach.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Login:     " & vbCrLf & "                                "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbLogin() As TextBox
        Dim textBox As New TextBox()
        ' The field is assigned before configuration, so it refers to the same instance that ends
        ' up in the tree.
        tbLogin = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "tbLogin"
        textBox.CssClass = "textBoxText"
        ' MaxLength renders as the browser's maxlength attribute, so it limits typing but not what
        ' a posted form can contain.
        textBox.MaxLength = 50
        textBox.Width = New Unit(130.0, UnitType.Pixel)
        Return textBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        RequiredFieldValidator1 = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "RequiredFieldValidator1"
        ' Must equal the ID set on tbLogin; the validator looks the control up by that ID in the
        ' same naming container and throws at runtime if it is not found.
        validator.ControlToValidate = "tbLogin"
        validator.ErrorMessage = " !"
        ' Matches the button's group, so this validator runs for a bZaloguj click but not for
        ' controls in other groups.
        validator.ValidationGroup = "Login"
        ' Dynamic display takes up no layout space until the " !" marker is shown.
        validator.Display = ValidatorDisplay.Dynamic
        validator.CssClass = "obszKomWazne"
        Return validator
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim textBox As TextBox = __BuildControltbLogin()
        Dim parser As IParserAccessor = cell
        ' Text box is added before the validator, so the marker renders to its right.
        parser.AddParsedSubObject(textBox)
        Dim validator As RequiredFieldValidator = __BuildControlRequiredFieldValidator1()
        parser.AddParsedSubObject(validator)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = __BuildControl__control11()
        __ctrl.Add(labelCell)
        Dim inputCell As TableCell = __BuildControl__control12()
        __ctrl.Add(inputCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control10(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Hasło:" & vbCrLf & "                                "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbHaslo() As TextBox
        Dim textBox As New TextBox()
        tbHaslo = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "tbHaslo"
        textBox.CssClass = "textBoxText"
        ' Password mode masks input and does not re-render the value after a postback, so the user
        ' must retype it after a failed attempt.
        textBox.TextMode = TextBoxMode.Password
        textBox.MaxLength = 20
        textBox.Width = New Unit(130.0, UnitType.Pixel)
        Return textBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator2() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        RequiredFieldValidator2 = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "RequiredFieldValidator2"
        ' Tied to the ID set on tbHaslo; the two strings must change together.
        validator.ControlToValidate = "tbHaslo"
        validator.ErrorMessage = " !"
        validator.ValidationGroup = "Login"
        validator.Display = ValidatorDisplay.Dynamic
        validator.CssClass = "obszKomWazne"
        Return validator
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim textBox As TextBox = __BuildControltbHaslo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(textBox)
        ' A non-breaking space separates the password box from its validator marker, unlike the
        ' login cell.
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                                    "))
        Dim validator As RequiredFieldValidator = __BuildControlRequiredFieldValidator2()
        parser.AddParsedSubObject(validator)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = __BuildControl__control15()
        __ctrl.Add(labelCell)
        Dim inputCell As TableCell = __BuildControl__control16()
        __ctrl.Add(inputCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control14(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' Empty placeholder cell keeps the button in the second column, under the input boxes.
        parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbZaloguj() As Button
        Dim button As New Button()
        Me.bZaloguj = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "bZaloguj"
        button.CssClass = "but1"
        button.Text = "Zaloguj"
        button.ValidationGroup = "Login"
        ' Rendered as a plain button that posts back through script appended after OnClientClick,
        ' so disabling it in the click handler still lets the postback and server Click happen.
        button.UseSubmitBehavior = False
        ' Page_ClientValidate is called without a group name; only when it returns true is the
        ' button disabled and relabelled, so a failed check leaves it clickable.
        button.OnClientClick = "javascript :if ( Page_ClientValidate() ) {this.disabled = true; this.value = 'Ładowanie...';}"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim button As Button = __BuildControlbZaloguj()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(button)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As TableCellCollection)
        Dim emptyCell As TableCell = __BuildControl__control19()
        __ctrl.Add(emptyCell)
        Dim buttonCell As TableCell = __BuildControl__control20()
        __ctrl.Add(buttonCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control18(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableRowCollection)
        ' Rows are appended in display order: login, password, then the button row.
        Dim loginRow As TableRow = __BuildControl__control9()
        __ctrl.Add(loginRow)
        Dim passwordRow As TableRow = __BuildControl__control13()
        __ctrl.Add(passwordRow)
        Dim buttonRow As TableRow = __BuildControl__control17()
        __ctrl.Add(buttonRow)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable2() As Table
        Dim table As New Table()
        Table2 = table
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table2"
        __BuildControl__control8(table.Rows)
        Return table
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllInfo() As Label
        Dim label As New Label()
        lInfo = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lInfo"
        label.Text = ""
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPanel1() As Panel
        Dim panel As New Panel()
        Panel1 = panel
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "Panel1"
        ' Pressing Enter in any input of this panel triggers bZaloguj, which runs the same Login
        ' validation as a click.
        panel.DefaultButton = "bZaloguj"
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim table As Table = __BuildControlTable2()
        parser.AddParsedSubObject(table)
        ' lInfo sits in its own div below the form table, so any text set on it appears under the
        ' button row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div>" & vbCrLf & "                                "))
        Dim label As Label = __BuildControllInfo()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                             </div>" & vbCrLf & "                            " & vbCrLf & "        "))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' The border2 div wraps the whole panel, so the login form and lInfo share one bordered
        ' box.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""border2"">" & vbCrLf & "        "))
        Dim panel As Panel = __BuildControlPanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </div>" & vbCrLf & "        "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllTech() As Label
        Dim label As New Label()
        lTech = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lTech"
        ' Renders empty unless Text is set before rendering; text18b is its only styling.
        label.Text = ""
        label.CssClass = "text18b"
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTableCell1() As TableCell
        Dim cell As New TableCell()
        TableCell1 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell1"
        ' Centres lTech within the second cell of TableRow1.
        cell.HorizontalAlign = HorizontalAlign.Center
        Dim label As Label = __BuildControllTech()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableCellCollection)
        Dim loginCell As TableCell = __BuildControl__control7()
        __ctrl.Add(loginCell)
        Dim titleCell As TableCell = __BuildControlTableCell1()
        __ctrl.Add(titleCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTableRow1() As TableRow
        Dim row As New TableRow()
        TableRow1 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow1"
        __BuildControl__control6(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTableCell3() As TableCell
        Dim cell As New TableCell()
        TableCell3 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell3"
        ' ColumnSpan 2 matches the two cells of TableRow1, so the iframe spans the login cell and
        ' the title cell.
        cell.ColumnSpan = 2
        Dim parser As IParserAccessor = cell
        ' The src is relative, so tech.html resolves against the page's own URL.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <iframe frameborder=""0"" src=""tech.html"" class=""iframetech""></iframe>" & vbCrLf & "        "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell3()
        __ctrl.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTableRow3() As TableRow
        Dim row As New TableRow()
        TableRow3 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow3"
        ' A row height of 20 pixels is a minimum; the row grows to fit the iframe's size set by
        ' iframetech.
        row.Height = New Unit(20.0, UnitType.Pixel)
        __BuildControl__control21(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        ' Row order fixes the layout: spacer, then login and title, then the iframe.
        Dim spacerRow As TableRow = __BuildControl__control3()
        __ctrl.Add(spacerRow)
        Dim mainRow As TableRow = __BuildControlTableRow1()
        __ctrl.Add(mainRow)
        Dim frameRow As TableRow = __BuildControlTableRow3()
        __ctrl.Add(frameRow)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable3() As Table
        Dim table As New Table()
        Table3 = table
        ' Table3 alone gets its TemplateControl set here, because it is the root control built
        ' inside the content template.
        table.TemplateControl = Me
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table3"
        table.CssClass = "tabMain"
        table.HorizontalAlign = HorizontalAlign.Center
        ' 980 pixels is the full table width; CellSpacing 3 adds a 3-pixel gap between cells while
        ' CellPadding 0 removes inner padding.
        table.Width = New Unit(980.0, UnitType.Pixel)
        table.BorderWidth = New Unit(0.0, UnitType.Pixel)
        table.CellSpacing = 3
        table.CellPadding = 0
        __BuildControl__control2(table.Rows)
        Return table
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Surrounding literals keep the line breaks from the markup around the table.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        Dim table As Table = __BuildControlTable3()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    " & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As tech_aspx)
        ' The master page file is set while the tree is built, before PreInit ends, which is the
        ' last point ASP.NET accepts a change to it.
        __ctrl.MasterPageFile = "~/Main.Master"
        Me.InitializeCulture()
        ' The content is built lazily: the master instantiates this template into its ContentDane
        ' placeholder, and the name must match a placeholder in Main.Master.
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        ' Only whitespace is added directly to the page; all visible markup goes through the
        ' content template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base setup runs first, then the tree is built, then file dependencies are
        ' registered.
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Enables request validation, so form, query string and cookie values are checked for
        ' potentially dangerous markup when the page reads them.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed value returned on every call, identifying this page type to the runtime.
        Return -313420230
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Delegates to the base page lifecycle, which calls FrameworkInitialize and builds the
        ' tree above before running the page events.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
