Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class admin_zestawienia_aspx
        Inherits torravan.zestawienia

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal __ctrl As TableCellCollection)
            Dim firstCell As TableCell = __BuildControl__control93()
            __ctrl.Add(firstCell)
            Dim secondCell As TableCell = __BuildControl__control102()
            __ctrl.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As TableRow
            Dim row As TableRow = New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control92(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As TableCell
            Dim cell As TableCell = New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control115(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control116()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As TableRow
            Dim row As TableRow = New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control115(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control120(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "GridPager"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "DATA_SESJI"
            field.HeaderText = "Data"
            field.SortExpression = "DATA_SESJI"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control124(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control123() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "NUMER_IP"
            field.HeaderText = "Adres IP"
            field.SortExpression = "NUMER_IP"
            __BuildControl__control124(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As LinkButton
            Dim link As LinkButton = New LinkButton()
            link.TemplateControl = Me
            link.ApplyStyleSheetSkin(Me)
            link.ID = "lbIdSesji"
            AddHandler link.DataBinding, AddressOf Me.__DataBinding__control127
            Return link
        End Function

        Public Sub __DataBinding__control127(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As LinkButton = CType(sender, LinkButton)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = Convert.ToString(Me.Eval("ID_SESJI"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control126(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim link As LinkButton = __BuildControl__control127()
            parser.AddParsedSubObject(link)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control125() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control126), Nothing)
            field.HeaderText = "Nr sesji"
            field.SortExpression = "ID_SESJI"
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control129(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "UZYTKOWNIK"
            field.HeaderText = "Użytkownik"
            field.SortExpression = "UZYTKOWNIK"
            __BuildControl__control129(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control131(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "FIRMA"
            field.HeaderText = "Firma"
            field.SortExpression = "FIRMA"
            __BuildControl__control131(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control133(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "NUMER_ZAM"
            field.HeaderText = "Numer zam."
            field.SortExpression = "NUMER_ZAM"
            __BuildControl__control133(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control135(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control134() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "AKTYWNA"
            field.HeaderText = "Aktywna"
            field.SortExpression = "AKTYWNA"
            __BuildControl__control135(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control121(ByVal __ctrl As DataControlFieldCollection)
            Dim dateField As BoundField = __BuildControl__control122()
            __ctrl.Add(dateField)
            Dim ipField As BoundField = __BuildControl__control123()
            __ctrl.Add(ipField)
            Dim sessionField As TemplateField = __BuildControl__control125()
            __ctrl.Add(sessionField)
            Dim userField As BoundField = __BuildControl__control128()
            __ctrl.Add(userField)
            Dim companyField As BoundField = __BuildControl__control130()
            __ctrl.Add(companyField)
            Dim orderField As BoundField = __BuildControl__control132()
            __ctrl.Add(orderField)
            Dim activeField As BoundField = __BuildControl__control134()
            __ctrl.Add(activeField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgvHistoriaSesji() As GridView
            Dim grid As GridView = New GridView()
            gvHistoriaSesji = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "gvHistoriaSesji"
            grid.GridLines = GridLines.None
            grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
            grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
            grid.CssClass = "Grid0b"
            grid.AutoGenerateColumns = False
            grid.AllowSorting = True
            grid.AllowPaging = True
            Dim keys As String() = New String(0) {}
            keys(0) = "ID_SESJI"
            grid.DataKeyNames = keys
            __BuildControl__control120(grid.PagerStyle)
            __BuildControl__control121(grid.Columns)
            RemoveHandler grid.PageIndexChanging, AddressOf Me.gvHistoriaSesji_PageIndexChanging
            AddHandler grid.PageIndexChanging, AddressOf Me.gvHistoriaSesji_PageIndexChanging
            RemoveHandler grid.Sorting, AddressOf Me.gvHistoriaSesji_Sorting
            AddHandler grid.Sorting, AddressOf Me.gvHistoriaSesji_Sorting
            Return grid
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As TableCell
            Dim cell As TableCell = New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Dim grid As GridView = __BuildControlgvHistoriaSesji()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(grid)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control118(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control119()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As TableRow
            Dim row As TableRow = New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control118(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As TableRowCollection)
            Dim firstRow As TableRow = __BuildControl__control91()
            __ctrl.Add(firstRow)
            Dim spacerRow As TableRow = __BuildControl__control114()
            __ctrl.Add(spacerRow)
            Dim gridRow As TableRow = __BuildControl__control117()
            __ctrl.Add(gridRow)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTable2() As Table
            Dim tbl As Table = New Table()
            Table2 = tbl
            tbl.ApplyStyleSheetSkin(Me)
            tbl.ID = "Table2"
            __BuildControl__control90(tbl.Rows)
            Return tbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlvHistoriaSesji() As View
            Dim vw As View = New View()
            vHistoriaSesji = vw
            vw.ID = "vHistoriaSesji"
            Dim parser As IParserAccessor = vw
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18700, 350, False))
            Dim tbl As Table = __BuildControlTable2()
            parser.AddParsedSubObject(tbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return vw
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcpeKoszyki() As AjaxControlToolkit.CollapsiblePanelExtender
            Dim extender As AjaxControlToolkit.CollapsiblePanelExtender = New AjaxControlToolkit.CollapsiblePanelExtender()
            cpeKoszyki = extender
            extender.ApplyStyleSheetSkin(Me)
            extender.ID = "cpeKoszyki"
            extender.Collapsed = True
            extender.SuppressPostBack = True
            extender.ExpandControlID = "p1Koszyki"
            extender.CollapseControlID = "p1Koszyki"
            extender.TargetControlID = "p2Koszyki"
            extender.CollapsedText = "Pokaż filtry"
            extender.TextLabelID = "Label3"
            extender.ExpandedText = "Ukryj filtry"
            extender.ImageControlID = "Image3"
            extender.CollapsedImage = "~/Obrazki/rozwin.gif"
            extender.ExpandedImage = "~/Obrazki/zwin.gif"
            Return extender
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage3() As Image
            Dim img As Image = New Image()
            Image3 = img
            img.ApplyStyleSheetSkin(Me)
            img.ID = "Image3"
            img.ImageUrl = "~/Obrazki/zwin.gif"
            Return img
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel3() As Label
            Dim lbl As Label = New Label()
            Label3 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label3"
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlp1Koszyki() As Panel
            Dim pnl As Panel = New Panel()
            p1Koszyki = pnl
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "p1Koszyki"
            pnl.CssClass = "pNaglowek"
            Dim parser As IParserAccessor = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim img As Image = __BuildControlImage3()
            parser.AddParsedSubObject(img)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                "))
            Dim lbl As Label = __BuildControlLabel3()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return pnl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbfiltrKoszyki() As TextBox
            Dim txt As TextBox = New TextBox()
            tbfiltrKoszyki = txt
            txt.ApplyStyleSheetSkin(Me)
            txt.ID = "tbfiltrKoszyki"
            txt.Width = New Unit(150.0R, UnitType.Pixel)
            txt.CssClass = "textBoxText"
            Return txt
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbOdKoszyki() As TextBox
            Dim txt As TextBox = New TextBox()
            tbOdKoszyki = txt
            txt.ApplyStyleSheetSkin(Me)
            txt.ID = "tbOdKoszyki"
            txt.Width = New Unit(75.0R, UnitType.Pixel)
            txt.CssClass = "textBoxText"
            txt.Enabled = True
            Return txt
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlibtnK1() As Image
            Dim img As Image = New Image()
            ibtnK1 = img
            img.ApplyStyleSheetSkin(Me)
            img.ID = "ibtnK1"
            img.CssClass = "ibtn"
            img.ImageUrl = "~/Obrazki/Calendar.png"
            Return img
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcalendarK1() As AjaxControlToolkit.CalendarExtender
            Dim calendar As AjaxControlToolkit.CalendarExtender = New AjaxControlToolkit.CalendarExtender()
            calendarK1 = calendar
            calendar.ApplyStyleSheetSkin(Me)
            calendar.ID = "calendarK1"
            calendar.TargetControlID = "tbOdKoszyki"
            calendar.Format = "yyyy.MM.dd"
            calendar.PopupButtonID = "ibtnK1"
            Return calendar
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbDoKoszyki() As TextBox
            Dim txt As TextBox = New TextBox()
            tbDoKoszyki = txt
            txt.ApplyStyleSheetSkin(Me)
            txt.ID = "tbDoKoszyki"
            txt.Width = New Unit(75.0R, UnitType.Pixel)
            txt.CssClass = "textBoxText"
            txt.Enabled = True
            Return txt
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlibtnK2() As Image
            Dim img As Image = New Image()
            ibtnK2 = img
            img.ApplyStyleSheetSkin(Me)
            img.ID = "ibtnK2"
            img.CssClass = "ibtn"
            img.ImageUrl = "~/Obrazki/Calendar.png"
            Return img
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcalendarK2() As AjaxControlToolkit.CalendarExtender
            Dim calendar As AjaxControlToolkit.CalendarExtender = New AjaxControlToolkit.CalendarExtender()
            calendarK2 = calendar
            calendar.ApplyStyleSheetSkin(Me)
            calendar.ID = "calendarK2"
            calendar.TargetControlID = "tbDoKoszyki"
            calendar.Format = "yyyy.MM.dd"
            calendar.PopupButtonID = "ibtnK2"
            Return calendar
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldlStatusKoszyki() As DropDownList
            Dim list As DropDownList = New DropDownList()
            dlStatusKoszyki = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "dlStatusKoszyki"
            list.CssClass = "ddlist1"
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbFiltrujKoszyki() As Button
            Dim btn As Button = New Button()
            bFiltrujKoszyki = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bFiltrujKoszyki"
            btn.Text = "Filtruj"
            btn.CssClass = "but1"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbCzyscFKoszyki() As Button
            Dim btn As Button = New Button()
            bCzyscFKoszyki = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bCzyscFKoszyki"
            btn.Text = "Czyść filtry"
            btn.CssClass = "but1"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlp2Koszyki() As Panel
            Dim pnl As Panel = New Panel()
            p2Koszyki = pnl
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "p2Koszyki"
            Dim parser As IParserAccessor = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Klient: " & vbCrLf & "                                "))
            Dim clientBox As TextBox = __BuildControltbfiltrKoszyki()
            parser.AddParsedSubObject(clientBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <br/><br/>" & vbCrLf & "                                Data od: "))
            Dim fromBox As TextBox = __BuildControltbOdKoszyki()
            parser.AddParsedSubObject(fromBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim fromImage As Image = __BuildControlibtnK1()
            parser.AddParsedSubObject(fromImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim fromCalendar As AjaxControlToolkit.CalendarExtender = __BuildControlcalendarK1()
            parser.AddParsedSubObject(fromCalendar)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                &nbsp;do:  "))
            Dim toBox As TextBox = __BuildControltbDoKoszyki()
            parser.AddParsedSubObject(toBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim toImage As Image = __BuildControlibtnK2()
            parser.AddParsedSubObject(toImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim toCalendar As AjaxControlToolkit.CalendarExtender = __BuildControlcalendarK2()
            parser.AddParsedSubObject(toCalendar)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                &nbsp;" & vbCrLf & "                                Status : " & vbCrLf & "                                "))
            Dim statusList As DropDownList = __BuildControldlStatusKoszyki()
            parser.AddParsedSubObject(statusList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <br/><br/>" & vbCrLf & "                                "))
            Dim filterButton As Button = __BuildControlbFiltrujKoszyki()
            parser.AddParsedSubObject(filterButton)
            parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                                "))
            Dim clearButton As Button = __BuildControlbCzyscFKoszyki()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                            "))
            Return pnl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control139() As TableCell
            Dim cell As TableCell = New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.VerticalAlign = VerticalAlign.Top
            cell.Width = New Unit(550.0R, UnitType.Pixel)
            cell.HorizontalAlign = HorizontalAlign.Left
            Dim extender As AjaxControlToolkit.CollapsiblePanelExtender = __BuildControlcpeKoszyki()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(extender)
            Dim headerPanel As Panel = __BuildControlp1Koszyki()
            parser.AddParsedSubObject(headerPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                                <br/>" & vbCrLf & "                            "))
            Dim filterPanel As Panel = __BuildControlp2Koszyki()
            parser.AddParsedSubObject(filterPanel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbUsunKoszyki() As TextBox
            Dim txt As TextBox = New TextBox()
            tbUsunKoszyki = txt
            txt.ApplyStyleSheetSkin(Me)
            txt.ID = "tbUsunKoszyki"
            txt.Width = New Unit(75.0R, UnitType.Pixel)
            txt.CssClass = "textBoxText"
            txt.Enabled = True
            Return txt
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgK3() As Image
            Dim img As Image = New Image()
            imgK3 = img
            img.ApplyStyleSheetSkin(Me)
            img.ID = "imgK3"
            img.CssClass = "ibtn"
            img.ImageUrl = "~/Obrazki/Calendar.png"
            Return img
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCalendarExtender3() As AjaxControlToolkit.CalendarExtender
            Dim calendar As AjaxControlToolkit.CalendarExtender = New AjaxControlToolkit.CalendarExtender()
            CalendarExtender3 = calendar
            calendar.ApplyStyleSheetSkin(Me)
            calendar.ID = "CalendarExtender3"
            calendar.TargetControlID = "tbUsunKoszyki"
            calendar.Format = "yyyy.MM.dd"
            calendar.PopupButtonID = "imgK3"
            Return calendar
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control144() As TableCell
            Dim cell As TableCell = New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Usuń wpisy do daty: " & vbCrLf & "                                "))
            Dim deleteBox As TextBox = __BuildControltbUsunKoszyki()
            parser.AddParsedSubObject(deleteBox)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                &nbsp;"))
            Dim deleteImage As Image = __BuildControlimgK3()
            parser.AddParsedSubObject(deleteImage)
            Dim deleteCalendar As AjaxControlToolkit.CalendarExtender = __BuildControlCalendarExtender3()
            parser.AddParsedSubObject(deleteCalendar)
            Return cell
        End Function
    End Class
End Namespace
