Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class KoszykPage
    Inherits torravan.koszyk
    Implements System.Web.SessionState.IRequiresSessionState

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control149(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
        Dim button As ImageButton = __BuildControl__control150()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control149), Nothing)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "bUsun"
        button.CommandName = "Usun"
        button.ImageUrl = "~/Obrazki/usunk.gif"
        button.ToolTip = "Usuń pozycję"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control152(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim button As ImageButton = __BuildControl__control153()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control152), Nothing)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control154() As BoundField
        Dim field As New BoundField()
        field.DataField = "JEST_OPIS"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control101(ByVal columns As DataControlFieldCollection)
        columns.Add(__BuildControl__control102())
        columns.Add(__BuildControl__control103())
        columns.Add(__BuildControl__control125())
        columns.Add(__BuildControl__control126())
        columns.Add(__BuildControl__control127())
        columns.Add(__BuildControl__control128())
        columns.Add(__BuildControl__control129())
        columns.Add(__BuildControl__control132())
        columns.Add(__BuildControl__control134())
        columns.Add(__BuildControl__control135())
        columns.Add(__BuildControl__control137())
        columns.Add(__BuildControl__control142())
        columns.Add(__BuildControl__control143())
        columns.Add(__BuildControl__control147())
        columns.Add(__BuildControl__control148())
        columns.Add(__BuildControl__control151())
        columns.Add(__BuildControl__control154())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgvKoszyk() As GridView
        Dim grid As New GridView()
        gvKoszyk = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvKoszyk"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = Color.FromArgb(237, 237, 237)
        grid.HeaderStyle.BackColor = Color.FromArgb(237, 237, 237)
        grid.CssClass = "Grid1"
        grid.AllowPaging = False
        grid.AllowSorting = False
        grid.AutoGenerateColumns = False
        Dim keyNames(4) As String
        keyNames(0) = "ID_POZYCJI_KOSZYKA"
        keyNames(1) = "ILOSC"
        keyNames(2) = "PODZIELNA"
        keyNames(3) = "INFO_RP"
        keyNames(4) = "JEST_OPIS"
        grid.DataKeyNames = keyNames
        __BuildControl__control101(grid.Columns)
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell1() As TableCell
        Dim cell As New TableCell()
        TableCell1 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell1"
        Dim grid As GridView = __BuildControlgvKoszyk()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(grid)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control100(ByVal cells As TableCellCollection)
        cells.Add(__BuildControlTableCell1())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow1() As TableRow
        Dim row As New TableRow()
        TableRow1 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow1"
        __BuildControl__control100(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control157() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control156(ByVal cells As TableCellCollection)
        cells.Add(__BuildControl__control157())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control155() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control156(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllWartoscZamTxt() As Label
        Dim label As New Label()
        lWartoscZamTxt = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lWartoscZamTxt"
        label.Text = "Wartość zamówienia:"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control163() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim label As Label = __BuildControllWartoscZamTxt()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCenaBrutto() As Label
        Dim label As New Label()
        lCenaBrutto = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lCenaBrutto"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllZl() As Label
        Dim label As New Label()
        lZl = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lZl"
        label.Text = " zł"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllWartBrutto() As Label
        Dim label As New Label()
        lWartBrutto = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lWartBrutto"
        label.Text = ""
        label.Visible = False
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control164() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim priceLabel As Label = __BuildControllCenaBrutto()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(priceLabel)
        Dim currencyLabel As Label = __BuildControllZl()
        parser.AddParsedSubObject(currencyLabel)
        Dim grossLabel As Label = __BuildControllWartBrutto()
        parser.AddParsedSubObject(grossLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control162(ByVal cells As TableCellCollection)
        cells.Add(__BuildControl__control163())
        cells.Add(__BuildControl__control164())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control161() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control162(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllRabatTxt() As Label
        Dim label As New Label()
        lRabatTxt = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lRabatTxt"
        label.Text = "Rabat: "
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control167() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim label As Label = __BuildControllRabatTxt()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllRabat() As Label
        Dim label As New Label()
        lRabat = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lRabat"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim label As Label = __BuildControllRabat()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control166(ByVal cells As TableCellCollection)
        cells.Add(__BuildControl__control167())
        cells.Add(__BuildControl__control168())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control165() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control166(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllDostawaTxt() As Label
        Dim label As New Label()
        lDostawaTxt = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lDostawaTxt"
        label.Text = "Koszt dostawy:"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim label As Label = __BuildControllDostawaTxt()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllDostawa() As Label
        Dim label As New Label()
        lDostawa = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lDostawa"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim label As Label = __BuildControllDostawa()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control170(ByVal cells As TableCellCollection)
        cells.Add(__BuildControl__control171())
        cells.Add(__BuildControl__control172())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control169() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control170(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllRazemTxt() As Label
        Dim label As New Label()
        lRazemTxt = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lRazemTxt"
        label.Text = "Razem do zapłaty:"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim label As Label = __BuildControllRazemTxt()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllRazem() As Label
        Dim label As New Label()
        lRazem = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lRazem"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim label As Label = __BuildControllRazem()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control174(ByVal cells As TableCellCollection)
        cells.Add(__BuildControl__control175())
        cells.Add(__BuildControl__control176())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control174(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control178(ByVal cells As TableCellCollection)
        cells.Add(__BuildControl__control179())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control177() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control178(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control160(ByVal rows As TableRowCollection)
        rows.Add(__BuildControl__control161())
        rows.Add(__BuildControl__control165())
        rows.Add(__BuildControl__control169())
        rows.Add(__BuildControl__control173())
        rows.Add(__BuildControl__control177())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As Table
        Dim table As New Table()
        table.ApplyStyleSheetSkin(Me)
        table.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        table.BorderStyle = BorderStyle.None
        __BuildControl__control160(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbPrzelicz() As Button
        Dim button As New Button()
        bPrzelicz = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "bPrzelicz"
        button.Text = "Przelicz"
        button.CssClass = "but2"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell2() As TableCell
        Dim cell As New TableCell()
        TableCell2 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell2"
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim summaryTable As Table = __BuildControl__control159()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(summaryTable)
        Dim button As Button = __BuildControlbPrzelicz()
        parser.AddParsedSubObject(button)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control158(ByVal cells As TableCellCollection)
        cells.Add(__BuildControlTableCell2())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow2() As TableRow
        Dim row As New TableRow()
        TableRow2 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow2"
        __BuildControl__control158(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllWartKosz() As Label
        Dim label As New Label()
        lWartKosz = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lWartKosz"
        label.Text = ""
        label.CssClass = "error"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control182() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim label As Label = __BuildControllWartKosz()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control181(ByVal cells As TableCellCollection)
        cells.Add(__BuildControl__control182())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control180() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control181(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control90(ByVal rows As TableRowCollection)
        rows.Add(__BuildControl__control91())
        rows.Add(__BuildControl__control94())
        rows.Add(__BuildControl__control97())
        rows.Add(__BuildControlTableRow1())
        rows.Add(__BuildControl__control155())
        rows.Add(__BuildControlTableRow2())
        rows.Add(__BuildControl__control180())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As Table
        Dim table As New Table()
        table.ApplyStyleSheetSkin(Me)
        __BuildControl__control90(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Width = New Unit(650.0R, UnitType.Pixel)
        cell.VerticalAlign = VerticalAlign.Top
        Dim table As Table = __BuildControl__control89()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(table)
        Return cell
    End Function
End Class
End Namespace
