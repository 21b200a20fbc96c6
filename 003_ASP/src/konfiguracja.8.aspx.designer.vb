Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits torravan.Konfiguracja

    <DebuggerNonUserCode>
    Private Function __BuildControl__control283() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control284() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control282(ByVal items As ListItemCollection)
        Dim yesItem As ListItem = __BuildControl__control283()
        items.Add(yesItem)
        Dim noItem As ListItem = __BuildControl__control284()
        items.Add(noItem)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControldl53() As DropDownList
        Dim list As New DropDownList()
        dl53 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl53"
        __BuildControl__control282(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell51() As TableCell
        Dim cell As New TableCell()
        TableCell51 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell51"
        Dim list As DropDownList = __BuildControldl53()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control281(ByVal cells As TableCellCollection)
        Dim captionCell As TableCell = __BuildControlTableCell50()
        cells.Add(captionCell)
        Dim valueCell As TableCell = __BuildControlTableCell51()
        cells.Add(valueCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow26() As TableRow
        Dim row As New TableRow()
        TableRow26 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow26"
        __BuildControl__control281(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell52() As TableCell
        Dim cell As New TableCell()
        TableCell52 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell52"
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control285(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell52()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow27() As TableRow
        Dim row As New TableRow()
        TableRow27 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow27"
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control285(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell40() As TableCell
        Dim cell As New TableCell()
        TableCell40 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell40"
        cell.ColumnSpan = 2
        cell.CssClass = "naglkonf"
        DirectCast(cell, IParserAccessor).AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "Ustawienia domyślne grup" & vbCrLf & vbTab & vbTab))
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control286(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell40()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow20() As TableRow
        Dim row As New TableRow()
        TableRow20 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow20"
        __BuildControl__control286(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell41() As TableCell
        Dim cell As New TableCell()
        TableCell41 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell41"
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control287(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell41()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow21() As TableRow
        Dim row As New TableRow()
        TableRow21 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow21"
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control287(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLabel50() As Label
        Dim lbl As New Label()
        Label50 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label50"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell42() As TableCell
        Dim cell As New TableCell()
        TableCell42 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell42"
        Dim lbl As Label = __BuildControlLabel50()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControldl50() As DropDownList
        Dim list As New DropDownList()
        dl50 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl50"
        Return list
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell43() As TableCell
        Dim cell As New TableCell()
        TableCell43 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell43"
        Dim list As DropDownList = __BuildControldl50()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control288(ByVal cells As TableCellCollection)
        Dim captionCell As TableCell = __BuildControlTableCell42()
        cells.Add(captionCell)
        Dim valueCell As TableCell = __BuildControlTableCell43()
        cells.Add(valueCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow22() As TableRow
        Dim row As New TableRow()
        TableRow22 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow22"
        __BuildControl__control288(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLabel55() As Label
        Dim lbl As New Label()
        Label55 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label55"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell53() As TableCell
        Dim cell As New TableCell()
        TableCell53 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell53"
        Dim lbl As Label = __BuildControlLabel55()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControldl55() As DropDownList
        Dim list As New DropDownList()
        dl55 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl55"
        Return list
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell54() As TableCell
        Dim cell As New TableCell()
        TableCell54 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell54"
        Dim list As DropDownList = __BuildControldl55()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control289(ByVal cells As TableCellCollection)
        Dim captionCell As TableCell = __BuildControlTableCell53()
        cells.Add(captionCell)
        Dim valueCell As TableCell = __BuildControlTableCell54()
        cells.Add(valueCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow28() As TableRow
        Dim row As New TableRow()
        TableRow28 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow28"
        __BuildControl__control289(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLabel56() As Label
        Dim lbl As New Label()
        Label56 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label56"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell55() As TableCell
        Dim cell As New TableCell()
        TableCell55 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell55"
        Dim lbl As Label = __BuildControlLabel56()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControldl56() As DropDownList
        Dim list As New DropDownList()
        dl56 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl56"
        Return list
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell56() As TableCell
        Dim cell As New TableCell()
        TableCell56 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell56"
        Dim list As DropDownList = __BuildControldl56()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control290(ByVal cells As TableCellCollection)
        Dim captionCell As TableCell = __BuildControlTableCell55()
        cells.Add(captionCell)
        Dim valueCell As TableCell = __BuildControlTableCell56()
        cells.Add(valueCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow29() As TableRow
        Dim row As New TableRow()
        TableRow29 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow29"
        __BuildControl__control290(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLabel59() As Label
        Dim lbl As New Label()
        Label59 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label59"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell61() As TableCell
        Dim cell As New TableCell()
        TableCell61 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell61"
        Dim lbl As Label = __BuildControlLabel59()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControldl59() As DropDownList
        Dim list As New DropDownList()
        dl59 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl59"
        Return list
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlTableCell62() As TableCell
        Dim cell As New TableCell()
        TableCell62 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell62"
        Dim list As DropDownList = __BuildControldl59()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control291(ByVal cells As TableCellCollection)
        Dim captionCell As TableCell = __BuildControlTableCell61()
        cells.Add(captionCell)
        Dim valueCell As TableCell = __BuildControlTableCell62()
        cells.Add(valueCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTableRow32() As TableRow
        Dim row As New TableRow()
        TableRow32 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow32"
        __BuildControl__control291(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control155(ByVal rows As TableRowCollection)
        rows.Add(__BuildControlTableRow45())
        rows.Add(__BuildControlTableRow46())
        rows.Add(__BuildControlTableRow48())
        rows.Add(__BuildControlTableRow47())
        rows.Add(__BuildControlTableRow49())
        rows.Add(__BuildControlTableRow50())
        rows.Add(__BuildControlTableRow51())
        rows.Add(__BuildControl__control163())
        rows.Add(__BuildControl__control166())
        rows.Add(__BuildControl__control169())
        rows.Add(__BuildControlTableRow15())
        rows.Add(__BuildControlTableRow16())
        rows.Add(__BuildControlTableRow55())
        rows.Add(__BuildControl__control188())
        rows.Add(__BuildControl__control191())
        rows.Add(__BuildControl__control194())
        rows.Add(__BuildControl__control197())
        rows.Add(__BuildControl__control201())
        rows.Add(__BuildControlTableRow17())
        rows.Add(__BuildControl__control209())
        rows.Add(__BuildControl__control216())
        rows.Add(__BuildControl__control220())
        rows.Add(__BuildControl__control224())
        rows.Add(__BuildControlTableRow24())
        rows.Add(__BuildControlTableRow25())
        rows.Add(__BuildControlTableRow52())
        rows.Add(__BuildControl__control234())
        rows.Add(__BuildControl__control237())
        rows.Add(__BuildControl__control240())
        rows.Add(__BuildControl__control243())
        rows.Add(__BuildControl__control247())
        rows.Add(__BuildControl__control251())
        rows.Add(__BuildControl__control254())
        rows.Add(__BuildControl__control258())
        rows.Add(__BuildControl__control262())
        rows.Add(__BuildControlTableRow54())
        rows.Add(__BuildControl__control269())
        rows.Add(__BuildControlTableRow14())
        rows.Add(__BuildControlTableRow36())
        rows.Add(__BuildControlTableRow26())
        rows.Add(__BuildControlTableRow27())
        rows.Add(__BuildControlTableRow20())
        rows.Add(__BuildControlTableRow21())
        rows.Add(__BuildControlTableRow22())
        rows.Add(__BuildControlTableRow28())
        rows.Add(__BuildControlTableRow29())
        rows.Add(__BuildControlTableRow32())
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlTable2() As Table
        Dim tbl As New Table()
        Table2 = tbl
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table2"
        tbl.Width = New Unit(100.0R, UnitType.Percentage)
        __BuildControl__control155(tbl.Rows)
        Return tbl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control154() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "border"
        cell.Width = New Unit(480.0R, UnitType.Pixel)
        cell.VerticalAlign = VerticalAlign.Top
        Dim tbl As Table = __BuildControlTable2()
        DirectCast(cell, IParserAccessor).AddParsedSubObject(tbl)
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control16(ByVal cells As TableCellCollection)
        Dim leftCell As TableCell = __BuildControl__control17()
        cells.Add(leftCell)
        Dim rightCell As TableCell = __BuildControl__control154()
        cells.Add(rightCell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control15() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control16(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control294() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control293(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control294()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control292() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control293(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlbZapisz() As Button
        Dim btn As New Button()
        bZapisz = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bZapisz"
        btn.CssClass = "but1"
        btn.Text = "Zapisz zmiany"
        Return btn
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control297() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim btn As Button = __BuildControlbZapisz()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(btn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "        &nbsp;" & vbCrLf & "               " & vbCrLf & "  " & vbTab & vbTab & "        " & vbCrLf & vbTab & "        "))
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control296(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control297()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control295() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control296(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control300() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Return cell
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control299(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control300()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control298() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control299(row.Cells)
        Return row
    End Function
End Class
End Namespace
