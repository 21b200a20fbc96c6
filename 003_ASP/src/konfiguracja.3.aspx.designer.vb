Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits Global.torravan.Konfiguracja

    <DebuggerNonUserCode()>
    Private Function __BuildControlfuRegulamin() As FileUpload
        Dim upload As New FileUpload()
        fuRegulamin = upload
        upload.ApplyStyleSheetSkin(Me)
        upload.ID = "fuRegulamin"
        Return upload
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim upload As FileUpload = __BuildControlfuRegulamin()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(upload)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control75()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control76()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control74(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel34() As Label
        Dim lbl As New Label()
        Label34 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label34"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell6() As TableCell
        Dim cell As New TableCell()
        TableCell6 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell6"
        Dim lbl As Label = __BuildControlLabel34()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal items As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control79()
        items.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control80()
        items.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl34() As DropDownList
        Dim list As New DropDownList()
        dl34 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl34"
        list.AutoPostBack = True
        __BuildControl__control78(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell7() As TableCell
        Dim cell As New TableCell()
        TableCell7 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell7"
        Dim list As DropDownList = __BuildControldl34()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell6()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell7()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow3() As TableRow
        Dim row As New TableRow()
        TableRow3 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow3"
        __BuildControl__control77(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel35() As Label
        Dim lbl As New Label()
        Label35 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label35"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell8() As TableCell
        Dim cell As New TableCell()
        TableCell8 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell8"
        Dim lbl As Label = __BuildControlLabel35()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltb35() As TextBox
        Dim box As New TextBox()
        tb35 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tb35"
        Dim width As New Unit(40.0, UnitType.Pixel)
        box.Width = width
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender8() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        FilteredTextBoxExtender8 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "FilteredTextBoxExtender8"
        extender.TargetControlID = "tb35"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell9() As TableCell
        Dim cell As New TableCell()
        TableCell9 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell9"
        Dim box As TextBox = __BuildControltb35()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Dim extender As FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender8()
        parser.AddParsedSubObject(extender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell8()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell9()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow4() As TableRow
        Dim row As New TableRow()
        TableRow4 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow4"
        __BuildControl__control81(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel73() As Label
        Dim lbl As New Label()
        Label73 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label73"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell100() As TableCell
        Dim cell As New TableCell()
        TableCell100 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell100"
        Dim lbl As Label = __BuildControlLabel73()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(ByVal items As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control84()
        items.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control85()
        items.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl73() As DropDownList
        Dim list As New DropDownList()
        dl73 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl73"
        __BuildControl__control83(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell101() As TableCell
        Dim cell As New TableCell()
        TableCell101 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell101"
        Dim list As DropDownList = __BuildControldl73()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell100()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell101()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow53() As TableRow
        Dim row As New TableRow()
        TableRow53 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow53"
        __BuildControl__control82(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel70() As Label
        Dim lbl As New Label()
        Label70 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label70"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell85() As TableCell
        Dim cell As New TableCell()
        TableCell85 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell85"
        Dim lbl As Label = __BuildControlLabel70()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As ListItem
        Dim item As New ListItem()
        item.Value = "ID_BLOBA"
        item.Text = "wg kolejności dodania"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As ListItem
        Dim item As New ListItem()
        item.Value = "NAZWA"
        item.Text = "wg nazwy"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control87(ByVal items As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control88()
        items.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control89()
        items.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl70() As DropDownList
        Dim list As New DropDownList()
        dl70 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl70"
        __BuildControl__control87(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell86() As TableCell
        Dim cell As New TableCell()
        TableCell86 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell86"
        Dim list As DropDownList = __BuildControldl70()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell85()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell86()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow44() As TableRow
        Dim row As New TableRow()
        TableRow44 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow44"
        __BuildControl__control86(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel71() As Label
        Dim lbl As New Label()
        Label71 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label71"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell83() As TableCell
        Dim cell As New TableCell()
        TableCell83 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell83"
        Dim lbl As Label = __BuildControlLabel71()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As ListItem
        Dim item As New ListItem()
        item.Value = "ASC"
        item.Text = "rosnąco"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As ListItem
        Dim item As New ListItem()
        item.Value = "DESC"
        item.Text = "malejąco"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control91(ByVal items As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control92()
        items.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control93()
        items.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl71() As DropDownList
        Dim list As New DropDownList()
        dl71 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl71"
        __BuildControl__control91(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell84() As TableCell
        Dim cell As New TableCell()
        TableCell84 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell84"
        Dim list As DropDownList = __BuildControldl71()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control90(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell83()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell84()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow43() As TableRow
        Dim row As New TableRow()
        TableRow43 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow43"
        __BuildControl__control90(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel36() As Label
        Dim lbl As New Label()
        Label36 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label36"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell18() As TableCell
        Dim cell As New TableCell()
        TableCell18 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell18"
        Dim lbl As Label = __BuildControlLabel36()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltb36() As TextBox
        Dim box As New TextBox()
        tb36 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tb36"
        Dim width As New Unit(40.0, UnitType.Pixel)
        box.Width = width
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender7() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        FilteredTextBoxExtender7 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "FilteredTextBoxExtender7"
        extender.TargetControlID = "tb36"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell19() As TableCell
        Dim cell As New TableCell()
        TableCell19 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell19"
        Dim box As TextBox = __BuildControltb36()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Dim extender As FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender7()
        parser.AddParsedSubObject(extender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control94(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell18()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell19()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow10() As TableRow
        Dim row As New TableRow()
        TableRow10 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow10"
        __BuildControl__control94(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel38() As Label
        Dim lbl As New Label()
        Label38 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label38"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell24() As TableCell
        Dim cell As New TableCell()
        TableCell24 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell24"
        Dim lbl As Label = __BuildControlLabel38()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbSzerOkna() As TextBox
        Dim box As New TextBox()
        tbSzerOkna = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbSzerOkna"
        Dim width As New Unit(40.0, UnitType.Pixel)
        box.Width = width
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender6() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        FilteredTextBoxExtender6 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "FilteredTextBoxExtender6"
        extender.TargetControlID = "tbSzerOkna"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell25() As TableCell
        Dim cell As New TableCell()
        TableCell25 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell25"
        Dim box As TextBox = __BuildControltbSzerOkna()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Dim extender As FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender6()
        parser.AddParsedSubObject(extender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control95(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell24()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell25()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow13() As TableRow
        Dim row As New TableRow()
        TableRow13 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow13"
        __BuildControl__control95(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel37() As Label
        Dim lbl As New Label()
        Label37 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label37"
        lbl.Text = ""
        Return lbl
    End Function

End Class
End Namespace
