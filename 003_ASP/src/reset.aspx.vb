' Builds the control tree of a password change page that uses the Main.Master layout. It registers
' two content templates: one holds the lmeta Literal for the head, and the other holds the main
' table with the form. The form asks for the new password twice and checks through validators in
' the "Login" group that both boxes are filled and equal. It posts back through the bReset button,
' and a message label and a shop link sit in rows below. FrameworkInitialize is the entry point:
' it builds the tree, adds the file dependencies cached once per type by the constructor, and
' turns on request validation.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

''' <summary>
''' Page type served for ~/reset.aspx. Implementing IRequiresSessionState makes ASP.NET load the
''' session with read and write access before the page runs.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class reset_aspx
    Inherits Global.torravan.reset
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by all instances; set once the first constructed page has computed the dependency
    ''' list, so later constructors skip that work.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Wrapped dependency list for reset.aspx and Main.Master, computed once and added to every
    ''' instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Dim dependencies() As String
        Me.AppRelativeVirtualPath = "~/reset.aspx"
        ' Only the first instance builds the list; each later instance reuses the shared value.
        If (reset_aspx.__initialized = False) Then
            ' New String(1) has an upper bound of 1, so the array holds two entries: the page file
            ' and its master page.
            dependencies = New String(1) {}
            dependencies(0) = "~/reset.aspx"
            dependencies(1) = "~/Main.Master"
            reset_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            reset_aspx.__initialized = True
        End If
        ' ScriptTimeout is measured in seconds and is set on every instance, not only the first,
        ' so each request on this page gets the large limit.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' Casts the current profile; if it isn't a DefaultProfile, CType throws
            ' InvalidCastException when this property is read.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''SupportAutoEvents property.
    '''</summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' Returning False means methods named like Page_Load are not bound by name, so
            ' handlers must be attached explicitly, for example with Handles.
            Return False
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As _global_asax
        Get
            ' Casts the running application object; any other type makes CType throw
            ' InvalidCastException on read.
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Stores the Literal in lmeta before setting properties, so the page member and the tree share
    ''' one object. TemplateControl is set because the Literal sits directly in a content template.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControllmeta() As Literal
        Dim ctrl As Literal = New Literal()
        Me.lmeta = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lmeta"
        Return ctrl
    End Function

    ''' <summary>
    ''' Body of the ContentHead template, run when that template is instantiated; it adds
    ''' whitespace, then the lmeta Literal, then a line break, in that render order.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim meta As Literal = Me.__BuildControllmeta()
        parser.AddParsedSubObject(meta)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Cell of the top spacer row. ColumnSpan 2 lets it cover both the caption column and the input
    ''' column of the rows below.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ' The skin is applied first, so the explicit settings that follow override any skin values
        ' for the same properties.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control9()
        cells.Add(cell)
    End Sub

    ''' <summary>
    ''' Spacer row 10 pixels tall, holding the single spanning cell.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        Me.__BuildControl__control8(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption cell for the first box, with the text "Nowe hasło:" (New password).
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Nowe hasło:     " & vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' First password box. Password mode renders an input of type password whose value is not sent
    ''' back to the browser after a postback, so a failed server check leaves both boxes empty.
    ''' MaxLength 50 is rendered as the maxlength attribute.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControltbHaslo() As TextBox
        Dim ctrl As TextBox = New TextBox()
        Me.tbHaslo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbHaslo"
        ctrl.CssClass = "textBoxText"
        ctrl.TextMode = TextBoxMode.Password
        ctrl.MaxLength = 50
        ctrl.Width = New Unit(130.0R, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Fails when tbHaslo is empty. " !" is shown because no Text is set, and Dynamic display takes
    ''' up space only while the check fails. The "Login" group ties it to bReset.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlRequiredFieldValidator4() As RequiredFieldValidator
        Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
        Me.RequiredFieldValidator4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RequiredFieldValidator4"
        ctrl.ControlToValidate = "tbHaslo"
        ctrl.ErrorMessage = " !"
        ctrl.ValidationGroup = "Login"
        ctrl.Display = ValidatorDisplay.Dynamic
        ctrl.CssClass = "obszKomWazne"
        Return ctrl
    End Function

    ''' <summary>
    ''' Input cell holding the box and then its required validator, so the "!" marker renders right
    ''' after the box.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim passwordBox As TextBox = Me.__BuildControltbHaslo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(passwordBox)
        Dim validator As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator4()
        parser.AddParsedSubObject(validator)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption cell first, input cell second, giving the two-column layout the spacer cells span.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control11(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control12()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control13()
        cells.Add(secondCell)
    End Sub

    ''' <summary>
    ''' Row for the new password.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control11(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Powtórz hasło:     " & vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Confirmation box, set up like tbHaslo, so both accept at most 50 characters.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControltbHaslo2() As TextBox
        Dim ctrl As TextBox = New TextBox()
        Me.tbHaslo2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbHaslo2"
        ctrl.CssClass = "textBoxText"
        ctrl.TextMode = TextBoxMode.Password
        ctrl.MaxLength = 50
        ctrl.Width = New Unit(130.0R, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' A required check on tbHaslo2 is needed besides the compare check, because a CompareValidator
    ''' passes when the box it validates is empty.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
        Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
        Me.RequiredFieldValidator1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RequiredFieldValidator1"
        ctrl.ControlToValidate = "tbHaslo2"
        ctrl.ErrorMessage = " !"
        ctrl.ValidationGroup = "Login"
        ctrl.Display = ValidatorDisplay.Dynamic
        ctrl.CssClass = "obszKomWazne"
        Return ctrl
    End Function

    ''' <summary>
    ''' Compares tbHaslo2 with tbHaslo using the default operator Equal and type String, so the
    ''' match is case-sensitive: "Abc1" against "abc1" fails. No ID is set here, so no page member
    ''' points at this validator.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As CompareValidator
        Dim ctrl As CompareValidator = New CompareValidator()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ErrorMessage = " Wpisane hasła różnią się od siebie."
        ctrl.ControlToCompare = "tbHaslo"
        ctrl.ControlToValidate = "tbHaslo2"
        ctrl.ValidationGroup = "Login"
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the box, the required marker and then the compare message, in that render order. The
    ''' compare validator keeps the default Static display, so its space is reserved even while the
    ''' check passes.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim passwordBox As TextBox = Me.__BuildControltbHaslo2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(passwordBox)
        Dim validator As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator1()
        parser.AddParsedSubObject(validator)
        Dim comparer As CompareValidator = Me.__BuildControl__control18()
        parser.AddParsedSubObject(comparer)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption cell "Powtórz hasło:" (Repeat password), then the input cell with both validators.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control15(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control16()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control17()
        cells.Add(secondCell)
    End Sub

    ''' <summary>
    ''' Row for the repeated password.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control15(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty caption cell; the non-breaking space keeps the cell rendered, so the button lines up
    ''' under the input column.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Submit button. Its "Login" group means a click validates exactly the three validators above.
    ''' With client script on, the postback is held back while any of them fails.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlbReset() As Button
        Dim ctrl As Button = New Button()
        Me.bReset = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bReset"
        ctrl.CssClass = "but1"
        ctrl.Text = "Zmień hasło"
        ctrl.ValidationGroup = "Login"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim resetButton As Button = Me.__BuildControlbReset()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(resetButton)
        Return ctrl
    End Function

    ''' <summary>
    ''' Spacer cell first, button cell second, matching the two-column rows above.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control20(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control21()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control22()
        cells.Add(secondCell)
    End Sub

    ''' <summary>
    ''' Row carrying the submit button.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control20(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Bottom spacer: the 10-pixel height sits on the cell here rather than on the row, with the
    ''' same span of 2 as the top spacer.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        ctrl.ColumnSpan = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control24(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control25()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control24(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' The order rows are added sets the visual order: spacer, new password, repeat password,
    ''' button, spacer.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control6(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = Me.__BuildControl__control7()
        rows.Add(row1)
        Dim row2 As TableRow = Me.__BuildControl__control10()
        rows.Add(row2)
        Dim row3 As TableRow = Me.__BuildControl__control14()
        rows.Add(row3)
        Dim row4 As TableRow = Me.__BuildControl__control19()
        rows.Add(row4)
        Dim row5 As TableRow = Me.__BuildControl__control23()
        rows.Add(row5)
    End Sub

    ''' <summary>
    ''' Inner form table; it has no width or class of its own, so only the skin can style it.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlTable2() As Table
        Dim ctrl As Table = New Table()
        Me.Table2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table2"
        Me.__BuildControl__control6(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' DefaultButton makes Enter inside either box submit as if bReset were clicked, so the "Login"
    ''' validators run. The ID must name a button control inside the panel, or the panel throws when
    ''' it renders.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlPanel1() As Panel
        Dim ctrl As Panel = New Panel()
        Me.Panel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Panel1"
        ctrl.DefaultButton = "bReset"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf & "  " & vbCrLf & "                        "))
        Dim formTable As Table = Me.__BuildControlTable2()
        parser.AddParsedSubObject(formTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                          "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Single cell of the outer table's first row. The instruction text passes its &lt;br /&gt;
    ''' tags through as markup, and the form panel follows it.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "    <br />" & vbCrLf & "     Wpisz poniżej swoje nowe hasło, które będzie wykorzystywane do zalogowania się do sklepu:" & vbCrLf & "     <br />" & vbCrLf & "        "))
        Dim formPanel As Panel = Me.__BuildControlPanel1()
        parser.AddParsedSubObject(formPanel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control5()
        cells.Add(cell)
    End Sub

    ''' <summary>
    ''' First outer row, containing the instructions and the form.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control4(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Message label whose text starts empty, so it shows nothing until text is assigned.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControllInfo() As Label
        Dim ctrl As Label = New Label()
        Me.lInfo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Cell giving the message label the text12 class.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text12"
        Dim infoLabel As Label = Me.__BuildControllInfo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(infoLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control27(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control28()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control27(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell for the 10-pixel spacer row below the message.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control30(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control31()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        Me.__BuildControl__control30(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Link labelled "Przejdź do sklepu" (Go to the shop). Without a PostBackUrl it posts back to
    ''' this page. Its ValidationGroup is empty, so it checks only validators without a group. Every
    ''' validator here is in "Login", so the link posts back even with empty boxes.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControllbSklep() As LinkButton
        Dim ctrl As LinkButton = New LinkButton()
        Me.lbSklep = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbSklep"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Przejdź do sklepu"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Cell giving the link the text12 class.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text12"
        Dim shopLink As LinkButton = Me.__BuildControllbSklep()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(shopLink)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control33(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control34()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control33(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell for the closing 20-pixel spacer row.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As TableCell
        Dim ctrl As TableCell = New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control36(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control37()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As TableRow
        Dim ctrl As TableRow = New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(20.0R, UnitType.Pixel)
        Me.__BuildControl__control36(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Outer rows in order: form, message, 10-pixel spacer, shop link, 20-pixel spacer.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = Me.__BuildControl__control3()
        rows.Add(row1)
        Dim row2 As TableRow = Me.__BuildControl__control26()
        rows.Add(row2)
        Dim row3 As TableRow = Me.__BuildControl__control29()
        rows.Add(row3)
        Dim row4 As TableRow = Me.__BuildControl__control32()
        rows.Add(row4)
        Dim row5 As TableRow = Me.__BuildControl__control35()
        rows.Add(row5)
    End Sub

    ''' <summary>
    ''' Outer table, 980 pixels wide with the tabMain class. Like lmeta, it sits directly in a
    ''' content template, so TemplateControl is set to this page.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlTable11() As Table
        Dim ctrl As Table = New Table()
        Me.Table11 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table11"
        ctrl.CssClass = "tabMain"
        ctrl.Width = New Unit(980.0R, UnitType.Pixel)
        Me.__BuildControl__control2(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Body of the ContentDane template: whitespace, the outer table and a line break.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent3(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim mainTable As Table = Me.__BuildControlTable11()
        parser.AddParsedSubObject(mainTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the master page, the title and the culture, then registers the two content templates by
    ''' placeholder ID. MasterPageFile must be set this early, because setting it after PreInit
    ''' throws. The IDs "ContentHead" and "ContentDane" must match ContentPlaceHolder IDs in
    ''' Main.Master, or an error is raised when the content is applied.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal page As reset_aspx)
        page.Title = ""
        page.MasterPageFile = "~/Main.Master"
        ' Culture is set up before any template is instantiated, so controls built later see it.
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentHead", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent3)))
        ' Only whitespace literals go straight onto the page, because a page with a master page
        ' accepts only Content at its top level besides whitespace.
        Dim parser As IParserAccessor = page
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs the base setup first, then builds the tree, then adds the shared file dependencies,
    ''' then turns on request validation.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(reset_aspx.__fileDependencies)
        ' Turns on request validation, so reading Form, QueryString or Cookies values that look
        ' like markup raises HttpRequestValidationException. For example, a posted password
        ' containing "<a" is rejected when it is read.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed number for this page type, so every instance reports the same type hash.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 62026516
    End Function

    ''' <summary>
    ''' Hands the request straight to the base page, which runs FrameworkInitialize and the page
    ''' life cycle.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class

End Namespace
