Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits torravan.Definicje

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control357(ByVal cells As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell38()
        cells.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control358()
        cells.Add(cell2)
        Dim cell3 As TableCell = __BuildControlTableCell39()
        cells.Add(cell3)
        Dim cell4 As TableCell = __BuildControlTableCell44()
        cells.Add(cell4)
        Dim cell5 As TableCell = __BuildControlTableCell37()
        cells.Add(cell5)
        Dim cell6 As TableCell = __BuildControlTableCell46()
        cells.Add(cell6)
        Dim cell7 As TableCell = __BuildControl__control359()
        cells.Add(cell7)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow35() As TableRow
        Dim ctrl As New TableRow()
        TableRow35 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow35"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        __BuildControl__control357(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldlMagazyny() As DropDownList
        Dim ctrl As New DropDownList()
        dlMagazyny = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlMagazyny"
        ctrl.AutoPostBack = True
        ctrl.CssClass = "ddlist1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell40() As TableCell
        Dim ctrl As New TableCell()
        TableCell40 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell40"
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                        <br />" & vbCrLf & "                            "))
        Dim list As DropDownList = __BuildControldlMagazyny()
        parser.AddParsedSubObject(list)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell41() As TableCell
        Dim ctrl As New TableCell()
        TableCell41 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell41"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltvKategorieObslugaDrzewa() As TreeView
        Dim ctrl As New TreeView()
        tvKategorieObslugaDrzewa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tvKategorieObslugaDrzewa"
        ctrl.ShowLines = True
        ctrl.PopulateNodesFromClient = False
        ctrl.NodeWrap = True
        ctrl.SelectedNodeStyle.CssClass = "selnode"
        ctrl.NodeStyle.CssClass = "node"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell42() As TableCell
        Dim ctrl As New TableCell()
        TableCell42 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell42"
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                        <br />" & vbCrLf & vbTab & "                        "))
        Dim tree As TreeView = __BuildControltvKategorieObslugaDrzewa()
        parser.AddParsedSubObject(tree)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell45() As TableCell
        Dim ctrl As New TableCell()
        TableCell45 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell45"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbNazwaGalezi() As TextBox
        Dim ctrl As New TextBox()
        tbNazwaGalezi = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbNazwaGalezi"
        ctrl.Width = New Unit(200.0, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbCzyPodl() As CheckBox
        Dim ctrl As New CheckBox()
        cbCzyPodl = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbCzyPodl"
        ctrl.Text = "Czy podłączona ?"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbZapiszKat() As Button
        Dim ctrl As New Button()
        bZapiszKat = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bZapiszKat"
        ctrl.CssClass = "but1"
        ctrl.Text = "Zapisz"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell43() As TableCell
        Dim ctrl As New TableCell()
        TableCell43 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell43"
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                        <br />" & vbCrLf & vbTab & "                        Nazwa kategorii: <br />" & vbCrLf & "                            "))
        Dim nameBox As TextBox = __BuildControltbNazwaGalezi()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim connectedBox As CheckBox = __BuildControlcbCzyPodl()
        parser.AddParsedSubObject(connectedBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
        Dim saveButton As Button = __BuildControlbZapiszKat()
        parser.AddParsedSubObject(saveButton)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell47() As TableCell
        Dim ctrl As New TableCell()
        TableCell47 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell47"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbResetNazw() As Button
        Dim ctrl As New Button()
        bResetNazw = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bResetNazw"
        ctrl.CssClass = "but1"
        ctrl.Text = "Przywróc nazwy"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control362() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                        <br />" & vbCrLf & vbTab & "                        "))
        Dim resetButton As Button = __BuildControlbResetNazw()
        parser.AddParsedSubObject(resetButton)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control361(ByVal cells As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell40()
        cells.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell41()
        cells.Add(cell2)
        Dim cell3 As TableCell = __BuildControlTableCell42()
        cells.Add(cell3)
        Dim cell4 As TableCell = __BuildControlTableCell45()
        cells.Add(cell4)
        Dim cell5 As TableCell = __BuildControlTableCell43()
        cells.Add(cell5)
        Dim cell6 As TableCell = __BuildControlTableCell47()
        cells.Add(cell6)
        Dim cell7 As TableCell = __BuildControl__control362()
        cells.Add(cell7)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control360() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control361(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control356(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = __BuildControlTableRow35()
        rows.Add(row1)
        Dim row2 As TableRow = __BuildControl__control360()
        rows.Add(row2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable19() As Table
        Dim ctrl As New Table()
        Table19 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table19"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        __BuildControl__control356(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllKattreeError() As Label
        Dim ctrl As New Label()
        lKattreeError = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lKattreeError"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control355(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim table As Table = __BuildControlTable19()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "         "))
        Dim errorLabel As Label = __BuildControllKattreeError()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        " & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control364() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "tvKategorieObslugaDrzewa"
        trigger.EventName = "TreeNodeCheckChanged"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control363(ByVal triggers As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control364()
        triggers.Add(trigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel7() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel7 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control355))
        ctrl.ID = "UpdatePanel7"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        ctrl.ChildrenAsTriggers = True
        __BuildControl__control363(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell33() As TableCell
        Dim ctrl As New TableCell()
        TableCell33 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell33"
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divInfoDrzewo""></div>" & vbCrLf & "            "))
        Dim panel As UpdatePanel = __BuildControlUpdatePanel7()
        parser.AddParsedSubObject(panel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control354(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell33()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow30() As TableRow
        Dim ctrl As New TableRow()
        TableRow30 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow30"
        __BuildControl__control354(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell34() As TableCell
        Dim ctrl As New TableCell()
        TableCell34 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell34"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control365(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell34()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow31() As TableRow
        Dim ctrl As New TableRow()
        TableRow31 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow31"
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        __BuildControl__control365(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllInfo3() As Label
        Dim ctrl As New Label()
        lInfo3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo3"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control367(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim infoLabel As Label = __BuildControllInfo3()
        parser.AddParsedSubObject(infoLabel)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel8() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel8 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control367))
        ctrl.ID = "UpdatePanel8"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell35() As TableCell
        Dim ctrl As New TableCell()
        TableCell35 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell35"
        Dim panel As UpdatePanel = __BuildControlUpdatePanel8()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(panel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control366(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell35()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow32() As TableRow
        Dim ctrl As New TableRow()
        TableRow32 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow32"
        __BuildControl__control366(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell36() As TableCell
        Dim ctrl As New TableCell()
        TableCell36 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell36"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control368(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell36()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow33() As TableRow
        Dim ctrl As New TableRow()
        TableRow33 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow33"
        ctrl.Height = New Unit(10.0, UnitType.Pixel)
        __BuildControl__control368(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control352(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = __BuildControlTableRow29()
        rows.Add(row1)
        Dim row2 As TableRow = __BuildControlTableRow30()
        rows.Add(row2)
        Dim row3 As TableRow = __BuildControlTableRow31()
        rows.Add(row3)
        Dim row4 As TableRow = __BuildControlTableRow32()
        rows.Add(row4)
        Dim row5 As TableRow = __BuildControlTableRow33()
        rows.Add(row5)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable17() As Table
        Dim ctrl As New Table()
        Table17 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table17"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Left
        ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        __BuildControl__control352(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpObslugaDrzewa() As Panel
        Dim ctrl As New Panel()
        pObslugaDrzewa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pObslugaDrzewa"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab))
        Dim headerTable As Table = __BuildControlTable16()
        parser.AddParsedSubObject(headerTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab))
        Dim mainTable As Table = __BuildControlTable17()
        parser.AddParsedSubObject(mainTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control344() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim extender As AjaxControlToolkit.CollapsiblePanelExtender = __BuildControlcpeObslugaDrzewa()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(extender)
        Dim headerPanel As Panel = __BuildControlpNObslugaDrzewa()
        parser.AddParsedSubObject(headerPanel)
        Dim bodyPanel As Panel = __BuildControlpObslugaDrzewa()
        parser.AddParsedSubObject(bodyPanel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control343(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control344()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control342() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control343(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control340(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = __BuildControlTableRow28()
        rows.Add(row1)
        Dim row2 As TableRow = __BuildControl__control342()
        rows.Add(row2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable112() As Table
        Dim ctrl As New Table()
        Table112 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table112"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.Width = New Unit(980.0, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        __BuildControl__control340(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell52() As TableCell
        Dim ctrl As New TableCell()
        TableCell52 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell52"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<hr />" & vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control370(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell52()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow38() As TableRow
        Dim ctrl As New TableRow()
        TableRow38 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow38"
        __BuildControl__control370(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcpeMetatagi() As AjaxControlToolkit.CollapsiblePanelExtender
        Dim ctrl As New AjaxControlToolkit.CollapsiblePanelExtender()
        cpeMetatagi = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cpeMetatagi"
        ctrl.Collapsed = True
        ctrl.SuppressPostBack = True
        ctrl.ExpandControlID = "pMetatagiCol"
        ctrl.CollapseControlID = "pMetatagiCol"
        ctrl.TargetControlID = "pMetatagiExp"
        ctrl.CollapsedText = "Metatagi"
        ctrl.TextLabelID = "LabelMeta"
        ctrl.ExpandedText = "Metatagi"
        ctrl.ImageControlID = "ImageMeta"
        ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlImageMeta() As Image
        Dim ctrl As New Image()
        ImageMeta = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ImageMeta"
        ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

End Class
End Namespace
