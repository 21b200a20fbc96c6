' Builds the control tree of the order-preview page on top of torravan.podgladzam. The page shows
' a header table with the order number, date and gross value. Below it sits a table holding the
' order-lines grid, a notes cell, a copy-to-cart link and an info label, all placed into the
' ContentDane placeholder of ~/Main.Master. FrameworkInitialize drives everything:
' BuildControlTree sets the master page and registers BuildContent2 as the content template. When
' that template is instantiated, the nested Build functions create each table, row, cell and
' control top-down, adding them in render order and storing the ones other code must reach in page
' fields. The only Shared state is the file dependency pair, computed by the first instance and
' reused by all later ones.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports torravan

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class podgladzam_aspx
        Inherits torravan.podgladzam
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance in the app domain; stays False until the first constructor has
        ''' filled fileDependencies, so the dependency list is built only once.
        ''' </summary>
        Private Shared initialized As Boolean
        ''' <summary>
        ''' Wrapped form of the two virtual paths (the page and its master) returned by
        ''' GetWrappedFileDependencies; FrameworkInitialize passes it to AddWrappedFileDependencies
        ''' on every request.
        ''' </summary>
        Private Shared fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Gives the page its app-relative path, from which the page resolves relative URLs of
            ' its controls.
            Me.AppRelativeVirtualPath = "~/podgladzam.aspx"
            ' Only the first instance builds the list; later instances skip this block and reuse
            ' the Shared value.
            If Not initialized Then
                ' Dim dependencies(1) declares upper bound 1, so the array holds exactly two
                ' paths: index 0 the page file, index 1 the master page file.
                Dim dependencies(1) As String
                dependencies(0) = "~/podgladzam.aspx"
                dependencies(1) = "~/Main.Master"
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 allows roughly 347 days (30000000 / 86400 ≈
            ' 347.2) before the request is cut off. Unlike the dependencies, it is set on every
            ' construction.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Typed view of the request's profile.
        ''' </summary>
        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                ' CType throws InvalidCastException if the context holds a profile of another
                ' type; a Nothing profile passes through as Nothing.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False matches AutoEventWireup="false" in the markup. Page_Load-style methods
        ''' in torravan.podgladzam are not hooked up by name; they need Handles clauses or explicit
        ''' wiring.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As _global_asax
            Get
                ' Same cast pattern for the application object: it only succeeds when the
                ' HttpApplication serving this context is of type _global_asax.
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Empty cell of the spacer row that opens the header table. Here and in every Build
        ''' function, ApplyStyleSheetSkin(Me) runs before any property is set, so values assigned in
        ''' code override what the page's style sheet theme supplies.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHeaderSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildHeaderSpacerCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildHeaderSpacerCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHeaderSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            ' The fixed 20-pixel height gives space above the title row; BuildHeaderBottomRow adds
            ' 10 pixels below it.
            row.Height = New Unit(20.0, UnitType.Pixel)
            BuildHeaderSpacerCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildNumerLabel() As Label
            Dim numberLabel As New Label()
            ' The page field is assigned before the label is configured or added. Code in
            ' torravan.podgladzam reaches the label through this field.
            lNumer = numberLabel
            numberLabel.ApplyStyleSheetSkin(Me)
            numberLabel.ID = "lNumer"
            numberLabel.Text = ""
            Return numberLabel
        End Function

        ''' <summary>
        ''' lData follows the same pattern as lNumer: the field is assigned first, and the text
        ''' starts empty so it can be filled at run time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDataLabel() As Label
            Dim dateLabel As New Label()
            lData = dateLabel
            dateLabel.ApplyStyleSheetSkin(Me)
            dateLabel.ID = "lData"
            dateLabel.Text = ""
            Return dateLabel
        End Function

        ''' <summary>
        ''' This is the only header label with preset text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildWartoscTxtLabel() As Label
            Dim valueCaptionLabel As New Label()
            lWartoscTxt = valueCaptionLabel
            valueCaptionLabel.ApplyStyleSheetSkin(Me)
            valueCaptionLabel.ID = "lWartoscTxt"
            ' The title reads: literal, number, " z dnia ", date, this caption, value. Hiding this
            ' label while lWartosc stays visible leaves the value without its caption.
            valueCaptionLabel.Text = " o wartości brutto: "
            Return valueCaptionLabel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildWartoscLabel() As Label
            Dim valueLabel As New Label()
            lWartosc = valueLabel
            valueLabel.ApplyStyleSheetSkin(Me)
            valueLabel.ID = "lWartosc"
            valueLabel.Text = ""
            Return valueLabel
        End Function

        ''' <summary>
        ''' Single title cell whose children render in the order added: literal, lNumer, literal,
        ''' lData, lWartoscTxt, lWartosc. Moving an AddParsedSubObject call moves that piece within
        ''' the sentence.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTitleCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' AddParsedSubObject appends to the cell's child controls the way parsed markup would,
            ' keeping call order as render order.
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Zawartość zamówienia nr "))
            Dim numberLabel As Label = BuildNumerLabel()
            parser.AddParsedSubObject(numberLabel)
            parser.AddParsedSubObject(New LiteralControl(" z dnia "))
            Dim dateLabel As Label = BuildDataLabel()
            parser.AddParsedSubObject(dateLabel)
            Dim valueCaptionLabel As Label = BuildWartoscTxtLabel()
            parser.AddParsedSubObject(valueCaptionLabel)
            Dim valueLabel As Label = BuildWartoscLabel()
            parser.AddParsedSubObject(valueLabel)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildTitleCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildTitleCell()
            cells.Add(cell)
        End Sub

        ''' <summary>
        ''' Middle header row; it has one cell, so the whole title sits in a single cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTitleRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildTitleCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHeaderBottomCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildHeaderBottomCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildHeaderBottomCell()
            cells.Add(cell)
        End Sub

        ''' <summary>
        ''' Closing header row, 10 pixels high with one empty cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHeaderBottomRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            BuildHeaderBottomCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Header table layout top to bottom: 20-pixel spacer, title row, 10-pixel bottom row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildHeaderRows(ByVal rows As TableRowCollection)
            Dim spacerRow As TableRow = BuildHeaderSpacerRow()
            rows.Add(spacerRow)
            Dim titleRow As TableRow = BuildTitleRow()
            rows.Add(titleRow)
            Dim bottomRow As TableRow = BuildHeaderBottomRow()
            rows.Add(bottomRow)
        End Sub

        ''' <summary>
        ''' 980 pixels wide, the same as the order table from BuildTable1, and both carry the
        ''' tabMain class so they line up.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTable3() As Table
            Dim headerTable As New Table()
            ' Table3 is the header table, stored in a page field so torravan.podgladzam can reach it.
            Table3 = headerTable
            headerTable.TemplateControl = Me
            headerTable.ApplyStyleSheetSkin(Me)
            headerTable.ID = "Table3"
            headerTable.CssClass = "tabMain"
            headerTable.Width = New Unit(980.0, UnitType.Pixel)
            BuildHeaderRows(headerTable.Rows)
            Return headerTable
        End Function

        ''' <summary>
        ''' Star image created once per grid row inside the hidden description column. Visible is
        ''' False, so it renders nothing until code turns it on for a row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildStarImage() As Image
            Dim starImage As New Image()
            starImage.TemplateControl = Me
            starImage.ApplyStyleSheetSkin(Me)
            starImage.ID = "imgStrzalka"
            starImage.ImageUrl = "~/Obrazki/gwiazdka.gif"
            starImage.Visible = False
            Return starImage
        End Function

        ''' <summary>
        ''' Caption of the per-row description box. It is not stored in a page field because the
        ''' template makes a fresh label for each grid row, so it is reachable only through the row
        ''' that holds it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionCaptionLabel() As Label
            Dim captionLabel As New Label()
            captionLabel.ApplyStyleSheetSkin(Me)
            captionLabel.ID = "lOpisTxt"
            captionLabel.Text = "Opis pozycji "
            Return captionLabel
        End Function

        ''' <summary>
        ''' lOpis follows the same per-row rule: it starts empty and holds the description text for
        ''' its own row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionLabel() As Label
            Dim descriptionLabel As New Label()
            descriptionLabel.ApplyStyleSheetSkin(Me)
            descriptionLabel.ID = "lOpis"
            descriptionLabel.Text = ""
            Return descriptionLabel
        End Function

        ''' <summary>
        ''' Left-aligned first cell of the description header row, with the caption and lOpis side
        ''' by side.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionCaptionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.HorizontalAlign = HorizontalAlign.Left
            Dim captionLabel As Label = BuildDescriptionCaptionLabel()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(captionLabel)
            Dim descriptionLabel As Label = BuildDescriptionLabel()
            parser.AddParsedSubObject(descriptionLabel)
            Return cell
        End Function

        ''' <summary>
        ''' Close button of the description box. As an ImageButton inside a grid row, its command
        ''' bubbles up to gvZamowienie as a RowCommand with CommandName "Zamknij". That name is what
        ''' separates it from the "Opis" button in the third column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildCloseButton() As ImageButton
            Dim closeButton As New ImageButton()
            closeButton.ApplyStyleSheetSkin(Me)
            closeButton.ID = "ibZamknij"
            closeButton.ImageUrl = "~/Obrazki/zamknij.gif"
            closeButton.CommandName = "Zamknij"
            closeButton.ToolTip = "Zamknij"
            Return closeButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildCloseCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim closeButton As ImageButton = BuildCloseButton()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(closeButton)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDescriptionHeaderCells(ByVal cells As TableCellCollection)
            Dim captionCell As TableCell = BuildDescriptionCaptionCell()
            cells.Add(captionCell)
            Dim closeCell As TableCell = BuildCloseCell()
            cells.Add(closeCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionHeaderRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildDescriptionHeaderCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Multi-line description box, 530 pixels wide inside the 550-pixel description table,
        ''' which leaves 20 pixels of table width around it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionTextBox() As TextBox
            Dim descriptionBox As New TextBox()
            descriptionBox.ApplyStyleSheetSkin(Me)
            descriptionBox.ID = "tbOpis"
            descriptionBox.TextMode = TextBoxMode.MultiLine
            descriptionBox.Width = New Unit(530.0, UnitType.Pixel)
            descriptionBox.Height = New Unit(80.0, UnitType.Pixel)
            Return descriptionBox
        End Function

        ''' <summary>
        ''' ColumnSpan 2 because the header and footer rows of this table each have two cells; the
        ''' text box row then covers the full width.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionTextCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Dim descriptionBox As TextBox = BuildDescriptionTextBox()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(descriptionBox)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDescriptionTextCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildDescriptionTextCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionTextRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildDescriptionTextCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionFooterLeftCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionFooterRightCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.HorizontalAlign = HorizontalAlign.Right
            Return cell
        End Function

        ''' <summary>
        ''' Footer row of two empty cells, the second right-aligned, matching the two-cell shape of
        ''' the header row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDescriptionFooterCells(ByVal cells As TableCellCollection)
            Dim leftCell As TableCell = BuildDescriptionFooterLeftCell()
            cells.Add(leftCell)
            Dim rightCell As TableCell = BuildDescriptionFooterRightCell()
            cells.Add(rightCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionFooterRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildDescriptionFooterCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDescriptionRows(ByVal rows As TableRowCollection)
            ' The description table's rows, top to bottom: caption plus close button, the text
            ' box, then the empty footer.
            Dim headerRow As TableRow = BuildDescriptionHeaderRow()
            rows.Add(headerRow)
            Dim textRow As TableRow = BuildDescriptionTextRow()
            rows.Add(textRow)
            Dim footerRow As TableRow = BuildDescriptionFooterRow()
            rows.Add(footerRow)
        End Sub

        ''' <summary>
        ''' Black 1-pixel border, 550 by 100 pixels. Its ID, Table1, repeats the outer order table's
        ''' ID. The two do not collide because each copy lives inside a grid row, a naming container
        ''' separate from the content area holding the order table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionTable() As Table
            Dim descriptionTable As New Table()
            descriptionTable.ApplyStyleSheetSkin(Me)
            descriptionTable.ID = "Table1"
            descriptionTable.BorderColor = System.Drawing.Color.Black
            descriptionTable.BorderWidth = New Unit(1.0, UnitType.Pixel)
            descriptionTable.Width = New Unit(550.0, UnitType.Pixel)
            descriptionTable.Height = New Unit(100.0, UnitType.Pixel)
            BuildDescriptionRows(descriptionTable.Rows)
            Return descriptionTable
        End Function

        ''' <summary>
        ''' pOpis starts hidden, so the whole description table renders nothing. Showing a
        ''' description for a row means setting Visible to True on the panel in that row. The
        ''' whitespace literals around the table only reproduce markup spacing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionPanel() As Panel
            Dim descriptionPanel As New Panel()
            descriptionPanel.TemplateControl = Me
            descriptionPanel.ApplyStyleSheetSkin(Me)
            descriptionPanel.ID = "pOpis"
            descriptionPanel.Visible = False
            Dim parser As IParserAccessor = descriptionPanel
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                    "))
            Dim descriptionTable As Table = BuildDescriptionTable()
            parser.AddParsedSubObject(descriptionTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return descriptionPanel
        End Function

        ''' <summary>
        ''' Item template of the first grid column. For each data row it adds the star image, an
        ''' opening div with position:relative, the pOpis panel and the closing div. The div is
        ''' split across two literals, so the panel always lands between them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDescriptionTemplate(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim starImage As Image = BuildStarImage()
            parser.AddParsedSubObject(starImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""position:relative;"">" & vbCrLf & "                "))
            Dim descriptionPanel As Panel = BuildDescriptionPanel()
            parser.AddParsedSubObject(descriptionPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                " & vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Passing Nothing as the extract method makes the template one-way: no values are read
        ''' back from its controls. The column itself is hidden while Visible stays False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildDescriptionTemplate), Nothing)
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Visible article-name column bound to NAZWA.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildNameField() As BoundField
            Dim field As New BoundField()
            field.DataField = "NAZWA"
            field.HeaderText = "Nazwa artykułu"
            field.SortExpression = "NAZWA"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionButton() As ImageButton
            Dim descriptionButton As New ImageButton()
            descriptionButton.TemplateControl = Me
            descriptionButton.ApplyStyleSheetSkin(Me)
            descriptionButton.ID = "bOpis"
            ' Clicking raises RowCommand on gvZamowienie with CommandName "Opis". CommandArgument
            ' is not set, so the row has to be found from the button's container.
            descriptionButton.CommandName = "Opis"
            descriptionButton.ImageUrl = "~/Obrazki/opis_pozycji.gif"
            descriptionButton.ToolTip = "Pokaż opis pozycji"
            Return descriptionButton
        End Function

        ''' <summary>
        ''' Template of the third column: one bOpis button per row between whitespace literals.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDescriptionButtonTemplate(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
            Dim descriptionButton As ImageButton = BuildDescriptionButton()
            parser.AddParsedSubObject(descriptionButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDescriptionButtonField() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildDescriptionButtonTemplate), Nothing)
            Return field
        End Function

        ''' <summary>
        ''' POLE_1 and POLE_2 are shown under the headers Pole1 and Pole2.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildField1() As BoundField
            Dim field As New BoundField()
            field.DataField = "POLE_1"
            field.HeaderText = "Pole1"
            field.SortExpression = "POLE_1"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildField2() As BoundField
            Dim field As New BoundField()
            field.DataField = "POLE_2"
            field.HeaderText = "Pole2"
            field.SortExpression = "POLE_2"
            Return field
        End Function

        ''' <summary>
        ''' Each Build...Style helper right-aligns the item cells of one column. Used for quantity,
        ''' realized, net price, VAT, gross price, discount and invoice number.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildQuantityStyle(ByVal itemStyle As TableItemStyle)
            itemStyle.HorizontalAlign = HorizontalAlign.Right
        End Sub

        ''' <summary>
        ''' Displays the ZAMOWIONO value, right-aligned.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildQuantityField() As BoundField
            Dim field As New BoundField()
            field.DataField = "ZAMOWIONO"
            field.HeaderText = "Ilość"
            field.SortExpression = "ILOSC"
            BuildQuantityStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildRealizedStyle(ByVal itemStyle As TableItemStyle)
            itemStyle.HorizontalAlign = HorizontalAlign.Right
        End Sub

        ''' <summary>
        ''' Displays ZREALIZOWANO, right-aligned.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildRealizedField() As BoundField
            Dim field As New BoundField()
            field.DataField = "ZREALIZOWANO"
            field.HeaderText = "Zreal."
            field.SortExpression = "ZREALIZOWANO"
            BuildRealizedStyle(field.ItemStyle)
            Return field
        End Function

        ''' <summary>
        ''' Unit column bound to JEDNOSTKA, left with the default alignment.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUnitField() As BoundField
            Dim field As New BoundField()
            field.DataField = "JEDNOSTKA"
            field.HeaderText = "Jm."
            field.SortExpression = "JM"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildNetPriceStyle(ByVal itemStyle As TableItemStyle)
            itemStyle.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildNetPriceField() As BoundField
            Dim field As New BoundField()
            field.DataField = "CENA_NETTO"
            field.HeaderText = "Cena netto"
            field.SortExpression = "CENA_NETTO"
            BuildNetPriceStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildVatStyle(ByVal itemStyle As TableItemStyle)
            itemStyle.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildVatField() As BoundField
            Dim field As New BoundField()
            field.DataField = "KOD_VAT"
            field.HeaderText = "VAT"
            field.SortExpression = "KOD_VAT"
            BuildVatStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildGrossPriceStyle(ByVal itemStyle As TableItemStyle)
            itemStyle.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildGrossPriceField() As BoundField
            Dim field As New BoundField()
            field.DataField = "CENA_BRUTTO"
            field.HeaderText = "Cena brutto"
            field.SortExpression = "CENA_BRUTTO"
            BuildGrossPriceStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildDiscountStyle(ByVal itemStyle As TableItemStyle)
            itemStyle.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildDiscountField() As BoundField
            Dim field As New BoundField()
            field.DataField = "RABAT"
            field.HeaderText = "Rabat %"
            field.SortExpression = "RABAT"
            BuildDiscountStyle(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildInvoiceNumberStyle(ByVal itemStyle As TableItemStyle)
            itemStyle.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildInvoiceNumberField() As BoundField
            Dim field As New BoundField()
            field.DataField = "NUMER"
            field.HeaderText = "Numer fakt."
            field.SortExpression = "NUMER"
            BuildInvoiceNumberStyle(field.ItemStyle)
            Return field
        End Function

        ''' <summary>
        ''' Hidden JEST_OPIS column. The same name is also a data key in BuildGvZamowienie, so each
        ''' row keeps the value in DataKeys across postbacks, which a hidden bound column does not
        ''' do by itself.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildHasDescriptionField() As BoundField
            Dim field As New BoundField()
            field.DataField = "JEST_OPIS"
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Column order fixes the cell indexes of each GridViewRow: 0 description template
        ''' (hidden), 1 NAZWA, 2 bOpis button, 3 POLE_1, 4 POLE_2, 5 ZAMOWIONO, 6 ZREALIZOWANO, 7
        ''' JEDNOSTKA, 8 CENA_NETTO, 9 KOD_VAT, 10 CENA_BRUTTO, 11 RABAT, 12 NUMER, 13 JEST_OPIS
        ''' (hidden). Anything that reads cells by position depends on this order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildOrderColumns(ByVal columns As DataControlFieldCollection)
            Dim descriptionField As TemplateField = BuildDescriptionField()
            columns.Add(descriptionField)
            Dim nameField As BoundField = BuildNameField()
            columns.Add(nameField)
            Dim descriptionButtonField As TemplateField = BuildDescriptionButtonField()
            columns.Add(descriptionButtonField)
            Dim field1 As BoundField = BuildField1()
            columns.Add(field1)
            Dim field2 As BoundField = BuildField2()
            columns.Add(field2)
            Dim quantityField As BoundField = BuildQuantityField()
            columns.Add(quantityField)
            Dim realizedField As BoundField = BuildRealizedField()
            columns.Add(realizedField)
            Dim unitField As BoundField = BuildUnitField()
            columns.Add(unitField)
            Dim netPriceField As BoundField = BuildNetPriceField()
            columns.Add(netPriceField)
            Dim vatField As BoundField = BuildVatField()
            columns.Add(vatField)
            Dim grossPriceField As BoundField = BuildGrossPriceField()
            columns.Add(grossPriceField)
            Dim discountField As BoundField = BuildDiscountField()
            columns.Add(discountField)
            Dim invoiceNumberField As BoundField = BuildInvoiceNumberField()
            columns.Add(invoiceNumberField)
            Dim hasDescriptionField As BoundField = BuildHasDescriptionField()
            columns.Add(hasDescriptionField)
        End Sub

        ''' <summary>
        ''' No paging or sorting. AutoGenerateColumns is False, so only the 14 declared columns
        ''' appear. Every DataField and key name must exist in the bound data, or data binding
        ''' throws.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildGvZamowienie() As GridView
            Dim grid As New GridView()
            gvZamowienie = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "gvZamowienie"
            grid.GridLines = GridLines.None
            grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
            grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
            grid.CssClass = "Grid0"
            grid.AllowPaging = False
            grid.AllowSorting = False
            grid.AutoGenerateColumns = False
            ' Upper bound 1 gives two keys, so DataKeys(rowIndex) carries ID_POZYCJI_ZAMOWIENIA at
            ' index 0 and JEST_OPIS at index 1. For example, DataKeys(2).Values("JEST_OPIS") is
            ' the flag of the third row.
            Dim keyNames(1) As String
            keyNames(0) = "ID_POZYCJI_ZAMOWIENIA"
            keyNames(1) = "JEST_OPIS"
            grid.DataKeyNames = keyNames
            BuildOrderColumns(grid.Columns)
            Return grid
        End Function

        ''' <summary>
        ''' ColumnSpan 2 because the notes row holds two cells (notes and copy link). The grid,
        ''' spacer and info cells span both of them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildGridCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Dim grid As GridView = BuildGvZamowienie()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(grid)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildGridCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildGridCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildGridRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            BuildGridCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Cell of the 10-pixel gap between the grid and the notes row, also spanning both columns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildSpacerCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildSpacerCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            BuildSpacerCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' lUwagi follows the same pattern: the field is assigned first and the text starts empty.
        ''' The label renders after the underlined heading and line break written by BuildNotesCell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildUwagiLabel() As Label
            Dim notesLabel As New Label()
            lUwagi = notesLabel
            notesLabel.ApplyStyleSheetSkin(Me)
            notesLabel.ID = "lUwagi"
            notesLabel.Text = ""
            Return notesLabel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildNotesCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <u>Informacje dodatkowe do zamówienia:</u> <br />" & vbCrLf & "        "))
            Dim notesLabel As Label = BuildUwagiLabel()
            parser.AddParsedSubObject(notesLabel)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildCopyImage() As Image
            Dim copyImage As New Image()
            copyImage.ApplyStyleSheetSkin(Me)
            copyImage.ImageUrl = "~/Obrazki/dodajk.gif"
            Return copyImage
        End Function

        ''' <summary>
        ''' Link button whose content is the icon plus a literal text. It has no CommandName, so its
        ''' click reaches code through its Click event, and it stays reachable through the lbKopiuj
        ''' field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildKopiujButton() As LinkButton
            Dim copyButton As New LinkButton()
            lbKopiuj = copyButton
            copyButton.ApplyStyleSheetSkin(Me)
            copyButton.ID = "lbKopiuj"
            Dim copyImage As Image = BuildCopyImage()
            Dim parser As IParserAccessor = copyButton
            parser.AddParsedSubObject(copyImage)
            parser.AddParsedSubObject(New LiteralControl(" Skopiuj wszystkie pozycje zamówienia do koszyka"))
            Return copyButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildCopyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim copyButton As LinkButton = BuildKopiujButton()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(copyButton)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildNotesCells(ByVal cells As TableCellCollection)
            Dim notesCell As TableCell = BuildNotesCell()
            cells.Add(notesCell)
            Dim copyCell As TableCell = BuildCopyCell()
            cells.Add(copyCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildNotesRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(20.0, UnitType.Pixel)
            BuildNotesCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' lInfo starts empty and fills a full-width row below the notes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildInfoLabel() As Label
            Dim infoLabel As New Label()
            lInfo = infoLabel
            infoLabel.ApplyStyleSheetSkin(Me)
            infoLabel.ID = "lInfo"
            infoLabel.Text = ""
            Return infoLabel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildInfoCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Dim infoLabel As Label = BuildInfoLabel()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(infoLabel)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildInfoCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildInfoCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildInfoRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(20.0, UnitType.Pixel)
            BuildInfoCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Final 10-pixel row with a single cell and no span.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBottomCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildBottomCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildBottomCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBottomRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            BuildBottomCells(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Order table layout top to bottom: grid row, 10-pixel spacer, 20-pixel notes and copy
        ''' row, 20-pixel info row, 10-pixel bottom row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildOrderRows(ByVal rows As TableRowCollection)
            Dim gridRow As TableRow = BuildGridRow()
            rows.Add(gridRow)
            Dim spacerRow As TableRow = BuildSpacerRow()
            rows.Add(spacerRow)
            Dim notesRow As TableRow = BuildNotesRow()
            rows.Add(notesRow)
            Dim infoRow As TableRow = BuildInfoRow()
            rows.Add(infoRow)
            Dim bottomRow As TableRow = BuildBottomRow()
            rows.Add(bottomRow)
        End Sub

        ''' <summary>
        ''' The order table is stored in the Table1 page field before it is configured. It is 980
        ''' pixels wide to match the header table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTable1() As Table
            Dim orderTable As New Table()
            Table1 = orderTable
            orderTable.TemplateControl = Me
            orderTable.ApplyStyleSheetSkin(Me)
            orderTable.ID = "Table1"
            orderTable.CssClass = "tabMain"
            orderTable.Width = New Unit(980.0, UnitType.Pixel)
            BuildOrderRows(orderTable.Rows)
            Return orderTable
        End Function

        ''' <summary>
        ''' Content for ContentDane: the header table, then the order table, separated by line-break
        ''' literals. It runs only when the master page instantiates its placeholder, so the page
        ''' fields assigned by the Build functions stay Nothing until then.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildContent2(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim headerTable As Table = BuildTable3()
            parser.AddParsedSubObject(headerTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            Dim orderTable As Table = BuildTable1()
            parser.AddParsedSubObject(orderTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' MasterPageFile is set here, inside FrameworkInitialize, before the page's
        ''' pre-initialization where a master page can still be chosen. The ContentDane key names
        ''' the placeholder in the master whose content BuildContent2 supplies. Only a line-break
        ''' literal is added to the page itself.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildControlTree(ByVal ctrl As podgladzam_aspx)
            ctrl.MasterPageFile = "~/Main.Master"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContent2)))
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Order of steps: base initialization, build the tree, attach the dependencies computed in
        ''' the constructor, then enable request validation. Validation then checks Form,
        ''' QueryString and Cookies when they are first read, and input that looks like markup
        ''' throws HttpRequestValidationException.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed constant, so every instance reports the same type hash. The page framework folds
        ''' this hash into view state validation.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1872119421
        End Function

        ''' <summary>
        ''' Hands the request unchanged to Page.ProcessRequest, which runs the full page lifecycle,
        ''' including FrameworkInitialize above.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
