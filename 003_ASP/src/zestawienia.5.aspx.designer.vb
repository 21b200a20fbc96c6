Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class admin_zestawienia_aspx
    Inherits torravan.zestawienia

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgvAktywnoscUzytkownikow() As GridView
        Dim grid As New GridView()
        gvAktywnoscUzytkownikow = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvAktywnoscUzytkownikow"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.CssClass = "Grid0b"
        grid.AutoGenerateColumns = False
        grid.AllowSorting = True
        grid.AllowPaging = True
        __BuildControl__control177(grid.PagerStyle)
        __BuildControl__control178(grid.Columns)
        RemoveHandler grid.PageIndexChanging, AddressOf Me.gvAktywnoscUzytkownikow_PageIndexChanging
        AddHandler grid.PageIndexChanging, AddressOf Me.gvAktywnoscUzytkownikow_PageIndexChanging
        RemoveHandler grid.Sorting, AddressOf Me.gvAktywnoscUzytkownikow_Sorting
        AddHandler grid.Sorting, AddressOf Me.gvAktywnoscUzytkownikow_Sorting
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlvAktywnoscUzytkownikow() As View
        Dim view As New View()
        vAktywnoscUzytkownikow = view
        view.ID = "vAktywnoscUzytkownikow"
        Dim parser As IParserAccessor = view
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20225, 280, False))
        Dim grid As GridView = __BuildControlgvAktywnoscUzytkownikow()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return view
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcpeFiltrNumeruKlik() As CollapsiblePanelExtender
        Dim extender As New CollapsiblePanelExtender()
        cpeFiltrNumeruKlik = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "cpeFiltrNumeruKlik"
        extender.Collapsed = True
        extender.SuppressPostBack = True
        extender.ExpandControlID = "pNFiltrNumeruKlik"
        extender.CollapseControlID = "pNFiltrNumeruKlik"
        extender.TargetControlID = "pFiltrNumeruKlik"
        extender.CollapsedText = "Pokaż filtry"
        extender.TextLabelID = "Labelklik"
        extender.ExpandedText = "Ukryj filtry"
        extender.ImageControlID = "Imageklik"
        extender.CollapsedImage = "~/Obrazki/rozwin.gif"
        extender.ExpandedImage = "~/Obrazki/zwin.gif"
        Return extender
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImageklik() As System.Web.UI.WebControls.Image
        Dim img As New System.Web.UI.WebControls.Image()
        Imageklik = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Imageklik"
        img.ImageUrl = "~/Obrazki/zwin.gif"
        Return img
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabelklik() As Label
        Dim lbl As New Label()
        Labelklik = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Labelklik"
        lbl.Text = ""
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpNFiltrNumeruKlik() As Panel
        Dim pnl As New Panel()
        pNFiltrNumeruKlik = pnl
        pnl.ApplyStyleSheetSkin(Me)
        pnl.ID = "pNFiltrNumeruKlik"
        pnl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = pnl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim img As System.Web.UI.WebControls.Image = __BuildControlImageklik()
        parser.AddParsedSubObject(img)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                        "))
        Dim lbl As Label = __BuildControlLabelklik()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return pnl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlItemIndeksKatalogowy() As ListItem
        Dim item As New ListItem()
        item.Text = "Indeks katalogowy"
        item.Value = "INDEKS_KATALOGOWY"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlItemNazwa() As ListItem
        Dim item As New ListItem()
        item.Text = "Nazwa"
        item.Value = "NAZWA"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlItemIdMagazynu() As ListItem
        Dim item As New ListItem()
        item.Text = "Id magazynu"
        item.Value = "ID_MAGAZYNU"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlFiltrKlikalnoscItems(ByVal items As ListItemCollection)
        Dim itemIndeks As ListItem = __BuildControlItemIndeksKatalogowy()
        items.Add(itemIndeks)
        Dim itemNazwa As ListItem = __BuildControlItemNazwa()
        items.Add(itemNazwa)
        Dim itemMagazyn As ListItem = __BuildControlItemIdMagazynu()
        items.Add(itemMagazyn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldlFiltrKlikalnosc() As DropDownList
        Dim ddl As New DropDownList()
        dlFiltrKlikalnosc = ddl
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "dlFiltrKlikalnosc"
        ddl.CssClass = "ddlist1"
        __BuildControlFiltrKlikalnoscItems(ddl.Items)
        Return ddl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbWyszukajKlik() As TextBox
        Dim tb As New TextBox()
        tbWyszukajKlik = tb
        tb.ApplyStyleSheetSkin(Me)
        tb.ID = "tbWyszukajKlik"
        Dim width As New Unit(150.0, UnitType.Pixel)
        tb.Width = width
        tb.CssClass = "textBoxText"
        Return tb
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbData1Klik() As TextBox
        Dim tb As New TextBox()
        tbData1Klik = tb
        tb.ApplyStyleSheetSkin(Me)
        tb.ID = "tbData1Klik"
        Dim width As New Unit(75.0, UnitType.Pixel)
        tb.Width = width
        tb.CssClass = "textBoxText"
        tb.Enabled = True
        Return tb
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgOdKlik() As System.Web.UI.WebControls.Image
        Dim img As New System.Web.UI.WebControls.Image()
        imgOdKlik = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "imgOdKlik"
        img.CssClass = "ibtn"
        img.ImageUrl = "~/Obrazki/Calendar.png"
        Return img
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcalendar1Klik() As CalendarExtender
        Dim cal As New CalendarExtender()
        calendar1Klik = cal
        cal.ApplyStyleSheetSkin(Me)
        cal.ID = "calendar1Klik"
        cal.TargetControlID = "tbData1Klik"
        cal.Format = "yyyy.MM.dd"
        cal.PopupButtonID = "imgOdKlik"
        Return cal
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbData2Klik() As TextBox
        Dim tb As New TextBox()
        tbData2Klik = tb
        tb.ApplyStyleSheetSkin(Me)
        tb.ID = "tbData2Klik"
        Dim width As New Unit(75.0, UnitType.Pixel)
        tb.Width = width
        tb.CssClass = "textBoxText"
        tb.Enabled = True
        Return tb
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgDoKlik() As System.Web.UI.WebControls.Image
        Dim img As New System.Web.UI.WebControls.Image()
        imgDoKlik = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "imgDoKlik"
        img.CssClass = "ibtn"
        img.ImageUrl = "~/Obrazki/Calendar.png"
        Return img
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcalendar2Klik() As CalendarExtender
        Dim cal As New CalendarExtender()
        calendar2Klik = cal
        cal.ApplyStyleSheetSkin(Me)
        cal.ID = "calendar2Klik"
        cal.TargetControlID = "tbData2Klik"
        cal.Format = "yyyy.MM.dd"
        cal.PopupButtonID = "imgDoKlik"
        Return cal
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbFiltrujKlik() As Button
        Dim btn As New Button()
        bFiltrujKlik = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bFiltrujKlik"
        btn.Text = "Filtruj"
        btn.CssClass = "but1"
        Return btn
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbResetujKlik() As Button
        Dim btn As New Button()
        bResetujKlik = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bResetujKlik"
        btn.Text = "Czyść filtry"
        btn.CssClass = "but1"
        Return btn
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpFiltrNumeruKlik() As Panel
        Dim pnl As New Panel()
        pFiltrNumeruKlik = pnl
        pnl.ApplyStyleSheetSkin(Me)
        pnl.ID = "pFiltrNumeruKlik"
        Dim parser As IParserAccessor = pnl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim ddlFiltr As DropDownList = __BuildControldlFiltrKlikalnosc()
        parser.AddParsedSubObject(ddlFiltr)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim tbSzukaj As TextBox = __BuildControltbWyszukajKlik()
        parser.AddParsedSubObject(tbSzukaj)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <br/><br/>" & vbCrLf & "                        Data od: "))
        Dim tbOd As TextBox = __BuildControltbData1Klik()
        parser.AddParsedSubObject(tbOd)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim imgOd As System.Web.UI.WebControls.Image = __BuildControlimgOdKlik()
        parser.AddParsedSubObject(imgOd)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim calOd As CalendarExtender = __BuildControlcalendar1Klik()
        parser.AddParsedSubObject(calOd)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        &nbsp;do:  "))
        Dim tbDo As TextBox = __BuildControltbData2Klik()
        parser.AddParsedSubObject(tbDo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim imgDo As System.Web.UI.WebControls.Image = __BuildControlimgDoKlik()
        parser.AddParsedSubObject(imgDo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim calDo As CalendarExtender = __BuildControlcalendar2Klik()
        parser.AddParsedSubObject(calDo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        &nbsp;" & vbCrLf & "                        " & vbCrLf & "                        <br/><br/>" & vbCrLf & "                     "))
        Dim btnFiltruj As Button = __BuildControlbFiltrujKlik()
        parser.AddParsedSubObject(btnFiltruj)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                     "))
        Dim btnResetuj As Button = __BuildControlbResetujKlik()
        parser.AddParsedSubObject(btnResetuj)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "                     " & vbCrLf & "                    "))
        Return pnl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCellFiltryKlik() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Top
        Dim width As New Unit(550.0, UnitType.Pixel)
        cell.Width = width
        Dim extender As CollapsiblePanelExtender = __BuildControlcpeFiltrNumeruKlik()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(extender)
        Dim pnlNaglowek As Panel = __BuildControlpNFiltrNumeruKlik()
        parser.AddParsedSubObject(pnlNaglowek)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                    <br/>" & vbCrLf & "                    "))
        Dim pnlFiltr As Panel = __BuildControlpFiltrNumeruKlik()
        parser.AddParsedSubObject(pnlFiltr)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllInfoKlik() As Label
        Dim lbl As New Label()
        lInfoKlik = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lInfoKlik"
        lbl.Text = ""
        lbl.CssClass = "error"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCellInfoKlik() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Top
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim lbl As Label = __BuildControllInfoKlik()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTable6Row1Cells(ByVal cells As TableCellCollection)
        Dim cellFiltry As TableCell = __BuildControlCellFiltryKlik()
        cells.Add(cellFiltry)
        Dim cellInfo As TableCell = __BuildControlCellInfoKlik()
        cells.Add(cellInfo)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable6Row1() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControlTable6Row1Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCellOdstep() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTable6Row2Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlCellOdstep()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable6Row2() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Dim height As New Unit(10.0, UnitType.Pixel)
        row.Height = height
        __BuildControlTable6Row2Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlKlikalnoscPagerStyle(ByVal style As TableItemStyle)
        style.CssClass = "GridPager"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColIndeksKatalogowy() As BoundField
        Dim field As New BoundField()
        field.DataField = "INDEKS_KATALOGOWY"
        field.HeaderText = "Indeks kat."
        field.SortExpression = "INDEKS_KATALOGOWY"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlColNazwaItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColNazwa() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA"
        field.HeaderText = "Nazwa art."
        field.SortExpression = "NAZWA"
        __BuildControlColNazwaItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlColIdMagazynuItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColIdMagazynu() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_MAGAZYNU"
        field.HeaderText = "Id mag."
        field.SortExpression = "ID_MAGAZYNU"
        __BuildControlColIdMagazynuItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlColMinCzasItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColMinCzas() As BoundField
        Dim field As New BoundField()
        field.DataField = "MIN_CZAS"
        field.HeaderText = "Pierwsze"
        field.SortExpression = "MIN_CZAS"
        __BuildControlColMinCzasItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlColMaxCzasItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColMaxCzas() As BoundField
        Dim field As New BoundField()
        field.DataField = "MAX_CZAS"
        field.HeaderText = "Ostatnie"
        field.SortExpression = "MAX_CZAS"
        __BuildControlColMaxCzasItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlColKlikniecaItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColKlikniecia() As BoundField
        Dim field As New BoundField()
        field.DataField = "KLIKNIECIA"
        field.HeaderText = "Kliknięcia"
        field.SortExpression = "KLIKNIECIA"
        __BuildControlColKlikniecaItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlKlikalnoscColumns(ByVal columns As DataControlFieldCollection)
        Dim colIndeks As BoundField = __BuildControlColIndeksKatalogowy()
        columns.Add(colIndeks)
        Dim colNazwa As BoundField = __BuildControlColNazwa()
        columns.Add(colNazwa)
        Dim colMagazyn As BoundField = __BuildControlColIdMagazynu()
        columns.Add(colMagazyn)
        Dim colMinCzas As BoundField = __BuildControlColMinCzas()
        columns.Add(colMinCzas)
        Dim colMaxCzas As BoundField = __BuildControlColMaxCzas()
        columns.Add(colMaxCzas)
        Dim colKlikniecia As BoundField = __BuildControlColKlikniecia()
        columns.Add(colKlikniecia)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgvKlikalnosc() As GridView
        Dim grid As New GridView()
        gvKlikalnosc = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvKlikalnosc"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.CssClass = "Grid0b"
        grid.AutoGenerateColumns = False
        grid.AllowSorting = True
        grid.AllowPaging = True
        Dim keyNames(0) As String
        keyNames(0) = "ID_ARTYKULU"
        grid.DataKeyNames = keyNames
        __BuildControlKlikalnoscPagerStyle(grid.PagerStyle)
        __BuildControlKlikalnoscColumns(grid.Columns)
        RemoveHandler grid.PageIndexChanging, AddressOf Me.gvKlikalnosc_PageIndexChanging
        AddHandler grid.PageIndexChanging, AddressOf Me.gvKlikalnosc_PageIndexChanging
        RemoveHandler grid.Sorting, AddressOf Me.gvKlikalnosc_Sorting
        AddHandler grid.Sorting, AddressOf Me.gvKlikalnosc_Sorting
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCellKlikalnosc() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim grid As GridView = __BuildControlgvKlikalnosc()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(grid)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTable6Row3Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlCellKlikalnosc()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable6Row3() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControlTable6Row3Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTable6Rows(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = __BuildControlTable6Row1()
        rows.Add(row1)
        Dim row2 As TableRow = __BuildControlTable6Row2()
        rows.Add(row2)
        Dim row3 As TableRow = __BuildControlTable6Row3()
        rows.Add(row3)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable6() As Table
        Dim tbl As New Table()
        Table6 = tbl
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table6"
        __BuildControlTable6Rows(tbl.Rows)
        Return tbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlvKlikalnoscArtykulow() As View
        Dim view As New View()
        vKlikalnoscArtykulow = view
        view.ID = "vKlikalnoscArtykulow"
        Dim parser As IParserAccessor = view
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "        <p style=""font-size:13px;font-weight:bold;text-decoration:underline"">Klikalność artykułów</p>" & vbCrLf & vbTab & vbTab & "        <p>To zestawienie zawiera listę najczęście klikanych artykułów. </p>" & vbCrLf & "    " & vbTab & "        "))
        Dim tbl As Table = __BuildControlTable6()
        parser.AddParsedSubObject(tbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return view
    End Function
End Class
End Namespace
