Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep

    <DebuggerNonUserCode()>
    Private Function __BuildControldlMagazyny() As DropDownList
        Dim ctrl As New DropDownList()
        dlMagazyny = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlMagazyny"
        ctrl.AutoPostBack = True
        ctrl.CssClass = "ddlist1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim magazyny As DropDownList = __BuildControldlMagazyny()
        parser.AddParsedSubObject(magazyny)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lbOproznij"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(triggers As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control58()
        triggers.Add(trigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlupMagazyny() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        upMagazyny = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control56))
        ctrl.ID = "upMagazyny"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        __BuildControl__control57(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim panel As UpdatePanel = __BuildControlupMagazyny()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control55()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control54(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control61()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control60(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllSzukajPo() As Label
        Dim ctrl As New Label()
        lSzukajPo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lSzukajPo"
        ctrl.Text = "Wyszukaj według:"
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim label As Label = __BuildControllSzukajPo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control64()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control63(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldlSzukajPo() As DropDownList
        Dim ctrl As New DropDownList()
        dlSzukajPo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlSzukajPo"
        ctrl.CssClass = "ddlist1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim list As DropDownList = __BuildControldlSzukajPo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control67()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control66(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbWyszukaj() As TextBox
        Dim ctrl As New TextBox()
        tbWyszukaj = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbWyszukaj"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        ctrl.Width = New Unit(135.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender1() As FilteredTextBoxExtender
        Dim ctrl As New FilteredTextBoxExtender()
        FilteredTextBoxExtender1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender1"
        ctrl.TargetControlID = "tbWyszukaj"
        ctrl.FilterMode = FilterModes.InvalidChars
        ctrl.FilterType = FilterTypes.Custom Or FilterTypes.Numbers Or FilterTypes.UppercaseLetters Or FilterTypes.LowercaseLetters
        ctrl.InvalidChars = "'%"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbTab & "    " & vbCrLf & "    " & vbTab & vbTab & vbTab & "        "))
        Dim textBox As TextBox = __BuildControltbWyszukaj()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                        "))
        Dim extender As FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender1()
        parser.AddParsedSubObject(extender)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel4() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel4 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control71))
        ctrl.ID = "UpdatePanel4"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim panel As UpdatePanel = __BuildControlUpdatePanel4()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control70()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control69(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control73(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control74()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control73(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As ListItem
        Dim item As New ListItem()
        item.Text = "; - średnik"
        item.Value = ";"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As ListItem
        Dim item As New ListItem()
        item.Text = "| - pionowa kreska"
        item.Value = "|"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As ListItem
        Dim item As New ListItem()
        item.Text = ", - przecinek"
        item.Value = ","
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(items As ListItemCollection)
        Dim semicolon As ListItem = __BuildControl__control83()
        items.Add(semicolon)
        Dim pipe As ListItem = __BuildControl__control84()
        items.Add(pipe)
        Dim comma As ListItem = __BuildControl__control85()
        items.Add(comma)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlddlSeparator() As DropDownList
        Dim ctrl As New DropDownList()
        ddlSeparator = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlSeparator"
        __BuildControl__control82(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As ListItem
        Dim item As New ListItem()
        item.Text = "Windows-1250"
        item.Value = "WINDOWS"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As ListItem
        Dim item As New ListItem()
        item.Text = "UTF-8"
        item.Value = "UTF"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(items As ListItemCollection)
        Dim windows As ListItem = __BuildControl__control87()
        items.Add(windows)
        Dim utf As ListItem = __BuildControl__control88()
        items.Add(utf)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlddlStronaKodowa() As DropDownList
        Dim ctrl As New DropDownList()
        ddlStronaKodowa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlStronaKodowa"
        __BuildControl__control86(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbAnulujEksport() As Button
        Dim ctrl As New Button()
        bAnulujEksport = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bAnulujEksport"
        ctrl.Text = "Anuluj"
        ctrl.CssClass = "but1"
        ctrl.OnClientClick = "eksportToggle();return false;"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbEksport() As Button
        Dim ctrl As New Button()
        bEksport = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bEksport"
        ctrl.Text = "Zapisz"
        ctrl.CssClass = "but1"
        ctrl.OnClientClick = "eksportToggle();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control89(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbTab & "    "))
        Dim cancelButton As Button = __BuildControlbAnulujEksport()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & vbCrLf & "    " & vbTab & vbTab & vbTab & "       "))
        Dim exportButton As Button = __BuildControlbEksport()
        parser.AddParsedSubObject(exportButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = "bEksport"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control90(triggers As UpdatePanelTriggerCollection)
        Dim trigger As PostBackTrigger = __BuildControl__control91()
        triggers.Add(trigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel6() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel6 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control89))
        ctrl.ID = "UpdatePanel6"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Always
        __BuildControl__control90(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Middle
        cell.HorizontalAlign = HorizontalAlign.Center
        cell.BorderWidth = New Unit(1.0R, UnitType.Pixel)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <b>Eksport oferty do pliku według wybranych filtrów </b><br /><br />" & vbCrLf & "                        Wybierz separator pól w pliku: " & vbCrLf & "                            "))
        Dim separatorList As DropDownList = __BuildControlddlSeparator()
        parser.AddParsedSubObject(separatorList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <br /><br />" & vbCrLf & "                        Wybierz stronę kodową pliku: " & vbCrLf & "                            "))
        Dim codePageList As DropDownList = __BuildControlddlStronaKodowa()
        parser.AddParsedSubObject(codePageList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <br /><br /><br />" & vbCrLf & "                             "))
        Dim panel As UpdatePanel = __BuildControlUpdatePanel6()
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control81()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control80(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(rows As TableRowCollection)
        Dim row As TableRow = __BuildControl__control79()
        rows.Add(row)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable221() As Table
        Dim ctrl As New Table()
        Table221 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table221"
        ctrl.Width = New Unit(370.0R, UnitType.Pixel)
        ctrl.Height = New Unit(140.0R, UnitType.Pixel)
        ctrl.CssClass = "uprogress"
        __BuildControl__control78(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbPromo() As CheckBox
        Dim ctrl As New CheckBox()
        cbPromo = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbPromo"
        ctrl.Text = "Tylko promocje"
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbWyprz() As CheckBox
        Dim ctrl As New CheckBox()
        cbWyprz = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbWyprz"
        ctrl.Text = "Tylko wyprzedaże"
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbDostepne() As CheckBox
        Dim ctrl As New CheckBox()
        cbDostepne = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbDostepne"
        ctrl.Text = "Tylko towary dostępne"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbTylkoNowosci() As CheckBox
        Dim ctrl As New CheckBox()
        cbTylkoNowosci = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbTylkoNowosci"
        ctrl.Text = "Tylko nowości"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbTylkoPunkty() As CheckBox
        Dim ctrl As New CheckBox()
        cbTylkoPunkty = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbTylkoPunkty"
        ctrl.Text = "Tylko towary punktowane"
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbRabaty() As CheckBox
        Dim ctrl As New CheckBox()
        cbRabaty = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbRabaty"
        ctrl.Text = "Tylko towary z rabatem"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllOstatnieZakupy() As Label
        Dim ctrl As New Label()
        lOstatnieZakupy = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lOstatnieZakupy"
        ctrl.Text = "Pokaż towary kupowane w ciągu ostatnich"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbIlDniHist() As TextBox
        Dim ctrl As New TextBox()
        tbIlDniHist = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIlDniHist"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 4
        ctrl.Width = New Unit(30.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender2() As FilteredTextBoxExtender
        Dim ctrl As New FilteredTextBoxExtender()
        FilteredTextBoxExtender2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender2"
        ctrl.TargetControlID = "tbIlDniHist"
        ctrl.FilterMode = FilterModes.ValidChars
        ctrl.FilterType = FilterTypes.Numbers
        Return ctrl
    End Function

End Class
End Namespace
