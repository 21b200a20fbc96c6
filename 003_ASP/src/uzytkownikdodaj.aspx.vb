Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page for adding a user to a chosen client. It builds its whole control tree in code and
    ''' leaves event handling to torravan.uzytkownikdodaj, whose fields each Build method fills.
    ''' Because it implements IRequiresSessionState, session state is available with write access,
    ''' and requests from the same session are handled one at a time.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class admin_uzytkownikdodaj_aspx
        Inherits torravan.uzytkownikdodaj
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' These are shared across every request served by this type. The first instance computes
        ''' the string resource and the file dependency list, and every later instance reuses them.
        ''' </summary>
        Private Shared initialized As Boolean
        ''' <summary>
        ''' Filled by ReadStringResource in the constructor and passed to SetStringResourcePointer
        ''' in FrameworkInitialize. The constructor always runs before FrameworkInitialize on the
        ''' same instance, so by then at least one construction has assigned it.
        ''' </summary>
        Private Shared stringResource As Object
        ''' <summary>
        ''' Holds the wrapped form of the two paths listed in the constructor. After the first
        ''' construction it is never reassigned, and each instance hands this same object to
        ''' AddWrappedFileDependencies.
        ''' </summary>
        Private Shared fileDependencies As Object

        ''' <summary>
        ''' Runs on every request. The setup inside the If runs only while initialized is still
        ''' False.
        ''' </summary>
        <DebuggerNonUserCode>
        Public Sub New()
            ' This is the same string as dependencies(0) below. If the page file is moved or
            ' renamed, both places have to change together.
            Me.AppRelativeVirtualPath = "~/Admin/uzytkownikdodaj.aspx"
            ' initialized becomes True only after both shared values are assigned. If
            ' ReadStringResource or GetWrappedFileDependencies throws, the flag stays False and
            ' the next construction repeats the whole setup from the start.
            If Not initialized Then
                ' Read on the first construction only. Later instances reuse the shared field
                ' rather than reading the resource again.
                stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so (1) gives two slots, 0 and 1: the page itself
                ' and its master. Adding a third dependency means raising the bound as well.
                Dim dependencies(1) As String
                ' Entry 0 is the page itself, the same path assigned to AppRelativeVirtualPath
                ' above.
                dependencies(0) = "~/Admin/uzytkownikdodaj.aspx"
                ' Entry 1 must name the same file as MasterPageFile in BuildControlTree. If the
                ' master moves, both strings have to be updated, or the tracked file and the
                ' master actually used will differ.
                dependencies(1) = "~/Admin/Site1.Master"
                ' Built once here and registered on each instance in FrameworkInitialize, so a
                ' change to either file is tracked against this page.
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set last, so the flag is never True while either shared value is still
                ' unassigned.
                initialized = True
            End If
            ' ScriptTimeout is in seconds: 30,000,000 s is about 347 days (30,000,000 / 86,400 ≈
            ' 347.2). It is set on every construction, not only the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Typed view of the current profile. The cast throws if the configured profile is not a
        ''' DefaultProfile.
        ''' </summary>
        Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
            Get
                ' Reads Context.Profile on every access and caches nothing. CType on a Nothing
                ' value returns Nothing instead of throwing, so callers may still need to check
                ' for Nothing.
                Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' False means handlers are not bound by their names (Page_Load and the like).
        ''' torravan.uzytkownikdodaj must attach its handlers explicitly, and renaming a method alone
        ''' will not make it run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The cast throws InvalidCastException if the running application object is not
        ''' _global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                ' Like Profile, it reads from Context on every call and keeps no state of its own
                ' in this class.
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Every Build method calls ApplyStyleSheetSkin before setting its own properties. A
        ''' stylesheet theme supplies defaults, and the values assigned afterwards override them.
        ''' Moving the call below the assignments would let the theme win.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildTopSpacerCell() As TableCell
            ' Each call creates a new cell, so no control instance is shared between pages or
            ' requests; only the shared fields above carry over between instances.
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The table is three columns wide: caption, input, and validator or blank. Full-width
            ' rows span all three, and a cell with ColumnSpan 2 fills the rest of a row after its
            ' caption. Every row must add up to 3 columns, or the layout shifts.
            cell.ColumnSpan = 3
            ' The cell is empty. It exists so the row has a cell across the full width and the row
            ' height applies to all of it.
            Return cell
        End Function

        ''' <summary>
        ''' Wraps the single spacer cell. Its column span alone makes the row three columns wide.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildTopSpacerCells(ByVal cells As TableCellCollection)
            cells.Add(BuildTopSpacerCell())
        End Sub

        ''' <summary>
        ''' The row gets no ID and no field, so code can reach it only by its position in
        ''' Table1.Rows.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildTopSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            ' Spacer rows carry only a height: 15 px here and after the header, 10 px before the
            ' user fields, the buttons and the message, and 20 px at the bottom.
            row.Height = New Unit(15.0, UnitType.Pixel)
            ' Cells are added after Height is set. Neither step reads what the other writes, so
            ' their order has no effect on the output.
            BuildTopSpacerCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildHeaderCell() As TableCell
            ' Like the spacer cells, this one spans all three columns, so the heading sits above
            ' the whole form and not above a single column.
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 3
            ' The heading takes its look only from the text16b CSS class; the cell sets no font,
            ' size or colour of its own.
            cell.CssClass = "text16b"
            ' AddParsedSubObject is the entry point the page parser uses for children written in
            ' markup. On a cell, it places the object among the cell's child controls in call
            ' order.
            Dim parser As IParserAccessor = cell
            ' The literal, whitespace included, renders as is inside the header cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & "Dodawanie użytkownika         " & vbCrLf & vbTab))
            ' The finished cell goes back to BuildHeaderCells, which adds it as the only cell of
            ' the header row.
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildHeaderCells(ByVal cells As TableCellCollection)
            cells.Add(BuildHeaderCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildHeaderRow() As TableRow
            ' The header row has no ID and no height, so its height follows the heading text and
            ' the text16b class.
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildHeaderCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildHeaderSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' A full-width empty cell under the heading. Its row sets the 15 px gap before the
            ' client section.
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildHeaderSpacerCells(ByVal cells As TableCellCollection)
            cells.Add(BuildHeaderSpacerCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildHeaderSpacerRow() As TableRow
            ' Built exactly like the top spacer row, with the same 15 px height, but by its own
            ' methods, so either gap can be changed without touching the other.
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(15.0, UnitType.Pixel)
            BuildHeaderSpacerCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildClientCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' This 200 px and the one on the surname caption are the only widths set in the first
            ' column. The other caption cells set none and take the width the table gives that
            ' column.
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            ' Plain text only, with no HTML label element, so clicking the caption does not move
            ' focus to the list.
            parser.AddParsedSubObject(New LiteralControl("Wybierz klienta:"))
            Return cell
        End Function

        ''' <summary>
        ''' Me.dlKlienci is assigned before any property is set, so the base class holds the same
        ''' instance that goes into the tree. The same pattern holds for every control with an ID
        ''' below.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildDlKlienci() As DropDownList
            ' A new list is created on every request. Its items are not added here, so they have
            ' to come from code in the base class or from view state on postback.
            Dim list As New DropDownList()
            Me.dlKlienci = list
            list.ApplyStyleSheetSkin(Me)
            ' The ID also keys the list's posted value and its view state. Inside the master's
            ' content placeholder, the rendered id and name gain the naming-container prefixes, so
            ' client script cannot rely on the bare ID.
            list.ID = "dlKlienci"
            ' Changing the client posts the form back at once. A DropDownList does not cause
            ' validation by default, so the required fields of group "dodaj" are not checked on
            ' this postback.
            list.AutoPostBack = True
            ' Returned to BuildClientListCell, which places the list in the wide second cell of
            ' the client row.
            Return list
        End Function

        <DebuggerNonUserCode>
        Private Function BuildClientListCell() As TableCell
            ' Unlike the caption cell, this one sets no width. It only spans the remaining two
            ' columns.
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            ' The list is built, and its field in the base class assigned, before the cell takes
            ' it as a child.
            Dim list As DropDownList = BuildDlKlienci()
            Dim parser As IParserAccessor = cell
            ' The list is the cell's only child, so nothing renders beside it in this row.
            parser.AddParsedSubObject(list)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildClientCells(ByVal cells As TableCellCollection)
            ' Caption first, then the list. The order of the Add calls is the left-to-right order
            ' on screen.
            cells.Add(BuildClientCaptionCell())
            cells.Add(BuildClientListCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildClientRow() As TableRow
            ' The client row has no ID or field of its own, unlike TableRow1 just below it.
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildClientCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' TableCell1, TableCell2 and TableRow1 get IDs and fields, unlike the cells of the other
        ''' client rows, so code in torravan.uzytkownikdodaj can reach them directly.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildTableCell1() As TableCell
            ' The cell is created and stored in TableCell1 before any property is set, so the base
            ' class field and the tree share the same instance.
            Dim cell As New TableCell()
            Me.TableCell1 = cell
            cell.ApplyStyleSheetSkin(Me)
            ' A cell with an ID renders it as an id attribute. The unnamed cells elsewhere render
            ' without one.
            cell.ID = "TableCell1"
            Dim parser As IParserAccessor = cell
            ' Caption for the lNazwaPelna label that sits in TableCell2 beside it.
            parser.AddParsedSubObject(New LiteralControl("Nazwa pełna:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLNazwaPelna() As Label
            ' Label fields, like all the others here, are assigned before ID and Text are set, so
            ' the base class sees the same label that is rendered.
            Dim lbl As New Label()
            Me.lNazwaPelna = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lNazwaPelna"
            ' Starts as a single space, while the other client labels start empty.
            lbl.Text = " "
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildTableCell2() As TableCell
            ' TableCell2 is the second named cell of TableRow1. Code in the base class can reach
            ' it through its field instead of searching Cells by index.
            Dim cell As New TableCell()
            Me.TableCell2 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell2"
            ' Two columns after the one-column caption bring the row to the required three.
            cell.ColumnSpan = 2
            Dim lbl As Label = BuildLNazwaPelna()
            Dim parser As IParserAccessor = cell
            ' The label is the only child of the cell, so the cell renders as empty as the label's
            ' text.
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildTableRow1Cells(ByVal cells As TableCellCollection)
            cells.Add(BuildTableCell1())
            ' TableCell1 before TableCell2, so the caption renders on the left.
            cells.Add(BuildTableCell2())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildTableRow1() As TableRow
            Dim row As New TableRow()
            ' With this field, code can act on the whole row at once. Setting Visible to False,
            ' for example, drops the row and both its cells from the output.
            Me.TableRow1 = row
            row.ApplyStyleSheetSkin(Me)
            ' The row's ID renders as an id attribute on its tr element, like the IDs of the two
            ' named cells inside it.
            row.ID = "TableRow1"
            BuildTableRow1Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildNipCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lNip in the next cell. The caption cell has no ID and no field.
            parser.AddParsedSubObject(New LiteralControl("NIP:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLNip() As Label
            Dim lbl As New Label()
            ' lNip is stored in the base class field before its properties are set, the same as
            ' the other labels.
            Me.lNip = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lNip"
            ' The label starts with an empty Text, so it renders as an empty span until code
            ' assigns the client's value.
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildNipValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' Spans two columns so the row adds up to three with its caption.
            cell.ColumnSpan = 2
            Dim lbl As Label = BuildLNip()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildNipCells(ByVal cells As TableCellCollection)
            ' Caption on the left, the spanning value cell on the right.
            cells.Add(BuildNipCaptionCell())
            cells.Add(BuildNipValueCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildNipRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildNipCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildAddressCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for the three address labels, which share the single value cell beside it.
            parser.AddParsedSubObject(New LiteralControl("Adres:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLKod() As Label
            Dim lbl As New Label()
            ' lKod, lMiejscowosc and lUlica all sit in one cell, so they can be styled or hidden
            ' one label at a time but not as separate columns.
            Me.lKod = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lKod"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLMiejscowosc() As Label
            Dim lbl As New Label()
            Me.lMiejscowosc = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lMiejscowosc"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLUlica() As Label
            Dim lbl As New Label()
            Me.lUlica = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lUlica"
            lbl.Text = ""
            Return lbl
        End Function

        ''' <summary>
        ''' Renders as code, a non-breaking space, town, a comma, another non-breaking space, then
        ''' street. With all three labels empty, the cell still shows the lone comma.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildAddressValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The three address labels and the literals between them all sit in this one
            ' two-column cell.
            cell.ColumnSpan = 2
            Dim postCode As Label = BuildLKod()
            Dim parser As IParserAccessor = cell
            ' Labels and literals are added in exactly this order. Swapping two calls swaps them
            ' on screen.
            parser.AddParsedSubObject(postCode)
            ' The line break and tab after the non-breaking space collapse into one ordinary space
            ' in HTML, so the browser shows two spaces between code and town: one fixed and one
            ' that can wrap.
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab))
            Dim town As Label = BuildLMiejscowosc()
            parser.AddParsedSubObject(town)
            ' The same pattern follows the town. With lMiejscowosc set to A and lUlica to B, the
            ' cell reads A, a comma right after it, two spaces, then B.
            parser.AddParsedSubObject(New LiteralControl(",&nbsp;" & vbCrLf & vbTab))
            Dim street As Label = BuildLUlica()
            ' lUlica is the last child of the cell, so nothing follows the street.
            parser.AddParsedSubObject(street)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildAddressCells(ByVal cells As TableCellCollection)
            cells.Add(BuildAddressCaptionCell())
            ' The caption comes first, then the three-label value cell.
            cells.Add(BuildAddressValueCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildAddressRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildAddressCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildClientEmailCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' The same caption text as the user's own e-mail row further down. This one belongs to
            ' the client block, and its value is a read-only label.
            parser.AddParsedSubObject(New LiteralControl("E-mail:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLEmailK() As Label
            Dim lbl As New Label()
            ' lEmailK, like the other client labels, is filled only by code. The user cannot edit
            ' it on this form.
            Me.lEmailK = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lEmailK"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildClientEmailValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' Spans the remaining two columns, like the other client value cells.
            cell.ColumnSpan = 2
            Dim lbl As Label = BuildLEmailK()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildClientEmailCells(ByVal cells As TableCellCollection)
            cells.Add(BuildClientEmailCaptionCell())
            ' Last row of the client block. After it comes the 10 px spacer row.
            cells.Add(BuildClientEmailValueCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildClientEmailRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildClientEmailCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildClientSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' A full-width empty cell carrying the gap between the client details and the new
            ' user's fields.
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildClientSpacerCells(ByVal cells As TableCellCollection)
            cells.Add(BuildClientSpacerCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildClientSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            BuildClientSpacerCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildSurnameCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The same 200 px as the client caption, so both sections line up on one first column.
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Nazwisko:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildTbNazwisko() As TextBox
            ' The text box is created and stored in tbNazwisko before its properties are set, so
            ' the validator below and the base class both refer to this instance.
            Dim box As New TextBox()
            Me.tbNazwisko = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbNazwisko"
            ' All five text boxes share the textBoxText class. None sets Width, so their size
            ' comes from that class or from the browser default.
            box.CssClass = "textBoxText"
            ' MaxLength only becomes the maxlength attribute in the browser. A posted value can
            ' still be longer, so server code must not rely on the 50-character limit.
            box.MaxLength = 50
            Return box
        End Function

        <DebuggerNonUserCode>
        Private Function BuildSurnameInputCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The only width set on the second column. Cells below it in the same column follow
            ' this 150 px unless their content is wider.
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim box As TextBox = BuildTbNazwisko()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        ''' <summary>
        ''' Checks only that tbNazwisko is not empty; the value is trimmed first, so spaces alone
        ''' also fail. It runs only for group "dodaj", which only bDodaj triggers.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildRfvNazwisko() As RequiredFieldValidator
            ' Created and stored in rfvNazwisko first, so code in the base class can check this
            ' validator's IsValid on its own.
            Dim validator As New RequiredFieldValidator()
            Me.rfvNazwisko = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvNazwisko"
            ' ControlToValidate must match the ID set on the text box exactly. A mismatch makes
            ' the page throw when the validator looks up its control.
            validator.ControlToValidate = "tbNazwisko"
            ' Text is left empty, so the validator shows ErrorMessage itself in this cell. The
            ' page holds no ValidationSummary, so this cell is the only place the message appears.
            validator.ErrorMessage = "Pole Nazwisko jest wymagane!"
            ' The group name is the only link to bDodaj. A validator whose group does not match
            ' the posting button's group is skipped when that button posts.
            validator.ValidationGroup = "dodaj"
            Return validator
        End Function

        <DebuggerNonUserCode>
        Private Function BuildSurnameValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The validator goes in the third column, beside the box it checks.
            Dim validator As RequiredFieldValidator = BuildRfvNazwisko()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildSurnameCells(ByVal cells As TableCellCollection)
            ' Caption, input and validator each take one column, three in all, so no cell in this
            ' row needs a ColumnSpan.
            cells.Add(BuildSurnameCaptionCell())
            cells.Add(BuildSurnameInputCell())
            cells.Add(BuildSurnameValidatorCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildSurnameRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildSurnameCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildFirstNameCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Imię:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildTbImie() As TextBox
            ' tbImie is stored in its field before ID, class and MaxLength are set.
            Dim box As New TextBox()
            Me.tbImie = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbImie"
            box.CssClass = "textBoxText"
            ' First name is limited to 30 characters in the browser, while surname, login and both
            ' e-mail boxes allow 50.
            box.MaxLength = 30
            Return box
        End Function

        <DebuggerNonUserCode>
        Private Function BuildFirstNameInputCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' No width here. The column width is set by the surname input cell above.
            Dim box As TextBox = BuildTbImie()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildRfvImie() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            ' rfvImie is stored before its properties are set, like rfvNazwisko.
            Me.rfvImie = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvImie"
            ' Must equal the ID set in BuildTbImie. The two strings are not linked in any other
            ' way.
            validator.ControlToValidate = "tbImie"
            validator.ErrorMessage = "Pole Imię jest wymagane!"
            ' The same "dodaj" group as the surname and e-mail checks, so all three are evaluated
            ' together when bDodaj posts.
            validator.ValidationGroup = "dodaj"
            Return validator
        End Function

        <DebuggerNonUserCode>
        Private Function BuildFirstNameValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The first-name validator sits in the third column of its row.
            Dim validator As RequiredFieldValidator = BuildRfvImie()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildFirstNameCells(ByVal cells As TableCellCollection)
            cells.Add(BuildFirstNameCaptionCell())
            ' The input goes in the middle cell. The validator cell follows it.
            cells.Add(BuildFirstNameInputCell())
            cells.Add(BuildFirstNameValidatorCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildFirstNameRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildFirstNameCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLoginCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for tbLogin, whose value the user cannot type in.
            parser.AddParsedSubObject(New LiteralControl("Login:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildTbLogin() As TextBox
            Dim box As New TextBox()
            ' tbLogin is stored in its field before being disabled, so the base class can still
            ' set or read its Text.
            Me.tbLogin = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbLogin"
            box.CssClass = "textBoxText"
            ' The 50-character limit only matters if code later sets Enabled to True, since the
            ' user cannot type into the box while it is disabled.
            box.MaxLength = 50
            ' A disabled input is not posted by the browser, so after a postback tbLogin.Text
            ' comes from view state or server code, never from the user. It has no validator,
            ' which is why the third cell of its row is blank.
            box.Enabled = False
            Return box
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLoginInputCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim box As TextBox = BuildTbLogin()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLoginEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildLoginCells(ByVal cells As TableCellCollection)
            cells.Add(BuildLoginCaptionCell())
            cells.Add(BuildLoginInputCell())
            ' Caption, disabled input, then the blank cell.
            cells.Add(BuildLoginEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildLoginRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildLoginCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildEmailCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("E-mail:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildTbEmail() As TextBox
            Dim box As New TextBox()
            ' tbEmail is the box that rfvHaslo checks through its ControlToValidate.
            Me.tbEmail = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbEmail"
            box.CssClass = "textBoxText"
            ' 50 characters, the same as tbEmail2, so both e-mail boxes accept input of equal
            ' length.
            box.MaxLength = 50
            Return box
        End Function

        <DebuggerNonUserCode>
        Private Function BuildEmailInputCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim box As TextBox = BuildTbEmail()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        ''' <summary>
        ''' Required check for tbEmail, the first e-mail box. It uses the same trimming and the same
        ''' "dodaj" group as the name checks.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildRfvHaslo() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            Me.rfvHaslo = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvHaslo"
            ' Only presence is checked. Nothing on this page tests the format of the address.
            validator.ControlToValidate = "tbEmail"
            validator.ErrorMessage = "Pole E-mail jest wymagane!"
            validator.ValidationGroup = "dodaj"
            Return validator
        End Function

        <DebuggerNonUserCode>
        Private Function BuildEmailValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' rfvHaslo sits in the third column of the first e-mail row.
            Dim validator As RequiredFieldValidator = BuildRfvHaslo()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildEmailCells(ByVal cells As TableCellCollection)
            cells.Add(BuildEmailCaptionCell())
            ' Caption, input, then the required-field validator.
            cells.Add(BuildEmailInputCell())
            cells.Add(BuildEmailValidatorCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildEmailRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildEmailCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildEmailRepeatCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for the second e-mail box.
            parser.AddParsedSubObject(New LiteralControl("Powtórz e-mail:"))
            Return cell
        End Function

        ''' <summary>
        ''' tbEmail2 has no validator of its own, and no validator on this page compares it with
        ''' tbEmail. The third cell of its row holds the lvalidator label instead.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildTbEmail2() As TextBox
            Dim box As New TextBox()
            ' tbEmail2 is stored in its field before its properties are set, so code in the base
            ' class can compare its Text with tbEmail.Text.
            Me.tbEmail2 = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbEmail2"
            box.CssClass = "textBoxText"
            ' The same limit as tbEmail, so a value that fits in one box also fits in the other.
            box.MaxLength = 50
            Return box
        End Function

        <DebuggerNonUserCode>
        Private Function BuildEmailRepeatInputCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim box As TextBox = BuildTbEmail2()
            Dim parser As IParserAccessor = cell
            ' No width here. The column width comes from the surname input above.
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        ''' <summary>
        ''' Styled as an error and empty at start. It shows text only when server code sets it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildLvalidator() As Label
            ' lvalidator fills the validator column of this row, so a message written here appears
            ' beside tbEmail2, where other rows show their RequiredFieldValidator.
            Dim lbl As New Label()
            Me.lvalidator = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lvalidator"
            lbl.Text = ""
            ' error is the same CSS class that lInfo uses at the bottom of the form.
            lbl.CssClass = "error"
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildEmailRepeatValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The label sits in the third column, where the other rows have a validator or a blank
            ' cell.
            Dim lbl As Label = BuildLvalidator()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildEmailRepeatCells(ByVal cells As TableCellCollection)
            cells.Add(BuildEmailRepeatCaptionCell())
            cells.Add(BuildEmailRepeatInputCell())
            ' Caption, input, then the error label instead of a validator.
            cells.Add(BuildEmailRepeatValidatorCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildEmailRepeatRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildEmailRepeatCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPhoneCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for tbTelefon.
            parser.AddParsedSubObject(New LiteralControl("Telefon:"))
            Return cell
        End Function

        ''' <summary>
        ''' No validator covers the phone, so it may be left empty; the browser limits it to 30
        ''' characters.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildTbTelefon() As TextBox
            Dim box As New TextBox()
            ' tbTelefon is stored in its field before the ID and limit are set.
            Me.tbTelefon = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbTelefon"
            box.CssClass = "textBoxText"
            box.MaxLength = 30
            Return box
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPhoneInputCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim box As TextBox = BuildTbTelefon()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPhoneEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildPhoneCells(ByVal cells As TableCellCollection)
            cells.Add(BuildPhoneCaptionCell())
            cells.Add(BuildPhoneInputCell())
            ' Caption, input, then the blank cell.
            cells.Add(BuildPhoneEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildPhoneRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildPhoneCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildGroupCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Grupa:"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDlGrupa() As DropDownList
            Dim list As New DropDownList()
            ' dlGrupa, like dlKlienci, gets no items here; they must come from code or from view
            ' state.
            Me.dlGrupa = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "dlGrupa"
            ' Like dlKlienci, changing the group posts back immediately and runs no validation.
            list.AutoPostBack = True
            Return list
        End Function

        <DebuggerNonUserCode>
        Private Function BuildGroupListCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim list As DropDownList = BuildDlGrupa()
            Dim parser As IParserAccessor = cell
            ' This list cell sets no ColumnSpan, unlike the cell holding dlKlienci, so the row
            ' fills its third column with a blank cell.
            parser.AddParsedSubObject(list)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildGroupEmptyCell() As TableCell
            Dim cell As New TableCell()
            ' The blank cell that keeps the group row at three columns.
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildGroupCells(ByVal cells As TableCellCollection)
            cells.Add(BuildGroupCaptionCell())
            cells.Add(BuildGroupListCell())
            cells.Add(BuildGroupEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildGroupRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildGroupCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildWarehousesCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyMagazyny, the first of the permission rows.
            parser.AddParsedSubObject(New LiteralControl("Czy magazyny?"))
            Return cell
        End Function

        ''' <summary>
        ''' Each permission row holds a caption, a label for the value and a blank third cell. The
        ''' labels start empty and show only what server code writes into them.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildLCzyMagazyny() As Label
            Dim lbl As New Label()
            ' lCzyMagazyny is stored in its field before its ID and Text are set.
            Me.lCzyMagazyny = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyMagazyny"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildWarehousesValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyMagazyny()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildWarehousesEmptyCell() As TableCell
            Dim cell As New TableCell()
            ' A blank third cell, the same in every permission row.
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildWarehousesCells(ByVal cells As TableCellCollection)
            cells.Add(BuildWarehousesCaptionCell())
            cells.Add(BuildWarehousesValueCell())
            cells.Add(BuildWarehousesEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildWarehousesRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildWarehousesCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildStockCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyStany.
            parser.AddParsedSubObject(New LiteralControl("Czy stany ?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyStany() As Label
            Dim lbl As New Label()
            ' lCzyStany is stored in the base class field, which makes it reachable from code once
            ' the tree is built.
            Me.lCzyStany = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyStany"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildStockValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyStany()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildStockEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildStockCells(ByVal cells As TableCellCollection)
            cells.Add(BuildStockCaptionCell())
            ' Caption, label, blank: the same three-cell layout as the other permission rows.
            cells.Add(BuildStockValueCell())
            cells.Add(BuildStockEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildStockRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildStockCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildOrdersCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyZamowienia.
            parser.AddParsedSubObject(New LiteralControl("Czy zamówienia?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyZamowienia() As Label
            Dim lbl As New Label()
            ' lCzyZamowienia is stored in its field first, like every other label.
            Me.lCzyZamowienia = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyZamowienia"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildOrdersValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyZamowienia()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildOrdersEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildOrdersCells(ByVal cells As TableCellCollection)
            cells.Add(BuildOrdersCaptionCell())
            ' The value label sits in the middle column, under the inputs of the user section.
            cells.Add(BuildOrdersValueCell())
            cells.Add(BuildOrdersEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildOrdersRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildOrdersCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildAllOrdersCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' The leading and trailing spaces in this caption collapse at the edges of the cell
            ' and do not shift the text.
            parser.AddParsedSubObject(New LiteralControl(" Czy wszystkie zamówienia? "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyWszystkieZam() As Label
            Dim lbl As New Label()
            ' lCzyWszystkieZam is stored in its field before its properties are set.
            Me.lCzyWszystkieZam = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyWszystkieZam"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildAllOrdersValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyWszystkieZam()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildAllOrdersEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildAllOrdersCells(ByVal cells As TableCellCollection)
            cells.Add(BuildAllOrdersCaptionCell())
            ' Caption, label, blank, like the row above.
            cells.Add(BuildAllOrdersValueCell())
            cells.Add(BuildAllOrdersEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildAllOrdersRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildAllOrdersCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' TableCell56 and TableCell57 carry IDs and fields, unlike the cells of the other
        ''' permission rows, so this row can be reached and changed from the base class.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildTableCell56() As TableCell
            Dim cell As New TableCell()
            Me.TableCell56 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell56"
            Dim parser As IParserAccessor = cell
            ' The space after the question mark sits at the end of the cell and has no visible
            ' effect.
            parser.AddParsedSubObject(New LiteralControl("Czy stany realizacji? "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyStanRealizacji() As Label
            Dim lbl As New Label()
            ' lCzyStanRealizacji sits inside TableCell57, so hiding that cell also hides this
            ' label.
            Me.lCzyStanRealizacji = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyStanRealizacji"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildTableCell57() As TableCell
            Dim cell As New TableCell()
            Me.TableCell57 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell57"
            ' The label is built inside the named cell's method, so the cell and its content are
            ' created together.
            Dim lbl As Label = BuildLCzyStanRealizacji()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildOrderStatusEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildOrderStatusCells(ByVal cells As TableCellCollection)
            ' This row mixes the named cells TableCell56 and TableCell57 with an unnamed blank
            ' third cell, which has no field and can be reached only by position.
            cells.Add(BuildTableCell56())
            cells.Add(BuildTableCell57())
            cells.Add(BuildOrderStatusEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildOrderStatusRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildOrderStatusCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildInvoicesCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyFaktury.
            parser.AddParsedSubObject(New LiteralControl("Czy faktury?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyFaktury() As Label
            Dim lbl As New Label()
            ' lCzyFaktury is stored in its field before its ID and Text are set.
            Me.lCzyFaktury = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyFaktury"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildInvoicesValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyFaktury()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildInvoicesEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildInvoicesCells(ByVal cells As TableCellCollection)
            cells.Add(BuildInvoicesCaptionCell())
            cells.Add(BuildInvoicesValueCell())
            cells.Add(BuildInvoicesEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildInvoicesRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildInvoicesCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildSettlementsCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyRozrachunki.
            parser.AddParsedSubObject(New LiteralControl("Czy rozrachunki?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyRozrachunki() As Label
            Dim lbl As New Label()
            ' lCzyRozrachunki starts empty, like the other permission labels.
            Me.lCzyRozrachunki = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyRozrachunki"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildSettlementsValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyRozrachunki()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildSettlementsEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildSettlementsCells(ByVal cells As TableCellCollection)
            cells.Add(BuildSettlementsCaptionCell())
            cells.Add(BuildSettlementsValueCell())
            cells.Add(BuildSettlementsEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildSettlementsRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildSettlementsCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPricesCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyCeny.
            parser.AddParsedSubObject(New LiteralControl("Czy ceny?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyCeny() As Label
            Dim lbl As New Label()
            ' lCzyCeny is stored in its field first, so the base class refers to the rendered
            ' instance.
            Me.lCzyCeny = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyCeny"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPricesValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyCeny()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPricesEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildPricesCells(ByVal cells As TableCellCollection)
            cells.Add(BuildPricesCaptionCell())
            cells.Add(BuildPricesValueCell())
            cells.Add(BuildPricesEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildPricesRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildPricesCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDeliveryNotesCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyWz.
            parser.AddParsedSubObject(New LiteralControl("Czy dokumenty WZ?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyWz() As Label
            Dim lbl As New Label()
            ' lCzyWz is stored in the base class field before its properties are set.
            Me.lCzyWz = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyWz"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDeliveryNotesValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyWz()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDeliveryNotesEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDeliveryNotesCells(ByVal cells As TableCellCollection)
            cells.Add(BuildDeliveryNotesCaptionCell())
            cells.Add(BuildDeliveryNotesValueCell())
            cells.Add(BuildDeliveryNotesEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildDeliveryNotesRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildDeliveryNotesCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildExportCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyEksport. The space before the question mark is part of the text and
            ' renders as written.
            parser.AddParsedSubObject(New LiteralControl("Czy eksport oferty ?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyEksport() As Label
            Dim lbl As New Label()
            ' lCzyEksport is stored in its field before ID and Text are set.
            Me.lCzyEksport = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyEksport"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildExportValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyEksport()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildExportEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildExportCells(ByVal cells As TableCellCollection)
            cells.Add(BuildExportCaptionCell())
            cells.Add(BuildExportValueCell())
            cells.Add(BuildExportEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildExportRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildExportCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildBlockedCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' Caption for lCzyZablokowany, the last permission row.
            parser.AddParsedSubObject(New LiteralControl("Czy zablokowany?"))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLCzyZablokowany() As Label
            Dim lbl As New Label()
            ' lCzyZablokowany is stored in its field first, like the others.
            Me.lCzyZablokowany = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lCzyZablokowany"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildBlockedValueCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = BuildLCzyZablokowany()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildBlockedEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildBlockedCells(ByVal cells As TableCellCollection)
            cells.Add(BuildBlockedCaptionCell())
            cells.Add(BuildBlockedValueCell())
            ' Last of the permission rows. After it come the 10 px spacer and the buttons.
            cells.Add(BuildBlockedEmptyCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildBlockedRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildBlockedCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildButtonsSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' A full-width empty cell in the gap above the buttons.
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildButtonsSpacerCells(ByVal cells As TableCellCollection)
            cells.Add(BuildButtonsSpacerCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildButtonsSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            BuildButtonsSpacerCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildBDodaj() As Button
            Dim btn As New Button()
            ' The button is stored in bDodaj before its properties are set, so a Click handler
            ' attached in the base class is on the rendered button.
            Me.bDodaj = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bDodaj"
            ' but1 is shared by both buttons in this row.
            btn.CssClass = "but1"
            btn.Text = "Dodaj"
            ' Only this button triggers the "dodaj" validators. If any of them fails, client
            ' script blocks the postback, and on the server Page.IsValid is False.
            btn.ValidationGroup = "dodaj"
            Return btn
        End Function

        ''' <summary>
        ''' With no ValidationGroup, this button validates the default group, which holds none of
        ''' this page's validators. It therefore posts even when surname, first name or e-mail is
        ''' empty.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildBWyslij() As Button
            ' bWyslij is stored in its field first, like bDodaj.
            Dim btn As New Button()
            Me.bWyslij = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bWyslij"
            btn.CssClass = "but1"
            btn.Text = "Wyślij e-mail"
            ' CausesValidation keeps its default of True, so this button still runs validation,
            ' but only for validators outside any named group.
            Return btn
        End Function

        <DebuggerNonUserCode>
        Private Function BuildButtonsCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' One cell spans all three columns, so the buttons are not tied to any single column.
            cell.ColumnSpan = 3
            ' bDodaj is added first, so it renders first and comes before bWyslij in tab order.
            Dim addButton As Button = BuildBDodaj()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(addButton)
            ' The non-breaking space keeps the two buttons apart on the same line.
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab))
            Dim sendButton As Button = BuildBWyslij()
            ' bWyslij is the last child of the cell.
            parser.AddParsedSubObject(sendButton)
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildButtonsCells(ByVal cells As TableCellCollection)
            ' The buttons row has a single spanning cell.
            cells.Add(BuildButtonsCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildButtonsRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildButtonsCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildInfoSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' A full-width empty cell in the gap above the message row.
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildInfoSpacerCells(ByVal cells As TableCellCollection)
            cells.Add(BuildInfoSpacerCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildInfoSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            BuildInfoSpacerCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLInfo() As Label
            Dim lbl As New Label()
            ' lInfo is stored in its field before its properties are set, so code in the base
            ' class writes to the rendered label.
            Me.lInfo = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lInfo"
            ' Starts empty, so the row shows nothing but the anchor until code sets the text.
            lbl.Text = ""
            ' Shares the error class with lvalidator.
            lbl.CssClass = "error"
            Return lbl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildInfoCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 3
            ' lInfo is the first child of the cell, so the anchor that follows it sits right after
            ' the message.
            Dim lbl As Label = BuildLInfo()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            ' The named anchor right after lInfo lets a URL ending in #alInfo scroll the browser
            ' to the message.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <a name=""alInfo""></a>" & vbCrLf & "        "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildInfoCells(ByVal cells As TableCellCollection)
            ' The message row has a single spanning cell.
            cells.Add(BuildInfoCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildInfoRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildInfoCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildBottomSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' A full-width empty cell. Its 20 px row closes the table.
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildBottomSpacerCells(ByVal cells As TableCellCollection)
            cells.Add(BuildBottomSpacerCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildBottomSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(20.0, UnitType.Pixel)
            BuildBottomSpacerCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Row order here is the on-screen order. Each row's cells add up to three columns.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildTableRows(ByVal rows As TableRowCollection)
            ' Top spacer and heading first, then the 15 px gap before the client section.
            rows.Add(BuildTopSpacerRow())
            rows.Add(BuildHeaderRow())
            rows.Add(BuildHeaderSpacerRow())
            ' Client section: the dlKlienci list, then four rows of read-only details (full name,
            ' NIP, address and e-mail) for code to fill.
            rows.Add(BuildClientRow())
            rows.Add(BuildTableRow1())
            rows.Add(BuildNipRow())
            rows.Add(BuildAddressRow())
            rows.Add(BuildClientEmailRow())
            ' The 10 px gap between the client details and the fields of the new user.
            rows.Add(BuildClientSpacerRow())
            ' User section: surname, first name, login, e-mail, repeated e-mail, phone and group,
            ' in that order.
            rows.Add(BuildSurnameRow())
            rows.Add(BuildFirstNameRow())
            rows.Add(BuildLoginRow())
            rows.Add(BuildEmailRow())
            rows.Add(BuildEmailRepeatRow())
            rows.Add(BuildPhoneRow())
            rows.Add(BuildGroupRow())
            ' Eleven label rows follow, from Czy magazyny? to Czy zablokowany?, each ending in a
            ' blank third cell.
            rows.Add(BuildWarehousesRow())
            rows.Add(BuildStockRow())
            rows.Add(BuildOrdersRow())
            rows.Add(BuildAllOrdersRow())
            rows.Add(BuildOrderStatusRow())
            rows.Add(BuildInvoicesRow())
            rows.Add(BuildSettlementsRow())
            rows.Add(BuildPricesRow())
            rows.Add(BuildDeliveryNotesRow())
            rows.Add(BuildExportRow())
            rows.Add(BuildBlockedRow())
            ' Gap, then the row with bDodaj and bWyslij.
            rows.Add(BuildButtonsSpacerRow())
            rows.Add(BuildButtonsRow())
            ' Gap, then the lInfo message with its anchor.
            rows.Add(BuildInfoSpacerRow())
            rows.Add(BuildInfoRow())
            ' The 20 px bottom spacer is the last row.
            rows.Add(BuildBottomSpacerRow())
        End Sub

        ''' <summary>
        ''' TemplateControl points at this page, so the table resolves relative paths and resources
        ''' against it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function BuildTable1() As Table
            Dim tbl As New Table()
            ' Table1 is stored in its field before any property is set, so the base class holds
            ' the rendered table.
            Me.Table1 = tbl
            tbl.TemplateControl = Me
            tbl.ApplyStyleSheetSkin(Me)
            tbl.ID = "Table1"
            ' tabMain styles the table as a whole. Inside it, only the heading cell has a CSS
            ' class.
            tbl.CssClass = "tabMain"
            ' Centres the table within its container. Cell contents keep their own alignment.
            tbl.HorizontalAlign = HorizontalAlign.Center
            ' Fixed at 980 px and centred, with no border, no cell spacing and 3 px padding.
            tbl.Width = New Unit(980.0, UnitType.Pixel)
            tbl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            tbl.CellSpacing = 0
            tbl.CellPadding = 3
            ' Rows are built after the table's own properties are set, while the table is not yet
            ' part of the page tree.
            BuildTableRows(tbl.Rows)
            Return tbl
        End Function

        ''' <summary>
        ''' Content for the "AdminContent" placeholder of the master page: the table with a line
        ''' break on each side.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildAdminContent(ByVal container As Control)
            ' The container is the control the content template is instantiated into, passed in by
            ' the template builder.
            Dim parser As IParserAccessor = container
            ' A whitespace literal before the table. It changes the HTML source, not the layout.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf))
            Dim tbl As Table = BuildTable1()
            ' The table is the only non-whitespace child of the content, so everything visible on
            ' the page comes from it.
            parser.AddParsedSubObject(tbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs from FrameworkInitialize, before PreInit, which is early enough for MasterPageFile
        ''' to take effect. Setting MasterPageFile after PreInit throws.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub BuildControlTree(ByVal page As admin_uzytkownikdodaj_aspx)
            ' Must match dependencies(1) in the constructor.
            page.MasterPageFile = "~/Admin/Site1.Master"
            ' Fixed text. It does not change with the chosen client.
            page.Title = "Torravan - dodawanie użytkownika"
            ' Culture is set before any control is created.
            Me.InitializeCulture()
            ' The name must match a ContentPlaceHolder ID in Site1.Master. If it does not, the
            ' page throws when the master is applied.
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildAdminContent)))
            ' Page-level children go through the same IParserAccessor entry point as the children
            ' of cells.
            Dim parser As IParserAccessor = page
            ' The only literal added directly to the page. Everything visible comes from the
            ' "AdminContent" template.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' The string resource pointer is set before the control tree is built, and the file
        ''' dependencies are added after it.
        ''' </summary>
        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call comes first, so the page's own setup is done before this class adds
            ' its resources and controls.
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(stringResource, 0)
            ' Passes this same instance, so the master, title and content template are set on the
            ' page being built.
            BuildControlTree(Me)
            ' After this, a change to the page or master file is tracked against this page type.
            Me.AddWrappedFileDependencies(fileDependencies)
            ' Turns on request validation. Form fields, query string and cookies are checked when
            ' first read, and input that looks like markup, such as a surname containing "<b",
            ' raises HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed value identifying this page type. Posted view state is checked against it, so
        ''' changing it rejects view state from pages rendered before the change.
        ''' </summary>
        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1828169208
        End Function

        ''' <summary>
        ''' Adds nothing to the base behaviour; it only forwards the request.
        ''' </summary>
        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
