Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits torravan.Konfiguracja

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell22() As TableCell
        Dim cell As New TableCell()
        TableCell22 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell22"
        Dim child As Label = __BuildControlLabel37()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As ListItem
        Dim item As New ListItem()
        item.Value = "OPIS"
        item.Text = "Opis"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As ListItem
        Dim item As New ListItem()
        item.Value = "UWAGI"
        item.Text = "Uwagi"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As ListItem
        Dim item As New ListItem()
        item.Value = "OSTRZEZENIE"
        item.Text = "Ostrzeżenie"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control97(ByVal items As ListItemCollection)
        Dim first As ListItem = __BuildControl__control98()
        items.Add(first)
        Dim second As ListItem = __BuildControl__control99()
        items.Add(second)
        Dim third As ListItem = __BuildControl__control100()
        items.Add(third)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlPoleOpisu() As DropDownList
        Dim list As New DropDownList()
        dlPoleOpisu = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dlPoleOpisu"
        __BuildControl__control97(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell23() As TableCell
        Dim cell As New TableCell()
        TableCell23 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell23"
        Dim child As DropDownList = __BuildControldlPoleOpisu()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control96(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell22()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell23()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow12() As TableRow
        Dim row As New TableRow()
        TableRow12 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow12"
        __BuildControl__control96(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel44() As Label
        Dim lbl As New Label()
        Label44 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label44"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell36() As TableCell
        Dim cell As New TableCell()
        TableCell36 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell36"
        Dim child As Label = __BuildControlLabel44()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control102(ByVal items As ListItemCollection)
        Dim first As ListItem = __BuildControl__control103()
        items.Add(first)
        Dim second As ListItem = __BuildControl__control104()
        items.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlAkceptujReg() As DropDownList
        Dim list As New DropDownList()
        dlAkceptujReg = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dlAkceptujReg"
        __BuildControl__control102(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell37() As TableCell
        Dim cell As New TableCell()
        TableCell37 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell37"
        Dim child As DropDownList = __BuildControldlAkceptujReg()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control101(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell36()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell37()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow19() As TableRow
        Dim row As New TableRow()
        TableRow19 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow19"
        __BuildControl__control101(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel45() As Label
        Dim lbl As New Label()
        label45 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label45"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell10() As TableCell
        Dim cell As New TableCell()
        TableCell10 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell10"
        Dim child As Label = __BuildControllabel45()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control107() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control106(ByVal items As ListItemCollection)
        Dim first As ListItem = __BuildControl__control107()
        items.Add(first)
        Dim second As ListItem = __BuildControl__control108()
        items.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl45() As DropDownList
        Dim list As New DropDownList()
        dl45 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl45"
        __BuildControl__control106(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell11() As TableCell
        Dim cell As New TableCell()
        TableCell11 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell11"
        Dim child As DropDownList = __BuildControldl45()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control105(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell10()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell11()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow5() As TableRow
        Dim row As New TableRow()
        TableRow5 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow5"
        __BuildControl__control105(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel46() As Label
        Dim lbl As New Label()
        label46 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label46"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell12() As TableCell
        Dim cell As New TableCell()
        TableCell12 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell12"
        Dim child As Label = __BuildControllabel46()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltb46() As TextBox
        Dim box As New TextBox()
        tb46 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tb46"
        Dim boxWidth As New Unit(40.0R, UnitType.Pixel)
        box.Width = boxWidth
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender5() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        FilteredTextBoxExtender5 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "FilteredTextBoxExtender5"
        extender.TargetControlID = "tb46"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell13() As TableCell
        Dim cell As New TableCell()
        TableCell13 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell13"
        Dim child As TextBox = __BuildControltb46()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Dim extender As FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender5()
        parser.AddParsedSubObject(extender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control109(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell12()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell13()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow6() As TableRow
        Dim row As New TableRow()
        TableRow6 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow6"
        __BuildControl__control109(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel47() As Label
        Dim lbl As New Label()
        label47 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label47"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell14() As TableCell
        Dim cell As New TableCell()
        TableCell14 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell14"
        Dim child As Label = __BuildControllabel47()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control111(ByVal items As ListItemCollection)
        Dim first As ListItem = __BuildControl__control112()
        items.Add(first)
        Dim second As ListItem = __BuildControl__control113()
        items.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl47() As DropDownList
        Dim list As New DropDownList()
        dl47 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl47"
        __BuildControl__control111(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell15() As TableCell
        Dim cell As New TableCell()
        TableCell15 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell15"
        Dim child As DropDownList = __BuildControldl47()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell14()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell15()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow7() As TableRow
        Dim row As New TableRow()
        TableRow7 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow7"
        __BuildControl__control110(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel48() As Label
        Dim lbl As New Label()
        label48 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label48"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell16() As TableCell
        Dim cell As New TableCell()
        TableCell16 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell16"
        Dim child As Label = __BuildControllabel48()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control115(ByVal items As ListItemCollection)
        Dim first As ListItem = __BuildControl__control116()
        items.Add(first)
        Dim second As ListItem = __BuildControl__control117()
        items.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl48() As DropDownList
        Dim list As New DropDownList()
        dl48 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl48"
        __BuildControl__control115(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell17() As TableCell
        Dim cell As New TableCell()
        TableCell17 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell17"
        Dim child As DropDownList = __BuildControldl48()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control114(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell16()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell17()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow8() As TableRow
        Dim row As New TableRow()
        TableRow8 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow8"
        __BuildControl__control114(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel49() As Label
        Dim lbl As New Label()
        label49 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label49"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell38() As TableCell
        Dim cell As New TableCell()
        TableCell38 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell38"
        Dim child As Label = __BuildControllabel49()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As ListItem
        Dim item As New ListItem()
        item.Value = "M"
        item.Text = "Tylko jedn. magazynowania"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As ListItem
        Dim item As New ListItem()
        item.Value = "D"
        item.Text = "Domyślne jedn. sprzedaży"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As ListItem
        Dim item As New ListItem()
        item.Value = "W"
        item.Text = "Do wyboru przez użytkownika"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control119(ByVal items As ListItemCollection)
        Dim first As ListItem = __BuildControl__control120()
        items.Add(first)
        Dim second As ListItem = __BuildControl__control121()
        items.Add(second)
        Dim third As ListItem = __BuildControl__control122()
        items.Add(third)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl49() As DropDownList
        Dim list As New DropDownList()
        dl49 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl49"
        __BuildControl__control119(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell39() As TableCell
        Dim cell As New TableCell()
        TableCell39 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell39"
        Dim child As DropDownList = __BuildControldl49()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control118(ByVal cells As TableCellCollection)
        Dim first As TableCell = __BuildControlTableCell38()
        cells.Add(first)
        Dim second As TableCell = __BuildControlTableCell39()
        cells.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow9() As TableRow
        Dim row As New TableRow()
        TableRow9 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow9"
        __BuildControl__control118(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel51() As Label
        Dim lbl As New Label()
        label51 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label51"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell44() As TableCell
        Dim cell As New TableCell()
        TableCell44 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell44"
        Dim child As Label = __BuildControllabel51()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(child)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control124(ByVal items As ListItemCollection)
        Dim first As ListItem = __BuildControl__control125()
        items.Add(first)
        Dim second As ListItem = __BuildControl__control126()
        items.Add(second)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl51() As DropDownList
        Dim list As New DropDownList()
        dl51 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl51"
        __BuildControl__control124(list.Items)
        Return list
    End Function

End Class
End Namespace
