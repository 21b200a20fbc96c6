Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits torravan.Definicje

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabelMeta() As Label
        Dim ctrl As New Label()
        LabelMeta = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LabelMeta"
        ctrl.Text = "Metatagi"
        ctrl.CssClass = "text13b"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpMetatagiCol() As Panel
        Dim ctrl As New Panel()
        pMetatagiCol = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pMetatagiCol"
        ctrl.CssClass = "pNaglowek"
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim image As Image = __BuildControlImageMeta()
        accessor.AddParsedSubObject(image)
        accessor.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            "))
        Dim label As Label = __BuildControlLabelMeta()
        accessor.AddParsedSubObject(label)
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control377() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl("W tym panelu definiujesz opis sklepu oraz słowa kluczowe, które będą widoczne dla przeglądarek i pomogą w znalezieniu w sieci WWW."))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control376(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control377()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control375() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control376(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control380() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control379(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control380()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control378() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0, UnitType.Pixel)
        __BuildControl__control379(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control374(ByVal rows As TableRowCollection)
        Dim firstRow As TableRow = __BuildControl__control375()
        rows.Add(firstRow)
        Dim secondRow As TableRow = __BuildControl__control378()
        rows.Add(secondRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable20() As Table
        Dim ctrl As New Table()
        Table20 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table20"
        __BuildControl__control374(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbMetaOpis() As TextBox
        Dim ctrl As New TextBox()
        tbMetaOpis = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbMetaOpis"
        ctrl.CssClass = "textBoxText"
        ctrl.Height = New Unit(120.0, UnitType.Pixel)
        ctrl.Width = New Unit(430.0, UnitType.Pixel)
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Wrap = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control384() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "                Opis (Description):<br />" & vbCrLf & vbTab & "                "))
        Dim textBox As TextBox = __BuildControltbMetaOpis()
        accessor.AddParsedSubObject(textBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbMetaSlowa() As TextBox
        Dim ctrl As New TextBox()
        tbMetaSlowa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbMetaSlowa"
        ctrl.CssClass = "textBoxText"
        ctrl.Height = New Unit(120.0, UnitType.Pixel)
        ctrl.Width = New Unit(430.0, UnitType.Pixel)
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Wrap = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell50() As TableCell
        Dim ctrl As New TableCell()
        TableCell50 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell50"
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "                Słowa kluczowe (Keywords):<br />" & vbCrLf & "                "))
        Dim textBox As TextBox = __BuildControltbMetaSlowa()
        accessor.AddParsedSubObject(textBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control383(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control384()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell50()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control382() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control383(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell55() As TableCell
        Dim ctrl As New TableCell()
        TableCell55 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell55"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control385(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell55()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow41() As TableRow
        Dim ctrl As New TableRow()
        TableRow41 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow41"
        ctrl.Height = New Unit(10.0, UnitType.Pixel)
        __BuildControl__control385(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbZapiszMeta() As Button
        Dim ctrl As New Button()
        bZapiszMeta = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bZapiszMeta"
        ctrl.CssClass = "but1"
        ctrl.Text = "Zapisz zmiany"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell53() As TableCell
        Dim ctrl As New TableCell()
        TableCell53 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell53"
        Dim button As Button = __BuildControlbZapiszMeta()
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(button)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control386(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell53()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow39() As TableRow
        Dim ctrl As New TableRow()
        TableRow39 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow39"
        __BuildControl__control386(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell51() As TableCell
        Dim ctrl As New TableCell()
        TableCell51 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell51"
        ctrl.ColumnSpan = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control387(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell51()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow37() As TableRow
        Dim ctrl As New TableRow()
        TableRow37 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow37"
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        __BuildControl__control387(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllInfoMeta() As Label
        Dim ctrl As New Label()
        lInfoMeta = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfoMeta"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell54() As TableCell
        Dim ctrl As New TableCell()
        TableCell54 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell54"
        ctrl.ColumnSpan = 2
        Dim label As Label = __BuildControllInfoMeta()
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(label)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control388(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell54()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow40() As TableRow
        Dim ctrl As New TableRow()
        TableRow40 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow40"
        ctrl.Height = New Unit(20.0, UnitType.Pixel)
        __BuildControl__control388(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control381(ByVal rows As TableRowCollection)
        Dim fieldsRow As TableRow = __BuildControl__control382()
        rows.Add(fieldsRow)
        Dim spacerRow As TableRow = __BuildControlTableRow41()
        rows.Add(spacerRow)
        Dim buttonRow As TableRow = __BuildControlTableRow39()
        rows.Add(buttonRow)
        Dim gapRow As TableRow = __BuildControlTableRow37()
        rows.Add(gapRow)
        Dim infoRow As TableRow = __BuildControlTableRow40()
        rows.Add(infoRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable21() As Table
        Dim ctrl As New Table()
        Table21 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table21"
        __BuildControl__control381(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpMetatagiExp() As Panel
        Dim ctrl As New Panel()
        pMetatagiExp = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pMetatagiExp"
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & "        "))
        Dim introTable As Table = __BuildControlTable20()
        accessor.AddParsedSubObject(introTable)
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            "))
        Dim fieldsTable As Table = __BuildControlTable21()
        accessor.AddParsedSubObject(fieldsTable)
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control373() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim extender As CollapsiblePanelExtender = __BuildControlcpeMetatagi()
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(extender)
        Dim headerPanel As Panel = __BuildControlpMetatagiCol()
        accessor.AddParsedSubObject(headerPanel)
        Dim contentPanel As Panel = __BuildControlpMetatagiExp()
        accessor.AddParsedSubObject(contentPanel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control372(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control373()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control371() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control372(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control369(ByVal rows As TableRowCollection)
        Dim firstRow As TableRow = __BuildControlTableRow38()
        rows.Add(firstRow)
        Dim secondRow As TableRow = __BuildControl__control371()
        rows.Add(secondRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable22() As Table
        Dim ctrl As New Table()
        Table22 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table22"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.Width = New Unit(980.0, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        __BuildControl__control369(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control392() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "<hr />" & vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control391(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control392()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control390() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control391(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcpeFiltrNumeruH4() As CollapsiblePanelExtender
        Dim ctrl As New CollapsiblePanelExtender()
        cpeFiltrNumeruH4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cpeFiltrNumeruH4"
        ctrl.Collapsed = True
        ctrl.SuppressPostBack = True
        ctrl.ExpandControlID = "pNFiltrNumeruH4"
        ctrl.CollapseControlID = "pNFiltrNumeruH4"
        ctrl.TargetControlID = "pFiltrNumeruH4"
        ctrl.CollapsedText = "Komunikaty i informacje"
        ctrl.TextLabelID = "LabelH4"
        ctrl.ExpandedText = "Komunikaty i informacje"
        ctrl.ImageControlID = "ImageH4"
        ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlImageH4() As Image
        Dim ctrl As New Image()
        ImageH4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ImageH4"
        ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabelH4() As Label
        Dim ctrl As New Label()
        LabelH4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LabelH4"
        ctrl.Text = "Komunikaty i informacje"
        ctrl.CssClass = "text13b"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpNFiltrNumeruH4() As Panel
        Dim ctrl As New Panel()
        pNFiltrNumeruH4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pNFiltrNumeruH4"
        ctrl.CssClass = "pNaglowek"
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim image As Image = __BuildControlImageH4()
        accessor.AddParsedSubObject(image)
        accessor.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            "))
        Dim label As Label = __BuildControlLabelH4()
        accessor.AddParsedSubObject(label)
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control400() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl("W tym panelu definiujesz własne informacje i komunikaty, widoczne na stronach aplikacji lub załączane do wysyłanych mailach. W definicjach można używać elementów składni html."))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control399(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control400()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control398() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control399(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control403() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control402(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control403()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control401() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0, UnitType.Pixel)
        __BuildControl__control402(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control397(ByVal rows As TableRowCollection)
        Dim firstRow As TableRow = __BuildControl__control398()
        rows.Add(firstRow)
        Dim secondRow As TableRow = __BuildControl__control401()
        rows.Add(secondRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control396() As Table
        Dim ctrl As New Table()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control397(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbNaglowek() As TextBox
        Dim ctrl As New TextBox()
        tbNaglowek = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbNaglowek"
        ctrl.CssClass = "textBoxText"
        ctrl.Height = New Unit(120.0, UnitType.Pixel)
        ctrl.Width = New Unit(430.0, UnitType.Pixel)
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Wrap = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control408() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim accessor As IParserAccessor = ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "        Informacje nagłówkowe firmy (przy włączonym szablonie):<br />" & vbCrLf & "    " & vbTab & "        "))
        Dim textBox As TextBox = __BuildControltbNaglowek()
        accessor.AddParsedSubObject(textBox)
        Return ctrl
    End Function
End Class
End Namespace
