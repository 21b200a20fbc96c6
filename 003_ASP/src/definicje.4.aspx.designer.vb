Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits Global.torravan.Definicje

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control258() As Table
        Dim table As New Table()
        table.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control259(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell13() As TableCell
        Dim cell As New TableCell()
        Me.TableCell13 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell13"
        cell.CssClass = "tytul"
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Kategoria"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control272(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell13()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow10() As TableRow
        Dim row As New TableRow()
        Me.TableRow10 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow10"
        row.Width = New Unit(100.0, UnitType.Percentage)
        Me.__BuildControl__control272(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control271(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = Me.__BuildControlTableRow10()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable6() As Table
        Dim table As New Table()
        Me.Table6 = table
        table.TemplateControl = Me
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table6"
        table.Width = New Unit(100.0, UnitType.Percentage)
        Me.__BuildControl__control271(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltvKategorie() As TreeView
        Dim tree As New TreeView()
        Me.tvKategorie = tree
        tree.TemplateControl = Me
        tree.ApplyStyleSheetSkin(Me)
        tree.ID = "tvKategorie"
        tree.ShowLines = True
        tree.PopulateNodesFromClient = False
        tree.SelectedNodeStyle.CssClass = "selnode"
        tree.NodeStyle.CssClass = "node"
        tree.NodeWrap = True
        Return tree
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control270(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = DirectCast(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbTab))
        Dim table As Table = Me.__BuildControlTable6()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        Dim tree As TreeView = Me.__BuildControltvKategorie()
        parser.AddParsedSubObject(tree)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control274() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "tvKategorie"
        trigger.EventName = "TreeNodePopulate"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control273(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = Me.__BuildControl__control274()
        __ctrl.Add(trigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel3() As UpdatePanel
        Dim panel As New UpdatePanel()
        Me.UpdatePanel3 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control270))
        panel.ID = "UpdatePanel3"
        panel.UpdateMode = UpdatePanelUpdateMode.Conditional
        Me.__BuildControl__control273(panel.Triggers)
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control269() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Top
        Dim panel As UpdatePanel = Me.__BuildControlUpdatePanel3()
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control275() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Width = New Unit(20.0, UnitType.Pixel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell14() As TableCell
        Dim cell As New TableCell()
        Me.TableCell14 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell14"
        cell.CssClass = "tytul"
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Parametry filtrowania"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control277(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell14()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow11() As TableRow
        Dim row As New TableRow()
        Me.TableRow11 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow11"
        row.Width = New Unit(100.0, UnitType.Percentage)
        Me.__BuildControl__control277(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control276(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = Me.__BuildControlTableRow11()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable7() As Table
        Dim table As New Table()
        Me.Table7 = table
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table7"
        table.Width = New Unit(100.0, UnitType.Percentage)
        Me.__BuildControl__control276(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbPromo() As CheckBox
        Dim box As New CheckBox()
        Me.cbPromo = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "cbPromo"
        box.Text = "Tylko towary z ceną promocyjną"
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbWyprz() As CheckBox
        Dim box As New CheckBox()
        Me.cbWyprz = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "cbWyprz"
        box.Text = "Tylko wyprzedaże"
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbDostepne() As CheckBox
        Dim box As New CheckBox()
        Me.cbDostepne = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "cbDostepne"
        box.Text = "Tylko towary dostępne"
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbTylkoNowosci() As CheckBox
        Dim box As New CheckBox()
        Me.cbTylkoNowosci = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "cbTylkoNowosci"
        box.Text = "Tylko nowości"
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbTylkoPunkty() As CheckBox
        Dim box As New CheckBox()
        Me.cbTylkoPunkty = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "cbTylkoPunkty"
        box.Text = "Tylko towary punktowane"
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbRabaty() As CheckBox
        Dim box As New CheckBox()
        Me.cbRabaty = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "cbRabaty"
        box.Text = "Tylko towary z rabatem"
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell17() As TableCell
        Dim cell As New TableCell()
        Me.TableCell17 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell17"
        cell.VerticalAlign = VerticalAlign.Top
        Dim table As Table = Me.__BuildControlTable7()
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    <div>" & vbCrLf & vbTab & vbTab & "    "))
        Dim promoBox As CheckBox = Me.__BuildControlcbPromo()
        parser.AddParsedSubObject(promoBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & vbTab & "    <div>" & vbCrLf & vbTab & vbTab & "    "))
        Dim saleBox As CheckBox = Me.__BuildControlcbWyprz()
        parser.AddParsedSubObject(saleBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & "<div>" & vbCrLf & vbTab & vbTab & "    "))
        Dim availableBox As CheckBox = Me.__BuildControlcbDostepne()
        parser.AddParsedSubObject(availableBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div>" & vbCrLf & "            "))
        Dim newBox As CheckBox = Me.__BuildControlcbTylkoNowosci()
        parser.AddParsedSubObject(newBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div>" & vbCrLf & "            "))
        Dim pointsBox As CheckBox = Me.__BuildControlcbTylkoPunkty()
        parser.AddParsedSubObject(pointsBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        <div>" & vbCrLf & "            "))
        Dim discountBox As CheckBox = Me.__BuildControlcbRabaty()
        parser.AddParsedSubObject(discountBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control278() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.Width = New Unit(20.0, UnitType.Pixel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell30() As TableCell
        Dim cell As New TableCell()
        Me.TableCell30 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell30"
        cell.CssClass = "tytul"
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Domyślne pole wyszukiwania"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control281(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell30()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow27() As TableRow
        Dim row As New TableRow()
        Me.TableRow27 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow27"
        row.Width = New Unit(100.0, UnitType.Percentage)
        Me.__BuildControl__control281(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control280(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = Me.__BuildControlTableRow27()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable15() As Table
        Dim table As New Table()
        Me.Table15 = table
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table15"
        table.Width = New Unit(100.0, UnitType.Percentage)
        table.CellPadding = 0
        table.CellSpacing = 0
        Me.__BuildControl__control280(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlddlWyszukajPo() As DropDownList
        Dim list As New DropDownList()
        Me.ddlWyszukajPo = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "ddlWyszukajPo"
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell49() As TableCell
        Dim cell As New TableCell()
        Me.TableCell49 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell49"
        cell.CssClass = "tytul"
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Domyślny wyszukiwany tekst "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control283(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell49()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow36() As TableRow
        Dim row As New TableRow()
        Me.TableRow36 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow36"
        row.Width = New Unit(100.0, UnitType.Percentage)
        Me.__BuildControl__control283(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control282(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = Me.__BuildControlTableRow36()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable18() As Table
        Dim table As New Table()
        Me.Table18 = table
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table18"
        table.Width = New Unit(100.0, UnitType.Percentage)
        Me.__BuildControl__control282(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbWyszukajPo() As TextBox
        Dim box As New TextBox()
        Me.tbWyszukajPo = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbWyszukajPo"
        box.MaxLength = 50
        box.Width = New Unit(135.0, UnitType.Pixel)
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control279() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Top
        Dim fieldTable As Table = Me.__BuildControlTable15()
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(fieldTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & "    &nbsp;    "))
        Dim list As DropDownList = Me.__BuildControlddlWyszukajPo()
        parser.AddParsedSubObject(list)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <br /><br />    " & vbCrLf & "    "))
        Dim textTable As Table = Me.__BuildControlTable18()
        parser.AddParsedSubObject(textTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "&nbsp;&nbsp;" & vbCrLf & "        "))
        Dim box As TextBox = Me.__BuildControltbWyszukajPo()
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control268(ByVal __ctrl As TableCellCollection)
        Dim categoryCell As TableCell = Me.__BuildControl__control269()
        __ctrl.Add(categoryCell)
        Dim firstSpacer As TableCell = Me.__BuildControl__control275()
        __ctrl.Add(firstSpacer)
        Dim filterCell As TableCell = Me.__BuildControlTableCell17()
        __ctrl.Add(filterCell)
        Dim secondSpacer As TableCell = Me.__BuildControl__control278()
        __ctrl.Add(secondSpacer)
        Dim searchCell As TableCell = Me.__BuildControl__control279()
        __ctrl.Add(searchCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow14() As TableRow
        Dim row As New TableRow()
        Me.TableRow14 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow14"
        Me.__BuildControl__control268(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell18() As TableCell
        Dim cell As New TableCell()
        Me.TableCell18 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell18"
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control284(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell18()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow15() As TableRow
        Dim row As New TableRow()
        Me.TableRow15 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow15"
        row.Height = New Unit(3.0, UnitType.Pixel)
        Me.__BuildControl__control284(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbZapiszFiltry() As Button
        Dim button As New Button()
        Me.bZapiszFiltry = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "bZapiszFiltry"
        button.Text = "Zapisz"
        button.CssClass = "but1"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell19() As TableCell
        Dim cell As New TableCell()
        Me.TableCell19 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell19"
        Dim button As Button = Me.__BuildControlbZapiszFiltry()
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp;" & vbCrLf & "        "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control285(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell19()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow16() As TableRow
        Dim row As New TableRow()
        Me.TableRow16 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow16"
        Me.__BuildControl__control285(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllStartoweFiltryInfo() As Label
        Dim label As New Label()
        Me.lStartoweFiltryInfo = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lStartoweFiltryInfo"
        label.Text = ""
        label.CssClass = "error"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell48() As TableCell
        Dim cell As New TableCell()
        Me.TableCell48 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell48"
        Dim label As Label = Me.__BuildControllStartoweFiltryInfo()
        Dim parser As IParserAccessor = DirectCast(cell, IParserAccessor)
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control286(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell48()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow34() As TableRow
        Dim row As New TableRow()
        Me.TableRow34 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow34"
        Me.__BuildControl__control286(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control267(ByVal __ctrl As TableRowCollection)
        Dim contentRow As TableRow = Me.__BuildControlTableRow14()
        __ctrl.Add(contentRow)
        Dim spacerRow As TableRow = Me.__BuildControlTableRow15()
        __ctrl.Add(spacerRow)
        Dim buttonRow As TableRow = Me.__BuildControlTableRow16()
        __ctrl.Add(buttonRow)
        Dim infoRow As TableRow = Me.__BuildControlTableRow34()
        __ctrl.Add(infoRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control266() As Table
        Dim table As New Table()
        table.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control267(table.Rows)
        Return table
    End Function

End Class
End Namespace
