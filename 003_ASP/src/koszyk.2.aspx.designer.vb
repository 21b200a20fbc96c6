Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class KoszykPage
    Inherits torravan.koszyk

    <DebuggerNonUserCode()>
    Private Function __BuildControltbFirmaWysylka() As TextBox
        Dim textBox As New TextBox()
        tbFirmaWysylka = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "tbFirmaWysylka"
        textBox.CssClass = "textBoxText"
        textBox.MaxLength = 50
        textBox.Width = New Unit(200.0, UnitType.Pixel)
        textBox.Enabled = False
        Return textBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell54() As TableCell
        Dim cell As New TableCell()
        TableCell54 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell54"
        Dim child As TextBox = __BuildControltbFirmaWysylka()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control73(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell53()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell54()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow23() As TableRow
        Dim row As New TableRow()
        TableRow23 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow23"
        __BuildControl__control73(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell57() As TableCell
        Dim cell As New TableCell()
        TableCell57 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell57"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Sposób wysyłki: "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldlSposWysylki() As DropDownList
        Dim list As New DropDownList()
        dlSposWysylki = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dlSposWysylki"
        list.CssClass = "text11"
        list.AutoPostBack = True
        list.Width = New Unit(200.0, UnitType.Pixel)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell58() As TableCell
        Dim cell As New TableCell()
        TableCell58 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell58"
        Dim child As DropDownList = __BuildControldlSposWysylki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell57()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell58()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow25() As TableRow
        Dim row As New TableRow()
        TableRow25 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow25"
        __BuildControl__control74(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbFaktura() As CheckBox
        Dim check As New CheckBox()
        cbFaktura = check
        check.ApplyStyleSheetSkin(Me)
        check.ID = "cbFaktura"
        check.Text = "Wystawić fakturę"
        Return check
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell59() As TableCell
        Dim cell As New TableCell()
        TableCell59 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell59"
        cell.ColumnSpan = 2
        Dim child As CheckBox = __BuildControlcbFaktura()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell59()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow26() As TableRow
        Dim row As New TableRow()
        TableRow26 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow26"
        __BuildControl__control75(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbRealizacjaCzesciowa() As CheckBox
        Dim check As New CheckBox()
        cbRealizacjaCzesciowa = check
        check.ApplyStyleSheetSkin(Me)
        check.ID = "cbRealizacjaCzesciowa"
        check.Text = "Dopuszczam realizację częściową"
        Return check
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell61() As TableCell
        Dim cell As New TableCell()
        TableCell61 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell61"
        cell.ColumnSpan = 2
        Dim child As CheckBox = __BuildControlcbRealizacjaCzesciowa()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell61()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow27() As TableRow
        Dim row As New TableRow()
        TableRow27 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow27"
        __BuildControl__control76(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllDlUwagi() As Label
        Dim lbl As New Label()
        lDlUwagi = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lDlUwagi"
        lbl.Text = "200"
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell63() As TableCell
        Dim cell As New TableCell()
        TableCell63 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell63"
        cell.ColumnSpan = 2
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 Uwagi: (maksymalnie "))
        Dim child As Label = __BuildControllDlUwagi()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(" znaków)" & vbCrLf & "                 "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell63()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow28() As TableRow
        Dim row As New TableRow()
        TableRow28 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow28"
        __BuildControl__control77(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbUwagi() As TextBox
        Dim textBox As New TextBox()
        tbUwagi = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "tbUwagi"
        textBox.CssClass = "textBoxText"
        textBox.Height = New Unit(80.0, UnitType.Pixel)
        textBox.TextMode = TextBoxMode.MultiLine
        textBox.Width = New Unit(300.0, UnitType.Pixel)
        textBox.ValidationGroup = "vgUwagi"
        Return textBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell65() As TableCell
        Dim cell As New TableCell()
        TableCell65 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell65"
        cell.ColumnSpan = 2
        Dim child As TextBox = __BuildControltbUwagi()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell65()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow29() As TableRow
        Dim row As New TableRow()
        TableRow29 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow29"
        __BuildControl__control78(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbAkceptujReg() As CheckBox
        Dim check As New CheckBox()
        cbAkceptujReg = check
        check.ApplyStyleSheetSkin(Me)
        check.ID = "cbAkceptujReg"
        check.Text = "Akceptuję zasady zawarte w regulaminie"
        Return check
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell5() As TableCell
        Dim cell As New TableCell()
        TableCell5 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell5"
        cell.ColumnSpan = 2
        Dim child As CheckBox = __BuildControlcbAkceptujReg()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell5()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow32() As TableRow
        Dim row As New TableRow()
        TableRow32 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow32"
        __BuildControl__control79(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbWyslij() As Button
        Dim btn As New Button()
        bWyslij = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bWyslij"
        btn.CssClass = "but1"
        btn.Text = "Zamawiam"
        Return btn
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell66() As TableCell
        Dim cell As New TableCell()
        TableCell66 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell66"
        cell.ColumnSpan = 2
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim child As Button = __BuildControlbWyslij()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell66()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow30() As TableRow
        Dim row As New TableRow()
        TableRow30 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow30"
        __BuildControl__control80(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel2() As Label
        Dim lbl As New Label()
        Label2 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell68() As TableCell
        Dim cell As New TableCell()
        TableCell68 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell68"
        Dim child As Label = __BuildControlLabel2()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell68()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow31() As TableRow
        Dim row As New TableRow()
        TableRow31 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow31"
        __BuildControl__control81(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlrev1() As RegularExpressionValidator
        Dim validator As New RegularExpressionValidator()
        rev1 = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "rev1"
        validator.ErrorMessage = "Pole Uwagi może mieć maksymalnie 200 znaków !"
        validator.ControlToValidate = "tbUwagi"
        validator.ValidationExpression = "^[\s\S]{0,200}$"
        validator.ValidationGroup = "vgUwagi"
        Return validator
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim child As RegularExpressionValidator = __BuildControlrev1()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControl__control84()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control83(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllMsg() As Label
        Dim lbl As New Label()
        lMsg = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lMsg"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim child As Label = __BuildControllMsg()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControl__control87()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control86(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal rows As TableRowCollection)
        Dim row17 As TableRow = __BuildControlTableRow17()
        rows.Add(row17)
        Dim row65 As TableRow = __BuildControl__control65()
        rows.Add(row65)
        Dim row18 As TableRow = __BuildControlTableRow18()
        rows.Add(row18)
        Dim row19 As TableRow = __BuildControlTableRow19()
        rows.Add(row19)
        Dim row20 As TableRow = __BuildControlTableRow20()
        rows.Add(row20)
        Dim row21 As TableRow = __BuildControlTableRow21()
        rows.Add(row21)
        Dim row22 As TableRow = __BuildControlTableRow22()
        rows.Add(row22)
        Dim row23 As TableRow = __BuildControlTableRow23()
        rows.Add(row23)
        Dim row25 As TableRow = __BuildControlTableRow25()
        rows.Add(row25)
        Dim row26 As TableRow = __BuildControlTableRow26()
        rows.Add(row26)
        Dim row27 As TableRow = __BuildControlTableRow27()
        rows.Add(row27)
        Dim row28 As TableRow = __BuildControlTableRow28()
        rows.Add(row28)
        Dim row29 As TableRow = __BuildControlTableRow29()
        rows.Add(row29)
        Dim row32 As TableRow = __BuildControlTableRow32()
        rows.Add(row32)
        Dim row30 As TableRow = __BuildControlTableRow30()
        rows.Add(row30)
        Dim row31 As TableRow = __BuildControlTableRow31()
        rows.Add(row31)
        Dim validatorRow As TableRow = __BuildControl__control82()
        rows.Add(validatorRow)
        Dim messageRow As TableRow = __BuildControl__control85()
        rows.Add(messageRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable2() As Table
        Dim tbl As New Table()
        Table2 = tbl
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table2"
        tbl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        tbl.CellSpacing = 0
        tbl.CellPadding = 3
        __BuildControl__control63(tbl.Rows)
        Return tbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlvWysylka() As View
        Dim vw As New View()
        vWysylka = vw
        vw.ID = "vWysylka"
        Dim parser As IParserAccessor = vw
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "        "))
        Dim child As Table = __BuildControlTable2()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return vw
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlmvKoszyk() As MultiView
        Dim multi As New MultiView()
        mvKoszyk = multi
        multi.ID = "mvKoszyk"
        Dim parser As IParserAccessor = multi
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim ordererView As View = __BuildControlvZamawiajacy()
        parser.AddParsedSubObject(ordererView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            " & vbCrLf & "            "))
        Dim shippingView As View = __BuildControlvWysylka()
        parser.AddParsedSubObject(shippingView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return multi
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim child As MultiView = __BuildControlmvKoszyk()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControl__control38()
        cells.Add(first)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control37(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal rows As TableRowCollection)
        Dim first As TableRow = __BuildControl__control11()
        rows.Add(first)
        Dim second As TableRow = __BuildControl__control33()
        rows.Add(second)
        Dim third As TableRow = __BuildControl__control36()
        rows.Add(third)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As Table
        Dim tbl As New Table()
        tbl.ApplyStyleSheetSkin(Me)
        __BuildControl__control10(tbl.Rows)
        Return tbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Width = New Unit(330.0, UnitType.Pixel)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim child As Table = __BuildControl__control9()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "text11b"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Zawartość zamówienia"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control92(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControl__control93()
        cells.Add(first)
    End Sub
End Class
End Namespace
