' Builds, in code, the server control tree for the shopping-cart page: a table of action rows plus
' the columns and per-row templates of a data grid. Each builder creates one control, applies the
' page's style sheet skin, sets its properties and returns it, and its parent adds it through
' IParserAccessor.AddParsedSubObject, so children render in the order they are added. Template
' fields hand a builder delegate to a template builder, which runs that builder once for every
' data row. Per-row labels get their text from DataBinding handlers that call Eval on the row
' being bound, so they only fill in during a grid DataBind.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class KoszykPage
    Inherits torravan.koszyk

    ''' <summary>
    ''' Creates a table row and lets __BuildControl__control92 fill its cell collection. Passing
    ''' row.Cells directly means the cells are owned by this row from the moment they are added.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control91() As TableRow
        Dim row As New TableRow()
        ' ApplyStyleSheetSkin runs before any explicit property is set, so the theme supplies
        ' defaults and any value set afterwards in a builder overrides the skin.
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control92(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Builds the link that continues shopping and stores it in the page field lbKupuj, so page
    ''' code can reach the same instance that ends up in the tree.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControllbKupuj() As LinkButton
        Dim button As New LinkButton()
        lbKupuj = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "lbKupuj"
        button.CssClass = "subMenu"
        ' With PostBackUrl set, clicking posts the form to the shop page as a cross-page postback
        ' instead of back to this page, so this page's handlers do not see that click.
        button.PostBackUrl = "~/sklep.aspx"
        Dim parser As IParserAccessor = button
        ' LinkButton takes a LiteralControl added as its only parsed child as its Text, so this
        ' string becomes the visible link caption.
        parser.AddParsedSubObject(New LiteralControl("Zamawiaj dalej"))
        Return button
    End Function

    ''' <summary>
    ''' Builds the button that empties the cart and stores it in lbOproznij. It has no PostBackUrl,
    ''' so a click posts back to this page, where its Click event can be handled.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControllbOproznij() As LinkButton
        Dim button As New LinkButton()
        lbOproznij = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "lbOproznij"
        button.CssClass = "subMenu"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(New LiteralControl("Opróżnij koszyk"))
        Return button
    End Function

    ''' <summary>
    ''' Right-aligned cell holding both link buttons. The non-breaking-space literal between them
    ''' keeps them apart, and the add order fixes the rendered order: continue first, then empty.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control96() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim buyButton As LinkButton = __BuildControllbKupuj()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(buyButton)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                 "))
        Dim emptyButton As LinkButton = __BuildControllbOproznij()
        parser.AddParsedSubObject(emptyButton)
        Return cell
    End Function

    ''' <summary>
    ''' Wraps the button cell as the only cell of its row. The cell does not set ColumnSpan, unlike
    ''' the spacer row below.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control95(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control96()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control94() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control95(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Spacer cell spanning 2 columns, so this row lines up with the two-column rows around it.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control99() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control98(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control99()
        cells.Add(cell)
    End Sub

    ''' <summary>
    ''' Fixed-height spacer row: 10 pixels tall with one empty two-column cell, used only for
    ''' vertical gap.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control97() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control98(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Grid column for the cart-line key. Visible is False, so the column is declared for the grid
    ''' but its cells are not rendered to the browser.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control102() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_POZYCJI_KOSZYKA"
        field.HeaderText = "ID_POZYCJI_KOSZYKA"
        field.SortExpression = "ID_POZYCJI_KOSZYKA"
        field.Visible = False
        Return field
    End Function

    ''' <summary>
    ''' Image inside the hidden description template. It starts with Visible False, so it renders
    ''' only after server code finds it in a row and switches it on.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control105() As Image
        Dim img As New Image()
        ' TemplateControl is set to the page so the "~/" image path resolves against this page's
        ' location even though the image is created inside a row template.
        img.TemplateControl = Me
        img.ApplyStyleSheetSkin(Me)
        img.ID = "imgStrzalka"
        img.ImageUrl = "~/Obrazki/gwiazdka.gif"
        img.Visible = False
        Return img
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control112() As Label
        Dim lbl As New Label()
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lOpisTxt"
        lbl.Text = "Opis pozycji "
        Return lbl
    End Function

    ''' <summary>
    ''' Label for the line description. Its Text starts empty, and no binding handler is attached,
    ''' so any description shown here must be assigned by code after the template is created.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control113() As Label
        Dim lbl As New Label()
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lOpis"
        lbl.Text = ""
        Return lbl
    End Function

    ''' <summary>
    ''' Left-aligned header cell of the description box: the fixed caption label followed by the
    ''' empty description label, in that order.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control111() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim captionLabel As Label = __BuildControl__control112()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(captionLabel)
        Dim descriptionLabel As Label = __BuildControl__control113()
        parser.AddParsedSubObject(descriptionLabel)
        Return cell
    End Function

    ''' <summary>
    ''' Close button of the description box. Its CommandName "Zamknij" travels with the bubbled
    ''' Command event, so a containing grid receives it as a row command that handlers can tell
    ''' apart by name.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control115() As ImageButton
        Dim button As New ImageButton()
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ibZamknij"
        button.ImageUrl = "~/Obrazki/zamknij.gif"
        button.CommandName = "Zamknij"
        button.ToolTip = "Zamknij"
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control114() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim closeButton As ImageButton = __BuildControl__control115()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(closeButton)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control110(cells As TableCellCollection)
        Dim leftCell As TableCell = __BuildControl__control111()
        cells.Add(leftCell)
        Dim rightCell As TableCell = __BuildControl__control114()
        cells.Add(rightCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control109() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control110(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Multi-line text area, 628 pixels wide, for editing the line description. It fits inside the
    ''' 649-pixel table that contains it.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control119() As TextBox
        Dim box As New TextBox()
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbOpis"
        box.TextMode = TextBoxMode.MultiLine
        box.Width = New Unit(628.0R, UnitType.Pixel)
        box.Height = New Unit(80.0R, UnitType.Pixel)
        Return box
    End Function

    ''' <summary>
    ''' Cell spanning both columns so the text area takes the full width under the two-cell header
    ''' row.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control118() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim descriptionBox As TextBox = __BuildControl__control119()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(descriptionBox)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control117(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control118()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control116() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control117(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Empty first cell that pushes the save button into the second, right-aligned column.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control122() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    ''' <summary>
    ''' Save button whose CommandName "Zapisz" bubbles the same way as the close button. Handlers
    ''' must tell the two apart by this name.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control124() As ImageButton
        Dim button As New ImageButton()
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ibZapisz"
        button.ImageUrl = "~/Obrazki/ok.gif"
        button.CommandName = "Zapisz"
        button.ToolTip = "Zapisz opis pozycji"
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control123() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim saveButton As ImageButton = __BuildControl__control124()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(saveButton)
        Return cell
    End Function

    ''' <summary>
    ''' Adds the empty cell first and the button cell second. Swapping them would move the save
    ''' button to the left column.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control121(cells As TableCellCollection)
        Dim emptyCell As TableCell = __BuildControl__control122()
        cells.Add(emptyCell)
        Dim buttonCell As TableCell = __BuildControl__control123()
        cells.Add(buttonCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control120() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control121(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Row order of the description box: header with caption and close, then the text area, then
    ''' the save button.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control108(rows As TableRowCollection)
        Dim headerRow As TableRow = __BuildControl__control109()
        rows.Add(headerRow)
        Dim textRow As TableRow = __BuildControl__control116()
        rows.Add(textRow)
        Dim buttonRow As TableRow = __BuildControl__control120()
        rows.Add(buttonRow)
    End Sub

    ''' <summary>
    ''' Bordered table that frames the description box. Its width of 649 pixels is what the
    ''' 628-pixel text area is sized to fit.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control107() As Table
        Dim tbl As New Table()
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table1"
        tbl.BorderColor = System.Drawing.Color.Black
        tbl.BorderWidth = New Unit(1.0R, UnitType.Pixel)
        tbl.Width = New Unit(649.0R, UnitType.Pixel)
        tbl.Height = New Unit(100.0R, UnitType.Pixel)
        tbl.CssClass = "tlo"
        __BuildControl__control108(tbl.Rows)
        Return tbl
    End Function

    ''' <summary>
    ''' Panel holding the description box. With Visible False nothing inside it is rendered until
    ''' server code shows it. Because it lives in a row template, each grid row gets its own pOpis,
    ''' so it has to be found per row with FindControl.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control106() As Panel
        Dim pnl As New Panel()
        pnl.TemplateControl = Me
        pnl.ApplyStyleSheetSkin(Me)
        pnl.ID = "pOpis"
        pnl.Visible = False
        Dim parser As IParserAccessor = pnl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim tbl As Table = __BuildControl__control107()
        parser.AddParsedSubObject(tbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return pnl
    End Function

    ''' <summary>
    ''' Body of the description template, run once per row into that row's container. The
    ''' relative-positioned div is opened in one literal and closed in a later one with the panel
    ''' between them, so changing either literal alone leaves the markup unbalanced.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control104(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim img As Image = __BuildControl__control105()
        parser.AddParsedSubObject(img)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""position:relative;"">" & vbCrLf & "                "))
        Dim pnl As Panel = __BuildControl__control106()
        parser.AddParsedSubObject(pnl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              " & vbCrLf & "            </div>" & vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Hidden template column carrying the image and description panel. The Nothing second argument
    ''' gives the bindable template builder no extract-values method, so nothing in it is read back
    ''' by two-way binding.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control103() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control104), Nothing)
        field.Visible = False
        Return field
    End Function

    ''' <summary>
    ''' Short item-name column. The long-name column below uses the same header text, and both are
    ''' declared visible here.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control125() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA"
        field.HeaderText = "Nazwa artykułu"
        field.SortExpression = "NAZWA"
        Return field
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control126() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA_DLUGA"
        field.HeaderText = "Nazwa artykułu"
        field.SortExpression = "NAZWA_DLUGA"
        Return field
    End Function

    ''' <summary>
    ''' Generic text columns bound to POLE_1 and POLE_2, shown with their own header texts and
    ''' sortable by the same field names.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control127() As BoundField
        Dim field As New BoundField()
        field.DataField = "POLE_1"
        field.HeaderText = "Pole1"
        field.SortExpression = "POLE_1"
        Return field
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control128() As BoundField
        Dim field As New BoundField()
        field.DataField = "POLE_2"
        field.HeaderText = "Pole2"
        field.SortExpression = "POLE_2"
        Return field
    End Function

    ''' <summary>
    ''' Label showing the INFO_RP value. It gets its text only when the row is data-bound, through
    ''' the DataBinding handler attached here.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control131() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lInforp"
        lbl.CssClass = "cursorHelp"
        AddHandler lbl.DataBinding, AddressOf __DataBinding__control131
        Return lbl
    End Function

    ''' <summary>
    ''' Runs while a grid row is data-bound. Eval reads INFO_RP from that row's current data item
    ''' and fails outside a data-binding pass. Convert.ToString with CurrentCulture formats numbers
    ''' and dates for the request's culture, and a Nothing value yields an empty string.
    ''' </summary>
    Public Sub __DataBinding__control131(sender As Object, e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(CObj(target.BindingContainer), IDataItemContainer)
        target.Text = Convert.ToString(Eval("INFO_RP"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control130(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim lbl As Label = __BuildControl__control131()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control129() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control130), Nothing)
        Return field
    End Function

    ''' <summary>
    ''' Right-aligns the net-price cells, so numbers line up on their last digit.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control133(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control132() As BoundField
        Dim field As New BoundField()
        field.DataField = "CENA_NETTO"
        field.HeaderText = "Cena netto"
        field.SortExpression = "CENA_NETTO"
        __BuildControl__control133(field.ItemStyle)
        Return field
    End Function

    ''' <summary>
    ''' Hidden column bound to PODZIELNA. Like the other hidden bound fields, its value is declared
    ''' for the grid but does not render.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control134() As BoundField
        Dim field As New BoundField()
        field.DataField = "PODZIELNA"
        field.HeaderText = "PODZIELNA"
        field.SortExpression = "PODZIELNA"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control136(style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control135() As BoundField
        Dim field As New BoundField()
        field.DataField = "CENA_BRUTTO"
        field.HeaderText = "Cena brutto"
        field.SortExpression = "CENA_BRUTTO"
        __BuildControl__control136(field.ItemStyle)
        Return field
    End Function

    ''' <summary>
    ''' Header label for the discount column. Its text is fixed and it has no binding, so it is the
    ''' same on every request.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control139() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "l1Txt"
        lbl.Text = "R%"
        lbl.CssClass = "cursorHelp"
        Return lbl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control138(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim lbl As Label = __BuildControl__control139()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Label for the per-row discount value, filled by the DataBinding handler attached here.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control141() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "l1"
        AddHandler lbl.DataBinding, AddressOf __DataBinding__control141
        Return lbl
    End Function

    ''' <summary>
    ''' Reads RABAT_PROC from the row being bound, converts it with CStr and passes it to
    ''' CzyPokazacRabat. The returned value is converted with the current culture, so the label
    ''' shows whatever that function decides for the row. RABAT_PROC must be convertible to String
    ''' for CStr to succeed.
    ''' </summary>
    Public Sub __DataBinding__control141(sender As Object, e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(CObj(target.BindingContainer), IDataItemContainer)
        target.Text = Convert.ToString(CzyPokazacRabat(CStr(Eval("RABAT_PROC"))), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control140(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(" "))
        Dim lbl As Label = __BuildControl__control141()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(" "))
    End Sub

    ''' <summary>
    ''' The header uses a plain CompiledTemplateBuilder because headers have no data item. Only the
    ''' item template is bindable and runs its handler per row.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control137() As TemplateField
        Dim field As New TemplateField()
        field.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control138))
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control140), Nothing)
        Return field
    End Function

    ''' <summary>
    ''' Hidden quantity column. The empty DataFormatString means the value is not formatted. The
    ''' visible quantity column is the template below with an editable box.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control142() As BoundField
        Dim field As New BoundField()
        field.DataField = "ILOSC"
        field.HeaderText = "Ilość"
        field.SortExpression = "ILOSC"
        field.Visible = False
        field.DataFormatString = ""
        Return field
    End Function

    ''' <summary>
    ''' Quantity input in every row. Nothing here binds its Text, so any current quantity has to be
    ''' written into it by code after the rows are bound.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control145() As TextBox
        Dim box As New TextBox()
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbIlosc"
        box.CssClass = "textBoxLiczba"
        box.Width = New Unit(30.0R, UnitType.Pixel)
        Return box
    End Function

    ''' <summary>
    ''' Client-side key filter for the quantity box. ValidChars mode with Numbers or Custom lets
    ''' through digits plus the characters in ValidChars. For example, typing 2,5 keeps all three
    ''' characters, while in 2.5 the dot is dropped. It only filters in the browser, so the posted
    ''' value still needs checking on the server.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control146() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim extender As New AjaxControlToolkit.FilteredTextBoxExtender()
        extender.TemplateControl = Me
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "ftbE"
        ' TargetControlID must equal the quantity box ID "tbIlosc". Both sit in the same row
        ' container, so renaming the box without this value breaks the link.
        extender.TargetControlID = "tbIlosc"
        extender.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        extender.FilterType = AjaxControlToolkit.FilterTypes.Custom Or AjaxControlToolkit.FilterTypes.Numbers
        extender.ValidChars = ","
        Return extender
    End Function

    ''' <summary>
    ''' Template body for the quantity column: the box first, then its extender, separated by
    ''' whitespace literals. Each row gets its own pair.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Sub __BuildControl__control144(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim quantityBox As TextBox = __BuildControl__control145()
        parser.AddParsedSubObject(quantityBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim extender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControl__control146()
        parser.AddParsedSubObject(extender)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' The visible quantity column. HeaderText is set directly because this template field has no
    ''' header template.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control143() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control144), Nothing)
        field.HeaderText = "Ilość"
        Return field
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control147() As BoundField
        Dim field As New BoundField()
        field.DataField = "JM"
        field.HeaderText = "Jm."
        field.SortExpression = "JM"
        Return field
    End Function

    ''' <summary>
    ''' Image button whose CommandName "Opis" bubbles like the other row buttons, so a containing
    ''' grid can react to it as a row command.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControl__control150() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "bOpis"
        button.CommandName = "Opis"
        button.ImageUrl = "~/Obrazki/opis_pozycji.gif"
        button.ToolTip = "Dodaj opis pozycji"
        Return button
    End Function

End Class
End Namespace
