' Builds the control tree of an admin page that shows the line items of one basket, placed inside
' the master page ~/Admin/Site1.Master, and fills the control fields and handlers inherited from
' torravan.koszyki. FrameworkInitialize first points the page at its string resource.
' BuildControlTree then registers BuildControlContent2 as the content for the AdminContent
' placeholder. That template builds the main Table1 from the top down: each Build method creates
' one control, applies its skin, sets its properties and then builds its children. The gvKoszyki
' grid gets fourteen fixed columns, three of them templates whose builders run once per data row,
' so the controls inside those templates are per row and are not kept in page fields.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class for one basket. Its fields (TableCell1, lID, gvKoszyki and so on) are declared in
''' torravan.koszyki and filled here as the control tree is built.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admin_koszyki_aspx
    Inherits torravan.koszyki
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared with stringResource and fileDependencies across every instance of this page type for
    ''' the life of the application domain. Only the first construction that finds it False fills
    ''' the other two, and later instances reuse their values.
    ''' </summary>
    Private Shared initialized As Boolean
    ''' <summary>
    ''' Result of ReadStringResource. FrameworkInitialize hands it to SetStringResourcePointer so
    ''' that CreateResourceBasedLiteralControl in BuildControlContent2 can read static markup out of
    ''' it.
    ''' </summary>
    Private Shared stringResource As Object
    ''' <summary>
    ''' Wrapped form of the page path and the master page path. FrameworkInitialize adds it to each
    ''' instance through AddWrappedFileDependencies, so the framework tracks both files as
    ''' dependencies of this page.
    ''' </summary>
    Private Shared fileDependencies As Object

    ''' <summary>
    ''' The virtual path is set on every instance. The resource read and the dependency list run
    ''' only while initialized is False. The two-slot array holds the page itself at index 0 and its
    ''' master file at index 1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Admin/koszyki.aspx"
        If Not initialized Then
            stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/Admin/koszyki.aspx"
            dependencies(1) = "~/Admin/Site1.Master"
            fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            initialized = True
        End If
        ' ScriptTimeout is measured in seconds and is set on every construction. 30000000 seconds
        ' is about 347 days (30,000,000 / 86,400), far beyond the length of any normal request.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            ' Casts the request's profile to DefaultProfile. CType throws InvalidCastException if
            ' the configured profile object is of a different type.
            Return CType(Me.Context.Profile,Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False stops the framework from binding handlers such as Page_Load by their names.
    ''' Any page event handler must therefore be attached explicitly, for example with Handles or
    ''' AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected Shadows ReadOnly Property ApplicationInstance() As _global_asax
        Get
            ' Shadows the base property so it returns the application object typed as
            ' _global_asax. The cast throws InvalidCastException if the running application
            ' instance is of another type.
            Return CType(Me.Context.ApplicationInstance,_global_asax)
        End Get
    End Property

    ''' <summary>
    ''' The Build methods below share one pattern: create the control, store it in the inherited
    ''' field so page code can reach it, apply the theme skin, then set properties. Because the skin
    ''' is applied first, the properties set afterwards override any skin values.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell1() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell1 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell1"
        cell.ColumnSpan = 2
        Return cell
    End Function

    ''' <summary>
    ''' Each row builder passes its Cells collection to a BuildCells helper like this one, so a
    ''' row's cells render in the order the helper adds them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow1(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell1())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow1() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow1 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow1"
        ' This row and its spanning cell hold no content, so the row renders as a 15-pixel gap at
        ' the top of the main table.
        row.Height = New Unit(15.0R, UnitType.Pixel)
        BuildCellsTableRow1(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControllID() As Label
        Dim ctrl As New Label()
        ' Starts empty, so the heading in TableCell2 ends with no number until page code sets
        ' lID.Text.
        lID = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lID"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell2() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell2 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell2"
        cell.CssClass = "text16b"
        cell.ColumnSpan = 2
        ' AddParsedSubObject appends children in call order. The fixed heading literal therefore
        ' renders before lID, and the basket number appears at the end of that heading.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "     Podgląd pozycji koszyka numer " & vbCrLf & "            "))
        parser.AddParsedSubObject(BuildControllID())
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow2(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell2())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow2() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow2 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow2"
        BuildCellsTableRow2(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell3() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell3 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell3"
        ' Left empty with the text11 class. Any content for this row has to come from page code
        ' through the TableCell3 field.
        cell.CssClass = "text11"
        cell.ColumnSpan = 2
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow3(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell3())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow3() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow3 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow3"
        BuildCellsTableRow3(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell4() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell4 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell4"
        cell.ColumnSpan = 2
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow4(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell4())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow4() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow4 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow4"
        ' A second empty 15-pixel row, separating the heading rows from the summary row built by
        ' BuildControlTableRow.
        row.Height = New Unit(15.0R, UnitType.Pixel)
        BuildCellsTableRow4(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControllData() As Label
        Dim ctrl As New Label()
        lData = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lData"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControllklientatxt() As Label
        Dim ctrl As New Label()
        lklientatxt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lklientatxt"
        ' Unlike lData, lKlient and lStatus, this label starts with preset text. Page code can
        ' still change or hide it through the lklientatxt field.
        ctrl.Text = " klienta "
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControllKlient() As Label
        Dim ctrl As New Label()
        lKlient = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lKlient"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControllStatus() As Label
        Dim ctrl As New Label()
        lStatus = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lStatus"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell"
        ' Children alternate between fixed literals and labels. The rendered sentence is "Koszyk z
        ' dnia", lData, lklientatxt, ": ", lKlient, ", status koszyka: ", lStatus and ". ", in
        ' that order, and reordering these calls reorders the sentence.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "            Koszyk z dnia " & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildControllData())
        parser.AddParsedSubObject(BuildControllklientatxt())
        parser.AddParsedSubObject(New LiteralControl(": " & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildControllKlient())
        parser.AddParsedSubObject(New LiteralControl(", " & vbCrLf & "                status koszyka: " & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildControllStatus())
        parser.AddParsedSubObject(New LiteralControl(". " & vbCrLf & "            "))
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlbListaKoszykow() As Button
        Dim ctrl As New Button()
        ' Stored in an inherited field and given no CommandName or Click handler here. Its
        ' postback behaviour depends on whatever page code attaches to bListaKoszykow.
        bListaKoszykow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bListaKoszykow"
        ctrl.Text = "Wróć do listy"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildBackButtonCell() As Global.System.Web.UI.WebControls.TableCell
        ' This cell has no ID and no field. It only right-aligns the back button beside the
        ' summary cell, so TableRow has two cells, while the other main rows have one cell with
        ' ColumnSpan 2.
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim button As Button = BuildControlbListaKoszykow()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(button)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell())
        cells.Add(BuildBackButtonCell())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow"
        BuildCellsTableRow(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridPagerStyle(ByVal style As TableItemStyle)
        ' Sets the pager's CSS class, but AllowPaging is False on gvKoszyki, so the pager row is
        ' not rendered while paging stays off.
        style.CssClass = "GridPager"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnItemId() As BoundField
        ' A BoundField with Visible False renders no cell. Page code therefore reads the item id
        ' through DataKeys, where ID_POZYCJI_KOSZYKA is listed, rather than from the cell text.
        Dim field As New BoundField()
        field.DataField = "ID_POZYCJI_KOSZYKA"
        field.HeaderText = "ID_POZYCJI_KOSZYKA"
        field.SortExpression = "ID_POZYCJI_KOSZYKA"
        field.Visible = False
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlImgStrzalka() As Image
        Dim ctrl As New Image()
        ' Inside the item template this image is created once per grid row, so it has no page
        ' field. Page code must locate it in the row by the ID imgStrzalka, and it starts hidden.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgStrzalka"
        ctrl.ImageUrl = "~/Obrazki/gwiazdka.gif"
        ctrl.Visible = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLOpisTxt() As Label
        Dim ctrl As New Label()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lOpisTxt"
        ' Fixed caption shown to the left of lOpis in the header row of the description box.
        ctrl.Text = "Opis pozycji "
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLOpis() As Label
        Dim ctrl As New Label()
        ctrl.ApplyStyleSheetSkin(Me)
        ' Starts empty in every row, so the caption stands alone until page code fills this row's
        ' lOpis.
        ctrl.ID = "lOpis"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionLabelCell() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim captionLabel As Label = BuildControlLOpisTxt()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(captionLabel)
        Dim textLabel As Label = BuildControlLOpis()
        parser.AddParsedSubObject(textLabel)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlIbZamknij() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibZamknij"
        ctrl.ImageUrl = "~/Obrazki/zamknij.gif"
        ' Clicking an ImageButton inside a grid row bubbles its CommandName to the GridView, which
        ' raises RowCommand with CommandName "Zamknij". No handler is attached in this code.
        ctrl.CommandName = "Zamknij"
        ctrl.ToolTip = "Zamknij"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildCloseCell() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim closeButton As ImageButton = BuildControlIbZamknij()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(closeButton)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildDescriptionHeaderCells(ByVal cells As TableCellCollection)
        cells.Add(BuildDescriptionLabelCell())
        cells.Add(BuildCloseCell())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionHeaderRow() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildDescriptionHeaderCells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTbOpis() As TextBox
        Dim ctrl As New TextBox()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbOpis"
        ' The text box is 628 by 80 pixels inside a 649-pixel-wide table, leaving 21 pixels across
        ' for borders and padding.
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Width = New Unit(628.0R, UnitType.Pixel)
        ctrl.Height = New Unit(80.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionTextCell() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        cell.ApplyStyleSheetSkin(Me)
        ' Spans both columns so the text box runs under both the caption cell and the close-button
        ' cell of the header row.
        cell.ColumnSpan = 2
        Dim textBox As TextBox = BuildControlTbOpis()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(textBox)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildDescriptionTextCells(ByVal cells As TableCellCollection)
        cells.Add(BuildDescriptionTextCell())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionTextRow() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildDescriptionTextCells(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' This cell and BuildDescriptionFooterRightCell are built empty, so the footer row of the
    ''' description box has no content of its own.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionFooterLeftCell() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionFooterRightCell() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildDescriptionFooterCells(ByVal cells As TableCellCollection)
        cells.Add(BuildDescriptionFooterLeftCell())
        cells.Add(BuildDescriptionFooterRightCell())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionFooterRow() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildDescriptionFooterCells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildDescriptionTableRows(ByVal rows As TableRowCollection)
        ' Rows render in this order: the caption and close button, then the text box, then the
        ' empty footer.
        rows.Add(BuildDescriptionHeaderRow())
        rows.Add(BuildDescriptionTextRow())
        rows.Add(BuildDescriptionFooterRow())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildDescriptionTable() As Table
        Dim ctrl As New Table()
        ctrl.ApplyStyleSheetSkin(Me)
        ' Shares the ID "Table1" with the main table. The two do not clash because this table is
        ' created inside a grid row, which is a separate naming container.
        ctrl.ID = "Table1"
        ctrl.BorderColor = System.Drawing.Color.Black
        ctrl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
        ctrl.Width = New Unit(649.0R, UnitType.Pixel)
        ctrl.Height = New Unit(100.0R, UnitType.Pixel)
        ctrl.CssClass = "tlo"
        BuildDescriptionTableRows(ctrl.Rows)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlPOpis() As Panel
        Dim ctrl As New Panel()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pOpis"
        ' Starts hidden, and the column that holds it is hidden too. The description box appears
        ' only after page code makes both that column and this row's pOpis visible.
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(BuildDescriptionTable())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildDescriptionPanelTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        parser.AddParsedSubObject(BuildControlImgStrzalka())
        ' Wraps pOpis in a relatively positioned div, so anything absolutely positioned inside the
        ' panel is placed relative to this wrapper.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""position:relative;"">" & vbCrLf & "                "))
        parser.AddParsedSubObject(BuildControlPOpis())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnDescriptionPanel() As TemplateField
        Dim field As New TemplateField()
        ' Each data row runs BuildDescriptionPanelTemplate through this template and gets its own
        ' imgStrzalka and pOpis. Passing Nothing as the extract method means no two-way bound
        ' values are read back from the row.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildDescriptionPanelTemplate), Nothing)
        field.Visible = False
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnName() As BoundField
        Dim field As New BoundField()
        ' Uses the same header text as BuildColumnLongName, so with both columns visible the grid
        ' shows two columns under identical headings.
        field.DataField = "NAZWA"
        field.HeaderText = "Nazwa artykułu"
        field.SortExpression = "NAZWA"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnLongName() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA_DLUGA"
        field.HeaderText = "Nazwa artykułu"
        field.SortExpression = "NAZWA_DLUGA"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnField1() As BoundField
        Dim field As New BoundField()
        field.DataField = "POLE_1"
        field.HeaderText = "Pole1"
        ' POLE_1 and POLE_2 are shown as plain bound text, and their headers "Pole1" and "Pole2"
        ' are fixed here.
        field.SortExpression = "POLE_1"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnField2() As BoundField
        Dim field As New BoundField()
        field.DataField = "POLE_2"
        field.HeaderText = "Pole2"
        field.SortExpression = "POLE_2"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlLInforp() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInforp"
        ctrl.CssClass = "cursorHelp"
        ' DataBinding fires for each row while the grid binds, and DataBindingLInforp then fills
        ' that row's copy of the label.
        AddHandler ctrl.DataBinding, AddressOf DataBindingLInforp
        Return ctrl
    End Function

    ''' <summary>
    ''' Reads INFO_RP through Page.Eval, which evaluates against the data item being bound at that
    ''' moment, here the current grid row. Convert.ToString turns Nothing or DBNull into an empty
    ''' string, so rows without a value get a blank label.
    ''' </summary>
    Public Sub DataBindingLInforp(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        target.Text = Convert.ToString(Me.Eval("INFO_RP"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildInfoTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(BuildControlLInforp())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnInfo() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildInfoTemplate), Nothing)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildNetPriceItemStyle(ByVal style As TableItemStyle)
        ' Right-aligns the net price cells. BuildGrossPriceItemStyle does the same for the gross
        ' price column, so both price columns line up.
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnNetPrice() As BoundField
        Dim field As New BoundField()
        field.DataField = "CENA_NETTO"
        field.HeaderText = "Cena netto"
        field.SortExpression = "CENA_NETTO"
        BuildNetPriceItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnDivisible() As BoundField
        Dim field As New BoundField()
        field.DataField = "PODZIELNA"
        field.HeaderText = "PODZIELNA"
        field.SortExpression = "PODZIELNA"
        ' PODZIELNA is bound but hidden, so its value is not rendered as cell text and is not
        ' among the DataKeyNames either.
        field.Visible = False
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGrossPriceItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnGrossPrice() As BoundField
        Dim field As New BoundField()
        field.DataField = "CENA_BRUTTO"
        field.HeaderText = "Cena brutto"
        field.SortExpression = "CENA_BRUTTO"
        BuildGrossPriceItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnQuantity() As BoundField
        Dim field As New BoundField()
        field.DataField = "ILOSC"
        field.HeaderText = "Ilość"
        field.SortExpression = "ILOSC"
        field.Visible = False
        ' With an empty format string, ILOSC values render in their default string form, using the
        ' current culture's number formatting.
        field.DataFormatString = ""
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnUnit() As BoundField
        Dim field As New BoundField()
        field.DataField = "JM"
        field.HeaderText = "Jm."
        field.SortExpression = "JM"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlBOpis() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bOpis"
        ' Bubbles to the grid's RowCommand with CommandName "Opis". The close button reaches the
        ' same event as "Zamknij", so a handler tells the two apart by CommandName.
        ctrl.CommandName = "Opis"
        ctrl.ImageUrl = "~/Obrazki/opis_pozycji.gif"
        ctrl.ToolTip = "Opis pozycji"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildDescriptionButtonTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
        parser.AddParsedSubObject(BuildControlBOpis())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnDescriptionButton() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildDescriptionButtonTemplate), Nothing)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnHasDescription() As BoundField
        Dim field As New BoundField()
        ' Hidden and without a header. JEST_OPIS is also a data key, so page code can read it per
        ' row through DataKeys.
        field.DataField = "JEST_OPIS"
        field.Visible = False
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridColumns(ByVal columns As DataControlFieldCollection)
        ' Columns are added in this order, so their zero-based indexes are: 0 item id, 1
        ' description panel, 2 NAZWA, 3 NAZWA_DLUGA, 4 POLE_1, 5 POLE_2, 6 INFO_RP template, 7 net
        ' price, 8 PODZIELNA, 9 gross price, 10 ILOSC, 11 JM, 12 description button, 13 JEST_OPIS.
        ' Code that addresses columns or cells by position depends on this order.
        columns.Add(BuildColumnItemId())
        columns.Add(BuildColumnDescriptionPanel())
        columns.Add(BuildColumnName())
        columns.Add(BuildColumnLongName())
        columns.Add(BuildColumnField1())
        columns.Add(BuildColumnField2())
        columns.Add(BuildColumnInfo())
        columns.Add(BuildColumnNetPrice())
        columns.Add(BuildColumnDivisible())
        columns.Add(BuildColumnGrossPrice())
        columns.Add(BuildColumnQuantity())
        columns.Add(BuildColumnUnit())
        columns.Add(BuildColumnDescriptionButton())
        columns.Add(BuildColumnHasDescription())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlgvKoszyki() As GridView
        Dim ctrl As New GridView()
        gvKoszyki = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "gvKoszyki"
        ctrl.GridLines = GridLines.None
        ctrl.CssClass = "Grid0b"
        ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        ' With AutoGenerateColumns False, only the columns from BuildGridColumns appear. Sorting
        ' and paging are off, so the SortExpression values set on the columns have no effect in
        ' this configuration.
        ctrl.AutoGenerateColumns = False
        ctrl.AllowSorting = False
        ctrl.AllowPaging = False
        ' The grid keeps these three values per row. For row i, DataKeys(i)("JEST_OPIS"), or
        ' DataKeys(i).Values(1), gives that row's value even though its column is hidden. The
        ' bound data must supply all three fields, or binding throws.
        Dim keyNames(2) As String
        keyNames(0) = "ID_POZYCJI_KOSZYKA"
        keyNames(1) = "JEST_OPIS"
        keyNames(2) = "INFO_RP"
        ctrl.DataKeyNames = keyNames
        BuildGridPagerStyle(ctrl.PagerStyle)
        BuildGridColumns(ctrl.Columns)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell10() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell10 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell10"
        cell.ColumnSpan = 2
        ' The grid is the only child of the single spanning cell in TableRow10.
        Dim grid As GridView = BuildControlgvKoszyki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(grid)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow10(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell10())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow10() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow10 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow10"
        BuildCellsTableRow10(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControllIlosc() As Label
        Dim ctrl As New Label()
        lIlosc = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lIlosc"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell9() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell9 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell9"
        cell.ColumnSpan = 2
        ' lIlosc is the only child of TableCell9, which sits in TableRow8 below the grid.
        Dim quantityLabel As Label = BuildControllIlosc()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(quantityLabel)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow8(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell9())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow8() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow8 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow8"
        BuildCellsTableRow8(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableCell8() As Global.System.Web.UI.WebControls.TableCell
        Dim cell As New Global.System.Web.UI.WebControls.TableCell()
        TableCell8 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell8"
        cell.ColumnSpan = 2
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCellsTableRow9(ByVal cells As TableCellCollection)
        cells.Add(BuildControlTableCell8())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTableRow9() As Global.System.Web.UI.WebControls.TableRow
        Dim row As New Global.System.Web.UI.WebControls.TableRow()
        TableRow9 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow9"
        ' A 20-pixel row whose cell is empty, placed last in the main table.
        row.Height = New Unit(20.0R, UnitType.Pixel)
        BuildCellsTableRow9(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable1Rows(ByVal rows As TableRowCollection)
        ' Main rows render in this order: spacer, basket-number heading, TableRow3, spacer,
        ' summary with back button, grid, lIlosc row, final spacer. The row names are not in
        ' numeric order, so this list, not the numbers, sets the layout.
        rows.Add(BuildControlTableRow1())
        rows.Add(BuildControlTableRow2())
        rows.Add(BuildControlTableRow3())
        rows.Add(BuildControlTableRow4())
        rows.Add(BuildControlTableRow())
        rows.Add(BuildControlTableRow10())
        rows.Add(BuildControlTableRow8())
        rows.Add(BuildControlTableRow9())
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildControlTable1() As Table
        Dim ctrl As New Table()
        Table1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ' The 980-pixel table is centred, has no border, no cell spacing and 3 pixels of padding
        ' in each cell.
        ctrl.Width = New Unit(980.0R, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellSpacing = 0
        ctrl.CellPadding = 3
        BuildTable1Rows(ctrl.Rows)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildControlContent2(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' Emits 1435 bytes of the string resource, starting at offset 0 and read as ASCII, as
        ' static markup before Table1. This requires SetStringResourcePointer to have run, which
        ' FrameworkInitialize does before BuildControlTree.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1435, True))
        parser.AddParsedSubObject(BuildControlTable1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & vbCrLf & vbTab & " " & vbCrLf & "            " & vbCrLf & "                " & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildControlTree(ByVal page As admin_koszyki_aspx)
        ' MasterPageFile can only be set this early in the page lifecycle; the framework rejects
        ' changes to it after PreInit.
        page.MasterPageFile = "~/Admin/Site1.Master"
        page.Title = "Torravan - podgląd pozycji koszyka"
        ' Runs InitializeCulture before the content template is registered, so culture settings
        ' are in place before any content control is built.
        Me.InitializeCulture()
        ' The content is not built at this point. The master page instantiates this template into
        ' its AdminContent placeholder, and only then do BuildControlContent2 and all the builders
        ' below it run.
        Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildControlContent2)))
        Dim parser As IParserAccessor = page
        ' A page that uses a master page may hold only content templates and whitespace at top
        ' level, so only line breaks are added here.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must come before BuildControlTree, because the resource-based literal created in
        ' BuildControlContent2 reads from this pointer.
        Me.SetStringResourcePointer(stringResource, 0)
        BuildControlTree(Me)
        Me.AddWrappedFileDependencies(fileDependencies)
        ' Turns on request validation, so form, query string and cookie values that fail the
        ' framework's checks raise HttpRequestValidationException when they are first read.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a fixed number that the page framework uses to identify this page type,
        ' including in its view-state checks.
        Return -1318650795
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        ' Passes the request to the base Page pipeline, which calls FrameworkInitialize and then
        ' runs the page lifecycle.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
