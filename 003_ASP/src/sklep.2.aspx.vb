' Builds part of a shop page's control tree in code: a left-hand column table, the filter notices
' inside a conditionally refreshed update panel, a floating loading indicator, and the labels of a
' cart summary line. Each builder creates one control, assigns it to the page's matching field
' when one exists, applies the page's stylesheet skin, sets properties and then attaches children
' by calling further builders. Control flows strictly downward: a table builder calls a
' row-collection filler, which calls row builders, which call cell builders, which call content
' builders, so the order of calls inside each filler fixes the rendered order. The loading panel
' is linked to its floating extender only through the string ID "Panel2", so both must change
' together.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep

    ''' <summary>
    ''' Creates the notice for the substitutes mode ("zamienników") and stores it in Label1 first,
    ''' so page code and the control tree share one instance. View state is off, so Text changed at
    ''' run time reverts to this constant on the next postback unless it is set again on every
    ''' request.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim textLabel As New Label()
        Label1 = textLabel
        ' The stylesheet skin is applied before the properties below, so the explicit ID, Text and
        ' other values set next override anything the theme's skin supplies.
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "Label1"
        textLabel.Text = "Oglądasz listę artykułów w trybie zamienników. Jeśli chcesz wrócić do pełnej listy artykułów wciśnij poniższy przycisk."
        textLabel.EnableViewState = False
        Return textLabel
    End Function

    ''' <summary>
    ''' AddParsedSubObject through IParserAccessor places the label in the cell's Controls
    ''' collection, the same way nested markup children are attached.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim textLabel As Label = __BuildControlLabel1()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(textLabel)
        Return cell
    End Function

    ''' <summary>
    ''' Fills the row with exactly one cell, so the notice text has the whole width of the table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control125(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control126()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control125(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Empty cell with a fixed 5-pixel height; the row holding it only adds vertical space between
    ''' the notice and the button.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Height = New Unit(5.0, UnitType.Pixel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control128(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control129()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control128(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Button labelled "Lista artykułów" under the substitutes notice; its look comes from the
    ''' "but1" CSS class rather than inline style properties.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbLista() As Button
        Dim listButton As New Button()
        bLista = listButton
        listButton.ApplyStyleSheetSkin(Me)
        listButton.ID = "bLista"
        listButton.Text = "Lista artykułów"
        listButton.CssClass = "but1"
        Return listButton
    End Function

    ''' <summary>
    ''' Left-aligns the button inside the full-width row instead of leaving the alignment to the
    ''' table's defaults.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim listButton As Button = __BuildControlbLista()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(listButton)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control131(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control132()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control131(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Rows render top to bottom in the order added: the rows from __BuildControl__control118 and
    ''' __BuildControl__control121, then the notice, the 5-pixel spacer and the button; moving a
    ''' call moves the row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control117(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control118()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control121()
        __ctrl.Add(row2)
        Dim row3 As TableRow = __BuildControl__control124()
        __ctrl.Add(row3)
        Dim row4 As TableRow = __BuildControl__control127()
        __ctrl.Add(row4)
        Dim row5 As TableRow = __BuildControl__control130()
        __ctrl.Add(row5)
    End Sub

    ''' <summary>
    ''' Full-width table for v2; it gets no ID and no page field, so unlike Table3 in v3 page code
    ''' cannot reach it directly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As Table
        Dim tbl As New Table()
        tbl.ApplyStyleSheetSkin(Me)
        tbl.Width = New Unit(100.0, UnitType.Percentage)
        __BuildControl__control117(tbl.Rows)
        Return tbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlv2() As View
        Dim filterView As New View()
        v2 = filterView
        filterView.ID = "v2"
        Dim parser As IParserAccessor = filterView
        ' The whitespace literals around the table only emit line breaks and indentation into the
        ' HTML and add nothing visible.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim tbl As Table = __BuildControl__control116()
        parser.AddParsedSubObject(tbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return filterView
    End Function

    ''' <summary>
    ''' 10-pixel spacer that opens Table3, twice the height of the spacers placed under the notices.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Height = New Unit(10.0, UnitType.Pixel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control135(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control136()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control135(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Heading cell "Tryb artykułów powiązanych" (related articles mode), styled by the "tytul" CSS
    ''' class; the literal keeps its leading space.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "tytul"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(" Tryb artykułów powiązanych"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control138(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control139()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control138(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Notice for the related-articles view, built like Label1; with view state off, a Text set in
    ''' code must be reapplied on every request or the constant here returns.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel4() As Label
        Dim textLabel As New Label()
        Label4 = textLabel
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "Label4"
        textLabel.Text = "Oglądasz listę powiązanych artykułów. Jeśli chcesz wrócić do pełnej listy artykułów wciśnij poniższy przycisk."
        textLabel.EnableViewState = False
        Return textLabel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim textLabel As Label = __BuildControlLabel4()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(textLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control141(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control142()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control141(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Height = New Unit(5.0, UnitType.Pixel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control144(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control145()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control143() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control144(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Second "Lista artykułów" button with the same text and class as bLista but its own ID and
    ''' field, so an event handler can tell the two apart by sender.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbLista2() As Button
        Dim listButton As New Button()
        bLista2 = listButton
        listButton.ApplyStyleSheetSkin(Me)
        listButton.ID = "bLista2"
        listButton.Text = "Lista artykułów"
        listButton.CssClass = "but1"
        Return listButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim listButton As Button = __BuildControlbLista2()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(listButton)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control147(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control148()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control146() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control147(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Table3 rows in render order: 10-pixel spacer, heading, notice, 5-pixel spacer, button; the
    ''' heading row is what v2's table does not have.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control133(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control134()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control137()
        __ctrl.Add(row2)
        Dim row3 As TableRow = __BuildControl__control140()
        __ctrl.Add(row3)
        Dim row4 As TableRow = __BuildControl__control143()
        __ctrl.Add(row4)
        Dim row5 As TableRow = __BuildControl__control146()
        __ctrl.Add(row5)
    End Sub

    ''' <summary>
    ''' Unlike v2's table, this one has the ID "Table3" and is stored in a page field, so page code
    ''' can reach it through that field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTable3() As Table
        Dim tbl As New Table()
        Table3 = tbl
        tbl.ApplyStyleSheetSkin(Me)
        tbl.Width = New Unit(100.0, UnitType.Percentage)
        tbl.ID = "Table3"
        __BuildControl__control133(tbl.Rows)
        Return tbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlv3() As View
        Dim filterView As New View()
        v3 = filterView
        filterView.ID = "v3"
        Dim parser As IParserAccessor = filterView
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim tbl As Table = __BuildControlTable3()
        parser.AddParsedSubObject(tbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return filterView
    End Function

    ''' <summary>
    ''' Views are attached in the order v1, v2, v3, so ActiveViewIndex values 0, 1 and 2 select
    ''' them; the whitespace literals are not counted among the Views. MultiView only takes View
    ''' children and literals. No active view is set here, so with the default index of -1 none of
    ''' the three renders until page code picks one.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlmvFiltry() As MultiView
        Dim filterViews As New MultiView()
        mvFiltry = filterViews
        ' TemplateControl ties the multi-view to this page as the template that owns it.
        filterViews.TemplateControl = Me
        filterViews.ID = "mvFiltry"
        Dim parser As IParserAccessor = filterViews
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim view1 As View = __BuildControlv1()
        parser.AddParsedSubObject(view1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim view2 As View = __BuildControlv2()
        parser.AddParsedSubObject(view2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim view3 As View = __BuildControlv3()
        parser.AddParsedSubObject(view3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return filterViews
    End Function

    ''' <summary>
    ''' Template body for UpdatePanel5: __ctrl is the panel's content container, and mvFiltry is
    ''' added to it between whitespace literals each time the template is instantiated.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim filterViews As MultiView = __BuildControlmvFiltry()
        parser.AddParsedSubObject(filterViews)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & " "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel5() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanel5 = panel
        ' The panel's content comes from a CompiledTemplateBuilder delegating to
        ' __BuildControl__control40, so the multi-view and its views are created when the panel
        ' instantiates its template rather than here.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control40))
        panel.ID = "UpdatePanel5"
        ' In Conditional mode an async postback re-renders this panel only when a control inside
        ' it, one of its triggers, or an explicit Update() call causes it; changing the active
        ' view from elsewhere on the page needs Update() to reach the browser.
        panel.UpdateMode = UpdatePanelUpdateMode.Conditional
        Return panel
    End Function

    ''' <summary>
    ''' Cell that hosts the update panel; it is the only content of the third row of the left-column
    ''' table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim panel As UpdatePanel = __BuildControlUpdatePanel5()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control39()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control38(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Left-column rows: those from __BuildControl__control11 and __BuildControl__control14 first,
    ''' then the update-panel row last, so the filter notices render below them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control11()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control14()
        __ctrl.Add(row2)
        Dim row3 As TableRow = __BuildControl__control37()
        __ctrl.Add(row3)
    End Sub

    ''' <summary>
    ''' Table set to 100% so it fills the fixed 210-pixel cell that contains it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As Table
        Dim tbl As New Table()
        tbl.ApplyStyleSheetSkin(Me)
        tbl.Width = New Unit(100.0, UnitType.Percentage)
        __BuildControl__control10(tbl.Rows)
        Return tbl
    End Function

    ''' <summary>
    ''' Left-column cell fixed at 210 pixels and top-aligned, so its content stays at the top when a
    ''' neighbouring cell in the same row is taller.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Width = New Unit(210.0, UnitType.Pixel)
        cell.VerticalAlign = VerticalAlign.Top
        Dim tbl As Table = __BuildControl__control9()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(tbl)
        Return cell
    End Function

    ''' <summary>
    ''' Keeps the control with ID "Panel2" fixed at the horizontal centre and vertical middle of the
    ''' browser window while the page scrolls. TargetControlID is matched by string, so renaming
    ''' Panel2 breaks the link at run time, not at compile time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAlwaysVisibleControlExtender1() As AlwaysVisibleControlExtender
        Dim extender As New AlwaysVisibleControlExtender()
        AlwaysVisibleControlExtender1 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "AlwaysVisibleControlExtender1"
        extender.TargetControlID = "Panel2"
        extender.HorizontalSide = AjaxControlToolkit.HorizontalSide.Center
        extender.VerticalSide = AjaxControlToolkit.VerticalSide.Middle
        Return extender
    End Function

    ''' <summary>
    ''' Animated loading image with ID "Image1" but no page field, so code that needs it must look
    ''' it up in the progress template's container; the "~" path resolves from the application root.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control155() As Image
        Dim loadingImage As New Image()
        loadingImage.ApplyStyleSheetSkin(Me)
        loadingImage.ID = "Image1"
        loadingImage.ImageUrl = "~/Obrazki/loadinfo2.gif"
        Return loadingImage
    End Function

    ''' <summary>
    ''' Centred cell with a 1-pixel border showing "Ładowanie strony" (loading page), a line break
    ''' and then the image.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control154() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Middle
        cell.HorizontalAlign = HorizontalAlign.Center
        cell.BorderWidth = New Unit(1.0, UnitType.Pixel)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Ładowanie strony <br />" & vbCrLf & "                        "))
        Dim loadingImage As Image = __BuildControl__control155()
        parser.AddParsedSubObject(loadingImage)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control153(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control154()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control153(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control151(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = __BuildControl__control152()
        __ctrl.Add(row)
    End Sub

    ''' <summary>
    ''' Fixed 300 x 160 pixel box that shares the "uprogress" CSS class with Panel2; it has the ID
    ''' "Table2" but no page field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control150() As Table
        Dim tbl As New Table()
        tbl.TemplateControl = Me
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table2"
        tbl.Width = New Unit(300.0, UnitType.Pixel)
        tbl.Height = New Unit(160.0, UnitType.Pixel)
        tbl.CssClass = "uprogress"
        __BuildControl__control151(tbl.Rows)
        Return tbl
    End Function

    ''' <summary>
    ''' Progress template body: a raw empty div with id "uprogress2" is written before the table as
    ''' literal HTML, so it is not a server control and only client script or CSS can address it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control149(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         " & vbTab & "    <div id=""uprogress2""></div>" & vbCrLf & "                "))
        Dim tbl As Table = __BuildControl__control150()
        parser.AddParsedSubObject(tbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 " & vbCrLf & "              " & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' No AssociatedUpdatePanelID is set, so this progress display appears during an async postback
    ''' from any update panel on the page, not only UpdatePanel5; its content comes from the
    ''' template delegate.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim progress As New UpdateProgress()
        UpdateProgress1 = progress
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control149))
        progress.ID = "UpdateProgress1"
        Return progress
    End Function

    ''' <summary>
    ''' Panel2 wraps the progress control and is the extender's target, so it is the element kept
    ''' centred on screen; its ID must stay equal to the extender's TargetControlID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPanel2() As Panel
        Dim progressPanel As New Panel()
        Panel2 = progressPanel
        progressPanel.ApplyStyleSheetSkin(Me)
        progressPanel.ID = "Panel2"
        progressPanel.CssClass = "uprogress"
        Dim parser As IParserAccessor = progressPanel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & vbTab & vbTab))
        Dim progress As UpdateProgress = __BuildControlUpdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & " "))
        Return progressPanel
    End Function

    ''' <summary>
    ''' Start of the cart summary: shown by default with "Twój koszyk jest pusty" (your cart is
    ''' empty); view state stays on, so a Text set in code persists across postbacks.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllInfoKoszyk() As Label
        Dim textLabel As New Label()
        lInfoKoszyk = textLabel
        textLabel.TemplateControl = Me
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "lInfoKoszyk"
        textLabel.Text = "Twój koszyk jest pusty"
        Return textLabel
    End Function

    ''' <summary>
    ''' Shown together, l1, lTowary, l2, l2a and lCena read "Twój koszyk zawiera {lTowary} pozycji o
    ''' łącznej wartości {lCena}". All five start hidden and render no HTML, so each one's Visible
    ''' must be set to True for the sentence to appear.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControll1() As Label
        Dim textLabel As New Label()
        l1 = textLabel
        textLabel.TemplateControl = Me
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "l1"
        textLabel.Text = "Twój koszyk zawiera "
        textLabel.Visible = False
        Return textLabel
    End Function

    ''' <summary>
    ''' Item count held as text, initially "0", so code that reads it gets a string and must parse
    ''' it before any arithmetic.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllTowary() As Label
        Dim textLabel As New Label()
        lTowary = textLabel
        textLabel.TemplateControl = Me
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "lTowary"
        textLabel.Text = "0"
        textLabel.Visible = False
        Return textLabel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControll2() As Label
        Dim textLabel As New Label()
        l2 = textLabel
        textLabel.TemplateControl = Me
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "l2"
        textLabel.Text = " pozycji "
        textLabel.Visible = False
        Return textLabel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControll2a() As Label
        Dim textLabel As New Label()
        l2a = textLabel
        textLabel.TemplateControl = Me
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "l2a"
        textLabel.Text = "o łącznej wartości "
        textLabel.Visible = False
        Return textLabel
    End Function

    ''' <summary>
    ''' Total value held as plain text, initially "0"; no number or currency formatting is applied
    ''' here, so whatever string is set is shown as it stands.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllCena() As Label
        Dim textLabel As New Label()
        lCena = textLabel
        textLabel.TemplateControl = Me
        textLabel.ApplyStyleSheetSkin(Me)
        textLabel.ID = "lCena"
        textLabel.Text = "0"
        textLabel.Visible = False
        Return textLabel
    End Function
End Class
End Namespace
