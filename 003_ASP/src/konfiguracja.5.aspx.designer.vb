Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits torravan.Konfiguracja

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell45() As TableCell
        Dim cell As New TableCell()
        Me.TableCell45 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell45"
        Dim list As DropDownList = Me.__BuildControldl51()
        CType(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control123(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControlTableCell44())
        cells.Add(Me.__BuildControlTableCell45())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow23() As TableRow
        Dim row As New TableRow()
        Me.TableRow23 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow23"
        Me.__BuildControl__control123(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel57() As Label
        Dim lbl As New Label()
        Me.label57 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label57"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell57() As TableCell
        Dim cell As New TableCell()
        Me.TableCell57 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell57"
        Dim lbl As Label = Me.__BuildControllabel57()
        CType(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control128(ByVal items As ListItemCollection)
        items.Add(Me.__BuildControl__control129())
        items.Add(Me.__BuildControl__control130())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl57() As DropDownList
        Dim list As New DropDownList()
        Me.dl57 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl57"
        Me.__BuildControl__control128(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell58() As TableCell
        Dim cell As New TableCell()
        Me.TableCell58 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell58"
        Dim list As DropDownList = Me.__BuildControldl57()
        CType(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control127(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControlTableCell57())
        cells.Add(Me.__BuildControlTableCell58())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow30() As TableRow
        Dim row As New TableRow()
        Me.TableRow30 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow30"
        Me.__BuildControl__control127(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel58() As Label
        Dim lbl As New Label()
        Me.label58 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label58"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell59() As TableCell
        Dim cell As New TableCell()
        Me.TableCell59 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell59"
        Dim lbl As Label = Me.__BuildControllabel58()
        CType(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control132(ByVal items As ListItemCollection)
        items.Add(Me.__BuildControl__control133())
        items.Add(Me.__BuildControl__control134())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl58() As DropDownList
        Dim list As New DropDownList()
        Me.dl58 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl58"
        Me.__BuildControl__control132(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell60() As TableCell
        Dim cell As New TableCell()
        Me.TableCell60 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell60"
        Dim list As DropDownList = Me.__BuildControldl58()
        CType(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control131(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControlTableCell59())
        cells.Add(Me.__BuildControlTableCell60())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow31() As TableRow
        Dim row As New TableRow()
        Me.TableRow31 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow31"
        Me.__BuildControl__control131(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel67() As Label
        Dim lbl As New Label()
        Me.label67 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label67"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell63() As TableCell
        Dim cell As New TableCell()
        Me.TableCell63 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell63"
        Dim lbl As Label = Me.__BuildControllabel67()
        CType(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control138() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control136(ByVal items As ListItemCollection)
        items.Add(Me.__BuildControl__control137())
        items.Add(Me.__BuildControl__control138())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl67() As DropDownList
        Dim list As New DropDownList()
        Me.dl67 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl67"
        Me.__BuildControl__control136(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell64() As TableCell
        Dim cell As New TableCell()
        Me.TableCell64 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell64"
        Dim list As DropDownList = Me.__BuildControldl67()
        CType(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control135(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControlTableCell63())
        cells.Add(Me.__BuildControlTableCell64())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow33() As TableRow
        Dim row As New TableRow()
        Me.TableRow33 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow33"
        Me.__BuildControl__control135(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel60() As Label
        Dim lbl As New Label()
        Me.label60 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label60"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell77() As TableCell
        Dim cell As New TableCell()
        Me.TableCell77 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell77"
        Dim lbl As Label = Me.__BuildControllabel60()
        CType(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As ListItem
        Dim item As New ListItem()
        item.Text = "LISTA"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As ListItem
        Dim item As New ListItem()
        item.Text = "KARTY"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control140(ByVal items As ListItemCollection)
        items.Add(Me.__BuildControl__control141())
        items.Add(Me.__BuildControl__control142())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl60() As DropDownList
        Dim list As New DropDownList()
        Me.dl60 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl60"
        list.AutoPostBack = True
        Me.__BuildControl__control140(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell78() As TableCell
        Dim cell As New TableCell()
        Me.TableCell78 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell78"
        Dim list As DropDownList = Me.__BuildControldl60()
        CType(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control139(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControlTableCell77())
        cells.Add(Me.__BuildControlTableCell78())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow40() As TableRow
        Dim row As New TableRow()
        Me.TableRow40 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow40"
        Me.__BuildControl__control139(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel69() As Label
        Dim lbl As New Label()
        Me.label69 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label69"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell81() As TableCell
        Dim cell As New TableCell()
        Me.TableCell81 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell81"
        Dim lbl As Label = Me.__BuildControllabel69()
        CType(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control146() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control144(ByVal items As ListItemCollection)
        items.Add(Me.__BuildControl__control145())
        items.Add(Me.__BuildControl__control146())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl69() As DropDownList
        Dim list As New DropDownList()
        Me.dl69 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl69"
        list.AutoPostBack = False
        Me.__BuildControl__control144(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell82() As TableCell
        Dim cell As New TableCell()
        Me.TableCell82 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell82"
        Dim list As DropDownList = Me.__BuildControldl69()
        CType(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control143(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControlTableCell81())
        cells.Add(Me.__BuildControlTableCell82())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow42() As TableRow
        Dim row As New TableRow()
        Me.TableRow42 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow42"
        Me.__BuildControl__control143(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel76() As Label
        Dim lbl As New Label()
        Me.label76 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label76"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell104() As TableCell
        Dim cell As New TableCell()
        Me.TableCell104 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell104"
        Dim lbl As Label = Me.__BuildControllabel76()
        CType(cell, IParserAccessor).AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control150() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control148(ByVal items As ListItemCollection)
        items.Add(Me.__BuildControl__control149())
        items.Add(Me.__BuildControl__control150())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl76() As DropDownList
        Dim list As New DropDownList()
        Me.dl76 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl76"
        list.AutoPostBack = False
        Me.__BuildControl__control148(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell105() As TableCell
        Dim cell As New TableCell()
        Me.TableCell105 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell105"
        Dim list As DropDownList = Me.__BuildControldl76()
        CType(cell, IParserAccessor).AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control147(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControlTableCell104())
        cells.Add(Me.__BuildControlTableCell105())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow56() As TableRow
        Dim row As New TableRow()
        Me.TableRow56 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow56"
        Me.__BuildControl__control147(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control152(ByVal cells As TableCellCollection)
        cells.Add(Me.__BuildControl__control153())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0R, UnitType.Pixel)
        Me.__BuildControl__control152(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal rows As TableRowCollection)
        rows.Add(Me.__BuildControl__control19())
        rows.Add(Me.__BuildControl__control22())
        rows.Add(Me.__BuildControlTableRow1())
        rows.Add(Me.__BuildControl__control26())
        rows.Add(Me.__BuildControlTableRow37())
        rows.Add(Me.__BuildControlTableRow38())
        rows.Add(Me.__BuildControlTableRow39())
        rows.Add(Me.__BuildControlTableRow35())
        rows.Add(Me.__BuildControlTableRow11())
        rows.Add(Me.__BuildControlTableRow41())
        rows.Add(Me.__BuildControlTableRow2())
        rows.Add(Me.__BuildControl__control52())
        rows.Add(Me.__BuildControlTableRow34())
        rows.Add(Me.__BuildControl__control61())
        rows.Add(Me.__BuildControlTableRow18())
        rows.Add(Me.__BuildControl__control69())
        rows.Add(Me.__BuildControl__control73())
        rows.Add(Me.__BuildControlTableRow3())
        rows.Add(Me.__BuildControlTableRow4())
        rows.Add(Me.__BuildControlTableRow53())
        rows.Add(Me.__BuildControlTableRow44())
        rows.Add(Me.__BuildControlTableRow43())
        rows.Add(Me.__BuildControlTableRow10())
        rows.Add(Me.__BuildControlTableRow13())
        rows.Add(Me.__BuildControlTableRow12())
        rows.Add(Me.__BuildControlTableRow19())
        rows.Add(Me.__BuildControlTableRow5())
        rows.Add(Me.__BuildControlTableRow6())
        rows.Add(Me.__BuildControlTableRow7())
        rows.Add(Me.__BuildControlTableRow8())
        rows.Add(Me.__BuildControlTableRow9())
        rows.Add(Me.__BuildControlTableRow23())
        rows.Add(Me.__BuildControlTableRow30())
        rows.Add(Me.__BuildControlTableRow31())
        rows.Add(Me.__BuildControlTableRow33())
        rows.Add(Me.__BuildControlTableRow40())
        rows.Add(Me.__BuildControlTableRow42())
        rows.Add(Me.__BuildControlTableRow56())
        rows.Add(Me.__BuildControl__control151())
    End Sub
End Class
End Namespace
