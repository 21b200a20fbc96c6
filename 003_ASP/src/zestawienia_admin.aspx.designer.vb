Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class admin_zestawienia_aspx
        Inherits torravan.zestawienia
        Implements System.Web.SessionState.IRequiresSessionState

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "UZYTKOWNIK"
            ctrl.HeaderText = "Użytkownik"
            ctrl.SortExpression = "UZYTKOWNIK"
            Me.__BuildControl__control87(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control89(__ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "FIRMA"
            ctrl.HeaderText = "Firma"
            ctrl.SortExpression = "FIRMA"
            Me.__BuildControl__control89(ctrl.ItemStyle)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(__ctrl As DataControlFieldCollection)
            Dim field1 As BoundField = Me.__BuildControl__control83()
            __ctrl.Add(field1)
            Dim field2 As BoundField = Me.__BuildControl__control84()
            __ctrl.Add(field2)
            Dim field3 As BoundField = Me.__BuildControl__control86()
            __ctrl.Add(field3)
            Dim field4 As BoundField = Me.__BuildControl__control88()
            __ctrl.Add(field4)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgvAktywneSesje() As GridView
            Dim ctrl As New GridView()
            Me.gvAktywneSesje = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "gvAktywneSesje"
            ctrl.GridLines = GridLines.None
            ctrl.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
            ctrl.CssClass = "Grid0b"
            ctrl.AutoGenerateColumns = False
            ctrl.AllowSorting = True
            ctrl.AllowPaging = True
            Me.__BuildControl__control81(ctrl.PagerStyle)
            Me.__BuildControl__control82(ctrl.Columns)
            RemoveHandler ctrl.PageIndexChanging, AddressOf Me.gvAktywneSesje_PageIndexChanging
            AddHandler ctrl.PageIndexChanging, AddressOf Me.gvAktywneSesje_PageIndexChanging
            RemoveHandler ctrl.Sorting, AddressOf Me.gvAktywneSesje_Sorting
            AddHandler ctrl.Sorting, AddressOf Me.gvAktywneSesje_Sorting
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlvAktywneSesje() As View
            Dim ctrl As New View()
            Me.vAktywneSesje = ctrl
            ctrl.ID = "vAktywneSesje"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18175, 525, False))
            Dim grid As GridView = Me.__BuildControlgvAktywneSesje()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcpeFiltrNumeruH() As AjaxControlToolkit.CollapsiblePanelExtender
            Dim ctrl As New AjaxControlToolkit.CollapsiblePanelExtender()
            Me.cpeFiltrNumeruH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cpeFiltrNumeruH"
            ctrl.Collapsed = True
            ctrl.SuppressPostBack = True
            ctrl.ExpandControlID = "pNFiltrNumeruH"
            ctrl.CollapseControlID = "pNFiltrNumeruH"
            ctrl.TargetControlID = "pFiltrNumeruH"
            ctrl.CollapsedText = "Pokaż filtry"
            ctrl.TextLabelID = "Label1"
            ctrl.ExpandedText = "Ukryj filtry"
            ctrl.ImageControlID = "Image1"
            ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
            ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As Image
            Dim ctrl As New Image()
            Me.Image1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image1"
            ctrl.ImageUrl = "~/Obrazki/zwin.gif"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As Label
            Dim ctrl As New Label()
            Me.Label1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpNFiltrNumeruH() As Panel
            Dim ctrl As New Panel()
            Me.pNFiltrNumeruH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "pNFiltrNumeruH"
            ctrl.CssClass = "pNaglowek"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim img As Image = Me.__BuildControlImage1()
            parser.AddParsedSubObject(img)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                        "))
            Dim lbl As Label = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As ListItem
            Dim item As New ListItem()
            item.Text = "Użytkownik"
            item.Value = "UZYTKOWNIK"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As ListItem
            Dim item As New ListItem()
            item.Text = "Firma"
            item.Value = "FIRMA"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As ListItem
            Dim item As New ListItem()
            item.Text = "Adres IP"
            item.Value = "NUMER_IP"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control94(__ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control95()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control96()
            __ctrl.Add(item2)
            Dim item3 As ListItem = Me.__BuildControl__control97()
            __ctrl.Add(item3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldlFiltrZamH() As DropDownList
            Dim ctrl As New DropDownList()
            Me.dlFiltrZamH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlFiltrZamH"
            ctrl.CssClass = "ddlist1"
            Me.__BuildControl__control94(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbWyszukaj() As TextBox
            Dim ctrl As New TextBox()
            Me.tbWyszukaj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbWyszukaj"
            ctrl.Width = New Unit(150.0R, UnitType.Pixel)
            ctrl.CssClass = "textBoxText"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbData1H() As TextBox
            Dim ctrl As New TextBox()
            Me.tbData1H = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbData1H"
            ctrl.Width = New Unit(75.0R, UnitType.Pixel)
            ctrl.CssClass = "textBoxText"
            ctrl.Enabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgOdH() As Image
            Dim ctrl As New Image()
            Me.imgOdH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgOdH"
            ctrl.CssClass = "ibtn"
            ctrl.ImageUrl = "~/Obrazki/Calendar.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcalendar1H() As AjaxControlToolkit.CalendarExtender
            Dim ctrl As New AjaxControlToolkit.CalendarExtender()
            Me.calendar1H = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "calendar1H"
            ctrl.TargetControlID = "tbData1H"
            ctrl.Format = "yyyy.MM.dd"
            ctrl.PopupButtonID = "imgOdH"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbData2H() As TextBox
            Dim ctrl As New TextBox()
            Me.tbData2H = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbData2H"
            ctrl.Width = New Unit(75.0R, UnitType.Pixel)
            ctrl.CssClass = "textBoxText"
            ctrl.Enabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgDoH() As Image
            Dim ctrl As New Image()
            Me.imgDoH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDoH"
            ctrl.CssClass = "ibtn"
            ctrl.ImageUrl = "~/Obrazki/Calendar.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcalendar2H() As AjaxControlToolkit.CalendarExtender
            Dim ctrl As New AjaxControlToolkit.CalendarExtender()
            Me.calendar2H = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "calendar2H"
            ctrl.TargetControlID = "tbData2H"
            ctrl.Format = "yyyy.MM.dd"
            ctrl.PopupButtonID = "imgDoH"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As ListItem
            Dim item As New ListItem()
            item.Text = "Wszystkie"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As ListItem
            Dim item As New ListItem()
            item.Text = "TAK"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As ListItem
            Dim item As New ListItem()
            item.Text = "NIE"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(__ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control99()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control100()
            __ctrl.Add(item2)
            Dim item3 As ListItem = Me.__BuildControl__control101()
            __ctrl.Add(item3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldlAktywne() As DropDownList
            Dim ctrl As New DropDownList()
            Me.dlAktywne = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlAktywne"
            ctrl.CssClass = "ddlist1"
            Me.__BuildControl__control98(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbFiltrujH() As Button
            Dim ctrl As New Button()
            Me.bFiltrujH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bFiltrujH"
            ctrl.Text = "Filtruj"
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbResetujH() As Button
            Dim ctrl As New Button()
            Me.bResetujH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bResetujH"
            ctrl.Text = "Czyść filtry"
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHidden1() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.Hidden1 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "Hidden1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlpFiltrNumeruH() As Panel
            Dim ctrl As New Panel()
            Me.pFiltrNumeruH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "pFiltrNumeruH"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim filterList As DropDownList = Me.__BuildControldlFiltrZamH()
            parser.AddParsedSubObject(filterList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim searchBox As TextBox = Me.__BuildControltbWyszukaj()
            parser.AddParsedSubObject(searchBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <br/><br/>" & vbCrLf & "                        Data od: "))
            Dim dateFromBox As TextBox = Me.__BuildControltbData1H()
            parser.AddParsedSubObject(dateFromBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim dateFromImage As Image = Me.__BuildControlimgOdH()
            parser.AddParsedSubObject(dateFromImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim dateFromCalendar As AjaxControlToolkit.CalendarExtender = Me.__BuildControlcalendar1H()
            parser.AddParsedSubObject(dateFromCalendar)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        &nbsp;do:  "))
            Dim dateToBox As TextBox = Me.__BuildControltbData2H()
            parser.AddParsedSubObject(dateToBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim dateToImage As Image = Me.__BuildControlimgDoH()
            parser.AddParsedSubObject(dateToImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim dateToCalendar As AjaxControlToolkit.CalendarExtender = Me.__BuildControlcalendar2H()
            parser.AddParsedSubObject(dateToCalendar)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        &nbsp;" & vbCrLf & "                        Aktywne : " & vbCrLf & "                        "))
            Dim activeList As DropDownList = Me.__BuildControldlAktywne()
            parser.AddParsedSubObject(activeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <br/><br/>" & vbCrLf & "                     "))
            Dim filterButton As Button = Me.__BuildControlbFiltrujH()
            parser.AddParsedSubObject(filterButton)
            parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                     "))
            Dim resetButton As Button = Me.__BuildControlbResetujH()
            parser.AddParsedSubObject(resetButton)
            parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                     "))
            Dim hiddenField As HtmlInputHidden = Me.__BuildControlHidden1()
            parser.AddParsedSubObject(hiddenField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.VerticalAlign = VerticalAlign.Top
            ctrl.Width = New Unit(550.0R, UnitType.Pixel)
            Dim extender As AjaxControlToolkit.CollapsiblePanelExtender = Me.__BuildControlcpeFiltrNumeruH()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(extender)
            Dim headerPanel As Panel = Me.__BuildControlpNFiltrNumeruH()
            parser.AddParsedSubObject(headerPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                    <br/>" & vbCrLf & "                    "))
            Dim filterPanel As Panel = Me.__BuildControlpFiltrNumeruH()
            parser.AddParsedSubObject(filterPanel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbUsunHistorie() As TextBox
            Dim ctrl As New TextBox()
            Me.tbUsunHistorie = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbUsunHistorie"
            ctrl.Width = New Unit(75.0R, UnitType.Pixel)
            ctrl.CssClass = "textBoxText"
            ctrl.Enabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlimgUsunHistorie() As Image
            Dim ctrl As New Image()
            Me.imgUsunHistorie = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgUsunHistorie"
            ctrl.CssClass = "ibtn"
            ctrl.ImageUrl = "~/Obrazki/Calendar.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcalendarUH() As AjaxControlToolkit.CalendarExtender
            Dim ctrl As New AjaxControlToolkit.CalendarExtender()
            Me.calendarUH = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "calendarUH"
            ctrl.TargetControlID = "tbUsunHistorie"
            ctrl.Format = "yyyy.MM.dd"
            ctrl.PopupButtonID = "imgUsunHistorie"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Usuń wpisy  do daty: " & vbCrLf & "                            "))
            Dim dateBox As TextBox = Me.__BuildControltbUsunHistorie()
            parser.AddParsedSubObject(dateBox)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                            &nbsp;"))
            Dim dateImage As Image = Me.__BuildControlimgUsunHistorie()
            parser.AddParsedSubObject(dateImage)
            Dim dateCalendar As AjaxControlToolkit.CalendarExtender = Me.__BuildControlcalendarUH()
            parser.AddParsedSubObject(dateCalendar)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control106(__ctrl As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControl__control107()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control106(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbUsunHistorie() As Button
            Dim ctrl As New Button()
            Me.bUsunHistorie = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bUsunHistorie"
            ctrl.Text = "Usuń do daty"
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.HorizontalAlign = HorizontalAlign.Right
            Dim deleteButton As Button = Me.__BuildControlbUsunHistorie()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(deleteButton)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control109(__ctrl As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControl__control110()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control109(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllinfoHist() As Label
            Dim ctrl As New Label()
            Me.linfoHist = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "linfoHist"
            ctrl.Text = ""
            ctrl.CssClass = "error"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim infoLabel As Label = Me.__BuildControllinfoHist()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(infoLabel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control112(__ctrl As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControl__control113()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control111() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control112(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control104(__ctrl As TableRowCollection)
            Dim row1 As TableRow = Me.__BuildControl__control105()
            __ctrl.Add(row1)
            Dim row2 As TableRow = Me.__BuildControl__control108()
            __ctrl.Add(row2)
            Dim row3 As TableRow = Me.__BuildControl__control111()
            __ctrl.Add(row3)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As Table
            Dim ctrl As New Table()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control104(ctrl.Rows)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.VerticalAlign = VerticalAlign.Top
            ctrl.HorizontalAlign = HorizontalAlign.Right
            Dim innerTable As Table = Me.__BuildControl__control103()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(innerTable)
            Return ctrl
        End Function
    End Class
End Namespace
