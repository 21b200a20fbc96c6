' Builds the user-edit page's control tree in code rather than from markup at run time. The
' constructor fills the shared resource and file-dependency fields once. FrameworkInitialize then
' points the page at that resource and calls __BuildControlTree, which sets the master page and
' registers __BuildControlContent1 as the template for the master's AdminContent placeholder. That
' template emits a resource literal, the 300x160 progress table Table2, a closing div and the
' 980-pixel form table Table1. Each __BuildControl helper creates one control, stores it in the
' inherited field when there is one, applies the stylesheet skin, sets properties and returns it,
' while row and cell-collection helpers chain these into three-cell rows. No event logic lives
' here: the labels start empty and the group list has no items when built.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class for the user-edit screen. It builds the progress table and the 980-pixel edit form on
''' top of torravan.uzytkownikedycja, and assigns the fields that class exposes (tbLogin, dlGrupa,
''' bZapisz and the rest). Session state is enabled through IRequiresSessionState.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admin_uzytkownikedycja_aspx
    Inherits torravan.uzytkownikedycja
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Becomes True after the first constructor run has filled the two shared fields below, so
    ''' later instances in the same application domain skip reading the resource and wrapping the
    ''' dependencies again.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the result of ReadStringResource. FrameworkInitialize hands it to
    ''' SetStringResourcePointer so that CreateResourceBasedLiteralControl in __BuildControlContent1
    ''' can take its literal markup from it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the page and master file paths. It is registered on every instance in
    ''' FrameworkInitialize, so a change to either file counts as a change to this page.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Sets the app-relative path first. Only on the first construction does it read the string
    ''' resource and wrap the two dependencies, page at index 0 and master at index 1, into the
    ''' shared fields.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Admin/uzytkownikedycja.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' Dim dependencies(1) gives an upper bound of 1, so the array holds exactly two slots,
            ' indices 0 and 1, and both are filled below.
            Dim dependencies(1) As String
            dependencies(0) = "~/Admin/uzytkownikedycja.aspx"
            dependencies(1) = "~/Admin/Site1.Master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' The flag is raised only after both shared fields are assigned. If ReadStringResource
            ' or GetWrappedFileDependencies throws, it stays False and the next construction tries
            ' the whole block again.
            __initialized = True
        End If
        ' Runs on every construction, not just the first. ScriptTimeout is in seconds, so
        ' 30,000,000 seconds is about 347 days (30,000,000 / 86,400 ≈ 347.2). ASP.NET applies this
        ' limit only when the application is not in debug mode.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Typed view of the request's profile. The CType throws InvalidCastException when
    ''' Context.Profile is some other profile type, and passes Nothing through unchanged.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False turns off automatic wiring of handlers by method name, such as Page_Load.
    ''' Any page event handler must therefore be attached explicitly, for example with a Handles
    ''' clause.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Casts the running HttpApplication to _global_asax. The cast throws InvalidCastException if
    ''' the application instance is of another type.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Loading image shown under the processing text in Table2. Like every builder here, it assigns
    ''' the inherited field first and applies the stylesheet skin before setting properties, so the
    ''' explicit values set afterwards override any skin values.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlImage1() As WebControls.Image
        Dim img As New WebControls.Image()
        Me.Image1 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image1"
        ' The tilde path is resolved against the application root at render time, so it points to
        ' the same image from the Admin folder as from anywhere else.
        img.ImageUrl = "~/Obrazki/loadinfo2.gif"
        Return img
    End Function

    ''' <summary>
    ''' Only cell of Table2, centred both ways with a 1-pixel border. It holds the text followed by
    ''' the image, because AddParsedSubObject appends children in the order of the calls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Middle
        cell.HorizontalAlign = HorizontalAlign.Center
        cell.BorderWidth = New Unit(1.0, UnitType.Pixel)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Przetwarzanie danych <br />" & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlImage1())
        Return cell
    End Function

    ''' <summary>
    ''' Cell-collection helpers like this one let a row builder fill row.Cells in one call. The
    ''' order of the Add calls is the left-to-right order of the cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control5())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control4(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        __ctrl.Add(Me.__BuildControl__control3())
    End Sub

    ''' <summary>
    ''' Progress box placed above the form: 300 by 160 pixels, one row and one cell, styled by the
    ''' uprogress3 class. Nothing in this file hides or shows it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTable2() As Table
        Dim tbl As New Table()
        Me.Table2 = tbl
        ' The page is set as the table's TemplateControl, so relative paths inside it resolve
        ' against this page's location.
        tbl.TemplateControl = Me
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table2"
        tbl.Width = New Unit(300.0, UnitType.Pixel)
        tbl.Height = New Unit(160.0, UnitType.Pixel)
        tbl.CssClass = "uprogress3"
        Me.__BuildControl__control2(tbl.Rows)
        Return tbl
    End Function

    ''' <summary>
    ''' Empty cell spanning all three columns. Together with the 15-pixel row height set below, it
    ''' forms the top spacer of Table1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control9())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(15.0, UnitType.Pixel)
        Me.__BuildControl__control8(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Title cell spanning all three columns and styled by text16b. The tabs and line breaks around
    ''' the title text collapse to single spaces in HTML.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        cell.CssClass = "text16b"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & "        Edycja użytkownika         " & vbCrLf & vbTab & "    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control12())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control11(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Spacer cell for the second 15-pixel row, which sits between the title and the login row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control15())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(15.0, UnitType.Pixel)
        Me.__BuildControl__control14(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell of the login row. Its 200 pixels and the 150 pixels on the next cell are the only
    ''' column widths set in Table1, so they size the first two columns for every row. The third
    ''' column gets the rest of the 980 pixels, about 630 before the 3-pixel cell padding.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Width = New Unit(200.0, UnitType.Pixel)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Login: "))
        Return cell
    End Function

    ''' <summary>
    ''' Label held in the inherited lLogin field. It is created with no text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllLogin() As Label
        Dim lbl As New Label()
        Me.lLogin = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lLogin"
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbLogin() As TextBox
        Dim txt As New TextBox()
        Me.tbLogin = txt
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "tbLogin"
        txt.CssClass = "textBoxText"
        ' MaxLength is rendered as the browser's maxlength attribute, so the 50-character limit is
        ' enforced only on the client. Text posted by other means can be longer.
        txt.MaxLength = 50
        Return txt
    End Function

    ''' <summary>
    ''' lLogin and tbLogin share one cell, label first and text box second. Both are built and added
    ''' on every request, and this file sets neither their text nor their visibility.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Width = New Unit(150.0, UnitType.Pixel)
        Dim loginLabel As Label = Me.__BuildControllLogin()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(loginLabel)
        Dim loginBox As TextBox = Me.__BuildControltbLogin()
        parser.AddParsedSubObject(loginBox)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control18())
        __ctrl.Add(Me.__BuildControl__control19())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control17(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Nazwisko:"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbNazwisko() As TextBox
        Dim txt As New TextBox()
        Me.tbNazwisko = txt
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "tbNazwisko"
        txt.CssClass = "textBoxText"
        txt.MaxLength = 50
        Return txt
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim txt As TextBox = Me.__BuildControltbNazwisko()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(txt)
        Return cell
    End Function

    ''' <summary>
    ''' Requires tbNazwisko to be non-empty. ControlToValidate is the ID string 'tbNazwisko', which
    ''' is found because both controls sit in the same Content template. Among the controls built
    ''' here, only bZapisz carries the 'edycja' group, so a click on bWyslij does not run this
    ''' check.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrfvNazwisko() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        Me.rfvNazwisko = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "rfvNazwisko"
        ' With no Text set, the validator shows this ErrorMessage in its own cell when the field
        ' is blank. RequiredFieldValidator trims the value, so input made only of spaces also
        ' fails.
        validator.ErrorMessage = "Pole Nazwisko nie może być puste!"
        validator.ValidationGroup = "edycja"
        validator.ControlToValidate = "tbNazwisko"
        Return validator
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim validator As RequiredFieldValidator = Me.__BuildControlrfvNazwisko()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(validator)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control22())
        __ctrl.Add(Me.__BuildControl__control23())
        __ctrl.Add(Me.__BuildControl__control24())
    End Sub

    ''' <summary>
    ''' Surname row: caption, text box, validator. The third column holds validator messages for the
    ''' required rows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control21(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Imię:"))
        Return cell
    End Function

    ''' <summary>
    ''' The first-name box allows 30 characters, against 50 for the surname, login and e-mail boxes.
    ''' The limit is again enforced only in the browser.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbImie() As TextBox
        Dim txt As New TextBox()
        Me.tbImie = txt
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "tbImie"
        txt.CssClass = "textBoxText"
        txt.MaxLength = 30
        Return txt
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim txt As TextBox = Me.__BuildControltbImie()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(txt)
        Return cell
    End Function

    ''' <summary>
    ''' Same rule as rfvNazwisko, applied to tbImie in group 'edycja', with its message shown in the
    ''' row's third cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrfvImie() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        Me.rfvImie = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "rfvImie"
        validator.ErrorMessage = "Pole Imię nie może być puste!"
        validator.ValidationGroup = "edycja"
        validator.ControlToValidate = "tbImie"
        Return validator
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim validator As RequiredFieldValidator = Me.__BuildControlrfvImie()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(validator)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control27())
        __ctrl.Add(Me.__BuildControl__control28())
        __ctrl.Add(Me.__BuildControl__control29())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control26(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("E-mail:"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbEmail() As TextBox
        Dim txt As New TextBox()
        Me.tbEmail = txt
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "tbEmail"
        txt.CssClass = "textBoxText"
        txt.MaxLength = 50
        Return txt
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim txt As TextBox = Me.__BuildControltbEmail()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(txt)
        Return cell
    End Function

    ''' <summary>
    ''' Checks only that tbEmail is non-empty. Nothing built here checks the address format or
    ''' compares it with tbEmail2.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlrfvEmail() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        Me.rfvEmail = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "rfvEmail"
        validator.ErrorMessage = "Pole E-mail nie może być puste!"
        validator.ValidationGroup = "edycja"
        validator.ControlToValidate = "tbEmail"
        Return validator
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim validator As RequiredFieldValidator = Me.__BuildControlrfvEmail()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(validator)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control32())
        __ctrl.Add(Me.__BuildControl__control33())
        __ctrl.Add(Me.__BuildControl__control34())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control31(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Potwierdź E-mail:"))
        Return cell
    End Function

    ''' <summary>
    ''' Confirmation box for the e-mail address, with the same 50-character client limit. It has no
    ''' validator in this tree.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbEmail2() As TextBox
        Dim txt As New TextBox()
        Me.tbEmail2 = txt
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "tbEmail2"
        txt.CssClass = "textBoxText"
        txt.MaxLength = 50
        Return txt
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim txt As TextBox = Me.__BuildControltbEmail2()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(txt)
        Return cell
    End Function

    ''' <summary>
    ''' Error-styled label in the confirmation row's third cell. It is created with empty text, and
    ''' this file never writes to it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllvalidator() As Label
        Dim lbl As New Label()
        Me.lvalidator = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lvalidator"
        lbl.Text = ""
        lbl.CssClass = "error"
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllvalidator()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control37())
        __ctrl.Add(Me.__BuildControl__control38())
        __ctrl.Add(Me.__BuildControl__control39())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control36(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Telefon:"))
        Return cell
    End Function

    ''' <summary>
    ''' Phone box with a 30-character client-side limit and no required-field check, so a blank
    ''' value passes validation. Its row's third cell stays empty.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbTelefon() As TextBox
        Dim txt As New TextBox()
        Me.tbTelefon = txt
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "tbTelefon"
        txt.CssClass = "textBoxText"
        txt.MaxLength = 30
        Return txt
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim txt As TextBox = Me.__BuildControltbTelefon()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(txt)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control42())
        __ctrl.Add(Me.__BuildControl__control43())
        __ctrl.Add(Me.__BuildControl__control44())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control41(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Grupa uprawnień:"))
        Return cell
    End Function

    ''' <summary>
    ''' Permission-group list. It is built with no items, so it shows nothing until items are added
    ''' at run time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldlGrupa() As DropDownList
        Dim list As New DropDownList()
        Me.dlGrupa = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dlGrupa"
        ' AutoPostBack submits the form as soon as the selection changes. A DropDownList leaves
        ' CausesValidation at False by default, so this postback runs none of the 'edycja'
        ' validators.
        list.AutoPostBack = True
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim list As DropDownList = Me.__BuildControldlGrupa()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control47())
        __ctrl.Add(Me.__BuildControl__control48())
        __ctrl.Add(Me.__BuildControl__control49())
    End Sub

    ''' <summary>
    ''' Group row: caption, list, then an empty third cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control46(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy magazyny?"))
        Return cell
    End Function

    ''' <summary>
    ''' From here down to 'Czy zablokowany?', each 'Czy ...' row has the same shape: a caption cell,
    ''' a cell holding one Label stored in an inherited field, and an empty third cell. Every one of
    ''' these labels starts with empty text, so the rows show only captions until something fills
    ''' them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyMagazyny() As Label
        Dim lbl As New Label()
        Me.lCzyMagazyny = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyMagazyny"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyMagazyny()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control52())
        __ctrl.Add(Me.__BuildControl__control53())
        __ctrl.Add(Me.__BuildControl__control54())
    End Sub

    ''' <summary>
    ''' Row for the 'Czy magazyny?' caption and its lCzyMagazyny label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control51(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy stany ?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyStany() As Label
        Dim lbl As New Label()
        Me.lCzyStany = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyStany"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyStany()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control57())
        __ctrl.Add(Me.__BuildControl__control58())
        __ctrl.Add(Me.__BuildControl__control59())
    End Sub

    ''' <summary>
    ''' Row for 'Czy stany ?' and lCzyStany. The caption text, including the space before the
    ''' question mark, is rendered exactly as written.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control56(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy zamówienia?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyZamowienia() As Label
        Dim lbl As New Label()
        Me.lCzyZamowienia = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyZamowienia"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyZamowienia()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control62())
        __ctrl.Add(Me.__BuildControl__control63())
        __ctrl.Add(Me.__BuildControl__control64())
    End Sub

    ''' <summary>
    ''' Row for 'Czy zamówienia?' and lCzyZamowienia.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control61(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' The leading and trailing spaces in this caption are part of the literal, unlike the
        ' other captions.
        parser.AddParsedSubObject(New LiteralControl(" Czy wszystkie zamówienia? "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyWszystkieZam() As Label
        Dim lbl As New Label()
        Me.lCzyWszystkieZam = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyWszystkieZam"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyWszystkieZam()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control67())
        __ctrl.Add(Me.__BuildControl__control68())
        __ctrl.Add(Me.__BuildControl__control69())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control66(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Unlike the other caption cells, this cell and its neighbour TableCell57 get IDs and are
    ''' stored in inherited fields. Code can therefore reach the cell objects themselves, not only
    ''' the label inside.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell56() As TableCell
        Dim cell As New TableCell()
        Me.TableCell56 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell56"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy stany realizacji? "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyStanRealizacji() As Label
        Dim lbl As New Label()
        Me.lCzyStanRealizacji = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyStanRealizacji"
        lbl.Text = ""
        Return lbl
    End Function

    ''' <summary>
    ''' Second ID-bearing cell. It holds lCzyStanRealizacji and is stored in the TableCell57 field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell57() As TableCell
        Dim cell As New TableCell()
        Me.TableCell57 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell57"
        Dim lbl As Label = Me.__BuildControllCzyStanRealizacji()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControlTableCell56())
        __ctrl.Add(Me.__BuildControlTableCell57())
        __ctrl.Add(Me.__BuildControl__control72())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control71(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy faktury?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyFaktury() As Label
        Dim lbl As New Label()
        Me.lCzyFaktury = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyFaktury"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyFaktury()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control75())
        __ctrl.Add(Me.__BuildControl__control76())
        __ctrl.Add(Me.__BuildControl__control77())
    End Sub

    ''' <summary>
    ''' Row for 'Czy faktury?' and lCzyFaktury.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control74(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy rozrachunki?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyRozrachunki() As Label
        Dim lbl As New Label()
        Me.lCzyRozrachunki = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyRozrachunki"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyRozrachunki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control80())
        __ctrl.Add(Me.__BuildControl__control81())
        __ctrl.Add(Me.__BuildControl__control82())
    End Sub

    ''' <summary>
    ''' Row for 'Czy rozrachunki?' and lCzyRozrachunki.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control79(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy ceny?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyCeny() As Label
        Dim lbl As New Label()
        Me.lCzyCeny = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyCeny"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyCeny()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control85())
        __ctrl.Add(Me.__BuildControl__control86())
        __ctrl.Add(Me.__BuildControl__control87())
    End Sub

    ''' <summary>
    ''' Row for 'Czy ceny?' and lCzyCeny.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control84(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy dokumenty WZ?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyWz() As Label
        Dim lbl As New Label()
        Me.lCzyWz = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyWz"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyWz()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control89(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control90())
        __ctrl.Add(Me.__BuildControl__control91())
        __ctrl.Add(Me.__BuildControl__control92())
    End Sub

    ''' <summary>
    ''' Row for 'Czy dokumenty WZ?' and lCzyWz.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control89(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy eksport oferty ?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyEksport() As Label
        Dim lbl As New Label()
        Me.lCzyEksport = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyEksport"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyEksport()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control94(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control95())
        __ctrl.Add(Me.__BuildControl__control96())
        __ctrl.Add(Me.__BuildControl__control97())
    End Sub

    ''' <summary>
    ''' Row for 'Czy eksport oferty ?' and lCzyEksport.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control94(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Czy zablokowany?"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCzyZablokowany() As Label
        Dim lbl As New Label()
        Me.lCzyZablokowany = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCzyZablokowany"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllCzyZablokowany()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control99(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control100())
        __ctrl.Add(Me.__BuildControl__control101())
        __ctrl.Add(Me.__BuildControl__control102())
    End Sub

    ''' <summary>
    ''' Row for 'Czy zablokowany?' and lCzyZablokowany, the last of the label rows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control99(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control104(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control105())
    End Sub

    ''' <summary>
    ''' 10-pixel spacer row between the label rows and the buttons. Its only cell spans all three
    ''' columns.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0, UnitType.Pixel)
        Me.__BuildControl__control104(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Save button in group 'edycja', so a click runs the three required-field validators on the
    ''' client and again on the server.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbZapisz() As Button
        Dim btn As New Button()
        Me.bZapisz = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bZapisz"
        btn.CssClass = "but1"
        btn.Text = "Zapisz zmiany"
        btn.ValidationGroup = "edycja"
        ' showProgress is called only when the client-side Page_IsValid flag is true at the moment
        ' this script runs. Otherwise the progress box is not requested.
        btn.OnClientClick = "if(Page_IsValid){ showProgress(); }"
        Return btn
    End Function

    ''' <summary>
    ''' Send button with no ValidationGroup, so it belongs to the empty group. None of the 'edycja'
    ''' validators run when it is clicked, and it has no client script.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbWyslij() As Button
        Dim btn As New Button()
        Me.bWyslij = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bWyslij"
        btn.CssClass = "but1"
        btn.Text = "Wyślij e-mail"
        Return btn
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        Dim saveButton As Button = Me.__BuildControlbZapisz()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(saveButton)
        ' The non-breaking space keeps a visible gap between the two buttons, which share one
        ' three-column cell.
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab))
        Dim sendButton As Button = Me.__BuildControlbWyslij()
        parser.AddParsedSubObject(sendButton)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control107(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control108())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control107(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control111())
    End Sub

    ''' <summary>
    ''' Second 10-pixel spacer, between the buttons and the message row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0, UnitType.Pixel)
        Me.__BuildControl__control110(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Message label below the buttons. It starts empty and uses the error style.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllInfo() As Label
        Dim lbl As New Label()
        Me.lInfo = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lInfo"
        lbl.Text = ""
        lbl.CssClass = "error"
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        Dim lbl As Label = Me.__BuildControllInfo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        ' The named anchor alInfo right after lInfo lets a URL ending in #alInfo scroll the
        ' browser down to the message.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <a name=""alInfo""></a>" & vbCrLf & "        "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control113(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control114())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control113(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 3
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control116(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control117())
    End Sub

    ''' <summary>
    ''' Closing 20-pixel spacer at the bottom of Table1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(20.0, UnitType.Pixel)
        Me.__BuildControl__control116(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Adds Table1's 26 rows from top to bottom: a spacer, the title and another spacer, then 7
    ''' input rows from login to group and 11 'Czy ...' label rows. These are followed by a 10-pixel
    ''' spacer, the button row, a second 10-pixel spacer, the lInfo row and a final 20-pixel spacer.
    ''' A new row needs its own builder plus an Add call placed here at the position where it should
    ''' appear.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableRowCollection)
        __ctrl.Add(Me.__BuildControl__control7())
        __ctrl.Add(Me.__BuildControl__control10())
        __ctrl.Add(Me.__BuildControl__control13())
        __ctrl.Add(Me.__BuildControl__control16())
        __ctrl.Add(Me.__BuildControl__control20())
        __ctrl.Add(Me.__BuildControl__control25())
        __ctrl.Add(Me.__BuildControl__control30())
        __ctrl.Add(Me.__BuildControl__control35())
        __ctrl.Add(Me.__BuildControl__control40())
        __ctrl.Add(Me.__BuildControl__control45())
        __ctrl.Add(Me.__BuildControl__control50())
        __ctrl.Add(Me.__BuildControl__control55())
        __ctrl.Add(Me.__BuildControl__control60())
        __ctrl.Add(Me.__BuildControl__control65())
        __ctrl.Add(Me.__BuildControl__control70())
        __ctrl.Add(Me.__BuildControl__control73())
        __ctrl.Add(Me.__BuildControl__control78())
        __ctrl.Add(Me.__BuildControl__control83())
        __ctrl.Add(Me.__BuildControl__control88())
        __ctrl.Add(Me.__BuildControl__control93())
        __ctrl.Add(Me.__BuildControl__control98())
        __ctrl.Add(Me.__BuildControl__control103())
        __ctrl.Add(Me.__BuildControl__control106())
        __ctrl.Add(Me.__BuildControl__control109())
        __ctrl.Add(Me.__BuildControl__control112())
        __ctrl.Add(Me.__BuildControl__control115())
    End Sub

    ''' <summary>
    ''' Main form table: 980 pixels wide, centred, no border and no cell spacing, with 3 pixels of
    ''' padding in every cell. The rows are added last, after all table properties are set.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTable1() As Table
        Dim tbl As New Table()
        Me.Table1 = tbl
        tbl.TemplateControl = Me
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table1"
        tbl.CssClass = "tabMain"
        tbl.HorizontalAlign = HorizontalAlign.Center
        tbl.Width = New Unit(980.0, UnitType.Pixel)
        tbl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        tbl.CellSpacing = 0
        tbl.CellPadding = 3
        Me.__BuildControl__control6(tbl.Rows)
        Return tbl
    End Function

    ''' <summary>
    ''' Builds the AdminContent placeholder content in a fixed order: the resource literal, Table2,
    ''' a closing div tag, then Table1. Because the closing tag sits between the two tables, Table2
    ''' ends up inside the element it closes and Table1 outside it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Literal markup taken from the shared string resource at the offset and length given by
        ' the two numbers, with True marking it as ASCII-only. It depends on
        ' SetStringResourcePointer having run first in FrameworkInitialize.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17181, 319, True))
        Dim progressTable As Table = Me.__BuildControlTable2()
        parser.AddParsedSubObject(progressTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</div>" & vbCrLf & vbCrLf))
        Dim mainTable As Table = Me.__BuildControlTable1()
        parser.AddParsedSubObject(mainTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the master page and title, runs InitializeCulture, then registers
    ''' __BuildControlContent1 as the template for the placeholder named AdminContent. The content
    ''' controls are created later, when the master page instantiates that template, not during this
    ''' call.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As admin_uzytkownikedycja_aspx)
        ' MasterPageFile may only be set up to PreInit. This call happens during
        ' FrameworkInitialize, which comes before that point.
        __ctrl.MasterPageFile = "~/Admin/Site1.Master"
        __ctrl.Title = "Torravan - edycja użytkownika"
        Me.InitializeCulture()
        Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim parser As IParserAccessor = __ctrl
        ' Only a line break is added directly to the page. With a master page set, everything
        ' visible arrives through the AdminContent template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Order matters here. Base initialization runs first, then the string-resource pointer is set;
    ''' it must come before __BuildControlTree because resource literals read from it. The file
    ''' dependencies are registered next, and ValidateInput comes last, so suspicious markup in the
    ''' form, query string or cookies raises HttpRequestValidationException when those collections
    ''' are read.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant that the framework uses as this page type's hash. It is not
    ''' computed from the page at run time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2081634690
    End Function

    ''' <summary>
    ''' Passes the request straight to the base implementation, which runs the full page life cycle,
    ''' including FrameworkInitialize above.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
