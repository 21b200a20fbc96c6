Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class admin_zestawienia_aspx
    Inherits torravan.zestawienia
    Implements System.Web.SessionState.IRequiresSessionState

    <DebuggerNonUserCode()>
    Private Function __BuildControlpFiltrNumeru() As Panel
        Dim ctrl As New Panel()
        pFiltrNumeru = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pFiltrNumeru"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim filterList As DropDownList = __BuildControldlFiltrZam()
        parser.AddParsedSubObject(filterList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim numberBox As TextBox = __BuildControltbNumerZam()
        parser.AddParsedSubObject(numberBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <br/><br/>" & vbCrLf & "                                    Data od: "))
        Dim dateFromBox As TextBox = __BuildControltbData1()
        parser.AddParsedSubObject(dateFromBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim dateFromImage As Image = __BuildControlimgOd()
        parser.AddParsedSubObject(dateFromImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim dateFromCalendar As CalendarExtender = __BuildControlcalendar1()
        parser.AddParsedSubObject(dateFromCalendar)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    &nbsp;do:  "))
        Dim dateToBox As TextBox = __BuildControltbData2()
        parser.AddParsedSubObject(dateToBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim dateToImage As Image = __BuildControlimgDo()
        parser.AddParsedSubObject(dateToImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim dateToCalendar As CalendarExtender = __BuildControlcalendar2()
        parser.AddParsedSubObject(dateToCalendar)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    &nbsp;" & vbCrLf & "                                    Status : " & vbCrLf & "                                    "))
        Dim statusList As DropDownList = __BuildControldlStatus()
        parser.AddParsedSubObject(statusList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <br/><br/>" & vbCrLf & "                                 "))
        Dim filterButton As Button = __BuildControlbFiltruj()
        parser.AddParsedSubObject(filterButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                                 "))
        Dim resetButton As Button = __BuildControlbResetuj()
        parser.AddParsedSubObject(resetButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Top
        ctrl.Width = New Unit(550.0R, UnitType.Pixel)
        ctrl.HorizontalAlign = HorizontalAlign.Left
        Dim collapsible As CollapsiblePanelExtender = __BuildControlcpeFiltrNumeru()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(collapsible)
        Dim headerPanel As Panel = __BuildControlpNFiltrNumeru()
        parser.AddParsedSubObject(headerPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                                <br/>" & vbCrLf & "                                "))
        Dim filterPanel As Panel = __BuildControlpFiltrNumeru()
        parser.AddParsedSubObject(filterPanel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbUsunZamowienia() As TextBox
        Dim ctrl As New TextBox()
        tbUsunZamowienia = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbUsunZamowienia"
        ctrl.Width = New Unit(75.0R, UnitType.Pixel)
        ctrl.CssClass = "textBoxText"
        ctrl.Enabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgUsunZamowienia() As Image
        Dim ctrl As New Image()
        imgUsunZamowienia = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgUsunZamowienia"
        ctrl.CssClass = "ibtn"
        ctrl.ImageUrl = "~/Obrazki/Calendar.png"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcalendarUZ() As CalendarExtender
        Dim ctrl As New CalendarExtender()
        calendarUZ = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "calendarUZ"
        ctrl.TargetControlID = "tbUsunZamowienia"
        ctrl.Format = "yyyy.MM.dd"
        ctrl.PopupButtonID = "imgUsunZamowienia"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Usuń wpisy do daty: " & vbCrLf & "                                "))
        Dim dateBox As TextBox = __BuildControltbUsunZamowienia()
        parser.AddParsedSubObject(dateBox)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                &nbsp;"))
        Dim dateImage As Image = __BuildControlimgUsunZamowienia()
        parser.AddParsedSubObject(dateImage)
        Dim dateCalendar As CalendarExtender = __BuildControlcalendarUZ()
        parser.AddParsedSubObject(dateCalendar)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control52()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control51(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbUsunZaznaczone() As Button
        Dim ctrl As New Button()
        bUsunZaznaczone = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bUsunZaznaczone"
        ctrl.Text = "Usuń zaznaczone"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbUsunZamowienia() As Button
        Dim ctrl As New Button()
        bUsunZamowienia = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bUsunZamowienia"
        ctrl.Text = "Usuń do daty"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.HorizontalAlign = HorizontalAlign.Right
        Dim deleteSelectedButton As Button = __BuildControlbUsunZaznaczone()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(deleteSelectedButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                &nbsp;" & vbCrLf & "                                 "))
        Dim deleteToDateButton As Button = __BuildControlbUsunZamowienia()
        parser.AddParsedSubObject(deleteToDateButton)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control55()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control54(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllInfoZam() As Label
        Dim ctrl As New Label()
        lInfoZam = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfoZam"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim infoLabel As Label = __BuildControllInfoZam()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(infoLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control58()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control57(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As TableRowCollection)
        Dim dateRow As TableRow = __BuildControl__control50()
        __ctrl.Add(dateRow)
        Dim buttonRow As TableRow = __BuildControl__control53()
        __ctrl.Add(buttonRow)
        Dim infoRow As TableRow = __BuildControl__control56()
        __ctrl.Add(infoRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable3() As Table
        Dim ctrl As New Table()
        Table3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table3"
        __BuildControl__control49(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Top
        ctrl.HorizontalAlign = HorizontalAlign.Right
        Dim deleteTable As Table = __BuildControlTable3()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(deleteTable)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As TableCellCollection)
        Dim filterCell As TableCell = __BuildControl__control43()
        __ctrl.Add(filterCell)
        Dim deleteCell As TableCell = __BuildControl__control48()
        __ctrl.Add(deleteCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control42(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = __BuildControl__control41()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As Table
        Dim ctrl As New Table()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control40(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim innerTable As Table = __BuildControl__control39()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(innerTable)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control38()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control37(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control61()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control60(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As CheckBox
        Dim ctrl As New CheckBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbZamowienia"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim selectBox As CheckBox = __BuildControl__control69()
        parser.AddParsedSubObject(selectBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control68), Nothing)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As BoundField
        Dim field As New BoundField()
        field.DataField = "data"
        field.HeaderText = "Data"
        field.SortExpression = "data"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As BoundField
        Dim field As New BoundField()
        field.DataField = "numer"
        field.HeaderText = "Numer"
        field.SortExpression = "numer"
        __BuildControl__control72(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As BoundField
        Dim field As New BoundField()
        field.DataField = "uzytkownik"
        field.HeaderText = "Użytkownik"
        field.SortExpression = "uzytkownik"
        __BuildControl__control74(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As BoundField
        Dim field As New BoundField()
        field.DataField = "klient"
        field.HeaderText = "Klient"
        field.SortExpression = "klient"
        __BuildControl__control76(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As BoundField
        Dim field As New BoundField()
        field.DataField = "wartosc_brutto"
        field.HeaderText = "Wartość brutto"
        field.SortExpression = "wartosc_brutto"
        __BuildControl__control78(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As BoundField
        Dim field As New BoundField()
        field.DataField = "stan_realiz"
        field.HeaderText = "Stan realizacji"
        field.SortExpression = "stan_realiz"
        __BuildControl__control80(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As DataControlFieldCollection)
        Dim selectField As TemplateField = __BuildControl__control67()
        __ctrl.Add(selectField)
        Dim dateField As BoundField = __BuildControl__control70()
        __ctrl.Add(dateField)
        Dim numberField As BoundField = __BuildControl__control71()
        __ctrl.Add(numberField)
        Dim userField As BoundField = __BuildControl__control73()
        __ctrl.Add(userField)
        Dim clientField As BoundField = __BuildControl__control75()
        __ctrl.Add(clientField)
        Dim grossField As BoundField = __BuildControl__control77()
        __ctrl.Add(grossField)
        Dim stateField As BoundField = __BuildControl__control79()
        __ctrl.Add(stateField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgvZamowienia() As GridView
        Dim ctrl As New GridView()
        gvZamowienia = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "gvZamowienia"
        ctrl.GridLines = GridLines.None
        ctrl.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.CssClass = "Grid0b"
        ctrl.AutoGenerateColumns = False
        ctrl.AllowSorting = True
        ctrl.AllowPaging = True
        Dim keyNames(0) As String
        keyNames(0) = "id_zamowienia"
        ctrl.DataKeyNames = keyNames
        __BuildControl__control65(ctrl.PagerStyle)
        __BuildControl__control66(ctrl.Columns)
        RemoveHandler ctrl.PageIndexChanging, AddressOf Me.gvZamowienia_PageIndexChanging
        AddHandler ctrl.PageIndexChanging, AddressOf Me.gvZamowienia_PageIndexChanging
        RemoveHandler ctrl.Sorting, AddressOf Me.gvZamowienia_Sorting
        AddHandler ctrl.Sorting, AddressOf Me.gvZamowienia_Sorting
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim ordersGrid As GridView = __BuildControlgvZamowienia()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(ordersGrid)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control64()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control63(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As TableRowCollection)
        Dim filterRow As TableRow = __BuildControl__control36()
        __ctrl.Add(filterRow)
        Dim spacerRow As TableRow = __BuildControl__control59()
        __ctrl.Add(spacerRow)
        Dim gridRow As TableRow = __BuildControl__control62()
        __ctrl.Add(gridRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As Table
        Dim ctrl As New Table()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control35(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlvZamowienia() As View
        Dim ctrl As New View()
        vZamowienia = ctrl
        ctrl.ID = "vZamowienia"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17794, 381, False))
        Dim layoutTable As Table = __BuildControl__control34()
        parser.AddParsedSubObject(layoutTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As BoundField
        Dim field As New BoundField()
        field.DataField = "DATA_SESJI"
        field.HeaderText = "Data"
        field.SortExpression = "DATA_SESJI"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control85(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As BoundField
        Dim field As New BoundField()
        field.DataField = "NUMER_IP"
        field.HeaderText = "Adres IP"
        field.SortExpression = "NUMER_IP"
        __BuildControl__control85(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control87(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
    End Sub
End Class
End Namespace
