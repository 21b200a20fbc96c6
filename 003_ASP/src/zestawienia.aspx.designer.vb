Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Partial Public Class admin_zestawienia_aspx
    Inherits torravan.zestawienia
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Admin/zestawienia.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies As String() = New String() {"~/Admin/zestawienia.aspx", "~/Admin/Site1.Master"}
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell1() As TableCell
        Dim cell As New TableCell()
        TableCell1 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell1"
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell1()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow1() As TableRow
        Dim row As New TableRow()
        TableRow1 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow1"
        row.Height = New Unit(15.0, UnitType.Pixel)
        __BuildControl__control3(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "text16b"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "     Zestawienia" & vbCrLf & vbTab & "    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control6()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control5(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "text11"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & "W tym oknie znajdziesz zestawienia, przydatne do oceny i analizy aktualnego stanu i historii aktywności Torravan. Masz również możliwość usuwania wybranych przez siebie zapisów." & vbCrLf & "    " & vbTab))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control9()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control8(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control12()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(15.0, UnitType.Pixel)
        __BuildControl__control11(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        CType(cell, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Wybierz zestawienie"))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control15()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control14(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldlStatystyki() As DropDownList
        Dim list As New DropDownList()
        dlStatystyki = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dlStatystyki"
        list.AutoPostBack = True
        list.CssClass = "ddlist1"
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell3() As TableCell
        Dim cell As New TableCell()
        TableCell3 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell3"
        Dim list As DropDownList = __BuildControldlStatystyki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell3()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow3() As TableRow
        Dim row As New TableRow()
        TableRow3 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow3"
        __BuildControl__control16(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA_MAGAZYNU"
        field.HeaderText = "Nazwa magazynu"
        field.SortExpression = "NAZWA_MAGAZYNU"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As BoundField
        Dim field As New BoundField()
        field.DataField = "MAG"
        field.HeaderText = "W WF-Magu"
        field.SortExpression = "MAG"
        __BuildControl__control21(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As BoundField
        Dim field As New BoundField()
        field.DataField = "PODLACZONE"
        field.HeaderText = "Podłączone"
        field.SortExpression = "PODLACZONE"
        __BuildControl__control23(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As BoundField
        Dim field As New BoundField()
        field.DataField = "PROMO"
        field.HeaderText = "Promocje"
        field.SortExpression = "PROMO"
        __BuildControl__control25(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As BoundField
        Dim field As New BoundField()
        field.DataField = "NOWOSC"
        field.HeaderText = "Nowości"
        field.SortExpression = "NOWOSC"
        __BuildControl__control27(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As BoundField
        Dim field As New BoundField()
        field.DataField = "FOTO"
        field.HeaderText = "Ze zdjęciem"
        field.SortExpression = "FOTO"
        __BuildControl__control29(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BoundField
        Dim field As New BoundField()
        field.DataField = "OPIS"
        field.HeaderText = "Z opisem"
        field.SortExpression = "OPIS"
        __BuildControl__control31(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As BoundField
        Dim field As New BoundField()
        field.DataField = "FOTO_OPIS"
        field.HeaderText = "Ze zdj. i opisem"
        field.SortExpression = "FOTO_OPIS"
        __BuildControl__control33(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal columns As DataControlFieldCollection)
        Dim nameField As BoundField = __BuildControl__control19()
        columns.Add(nameField)
        Dim magField As BoundField = __BuildControl__control20()
        columns.Add(magField)
        Dim connectedField As BoundField = __BuildControl__control22()
        columns.Add(connectedField)
        Dim promoField As BoundField = __BuildControl__control24()
        columns.Add(promoField)
        Dim newField As BoundField = __BuildControl__control26()
        columns.Add(newField)
        Dim photoField As BoundField = __BuildControl__control28()
        columns.Add(photoField)
        Dim descriptionField As BoundField = __BuildControl__control30()
        columns.Add(descriptionField)
        Dim photoDescriptionField As BoundField = __BuildControl__control32()
        columns.Add(photoDescriptionField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgvStatystyki() As GridView
        Dim grid As New GridView()
        gvStatystyki = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvStatystyki"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.CssClass = "Grid0b"
        grid.AutoGenerateColumns = False
        grid.DataKeyNames = New String() {"NAZWA_MAGAZYNU"}
        __BuildControl__control18(grid.Columns)
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlvStatIlosciowa() As View
        Dim view As New View()
        vStatIlosciowa = view
        view.ID = "vStatIlosciowa"
        Dim parser As IParserAccessor = view
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17500, 294, False))
        Dim grid As GridView = __BuildControlgvStatystyki()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return view
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcpeFiltrNumeru() As AjaxControlToolkit.CollapsiblePanelExtender
        Dim extender As New AjaxControlToolkit.CollapsiblePanelExtender()
        cpeFiltrNumeru = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "cpeFiltrNumeru"
        extender.Collapsed = True
        extender.SuppressPostBack = True
        extender.ExpandControlID = "pNFiltrNumeru"
        extender.CollapseControlID = "pNFiltrNumeru"
        CType(extender, ExtenderControl).TargetControlID = "pFiltrNumeru"
        extender.CollapsedText = "Pokaż filtry"
        extender.TextLabelID = "Label2"
        extender.ExpandedText = "Ukryj filtry"
        extender.ImageControlID = "Image2"
        extender.CollapsedImage = "~/Obrazki/rozwin.gif"
        extender.ExpandedImage = "~/Obrazki/zwin.gif"
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As Image
        Dim img As New Image()
        Image2 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image2"
        img.ImageUrl = "~/Obrazki/zwin.gif"
        Return img
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel2() As Label
        Dim lbl As New Label()
        Label2 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpNFiltrNumeru() As Panel
        Dim pnl As New Panel()
        pNFiltrNumeru = pnl
        pnl.ApplyStyleSheetSkin(Me)
        pnl.ID = "pNFiltrNumeru"
        pnl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = pnl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim img As Image = __BuildControlImage2()
        parser.AddParsedSubObject(img)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                    "))
        Dim lbl As Label = __BuildControlLabel2()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return pnl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As ListItem
        Dim item As New ListItem()
        item.Text = "Użytkownik"
        item.Value = "uzytkownik"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As ListItem
        Dim item As New ListItem()
        item.Text = "Firma"
        item.Value = "klient"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As ListItem
        Dim item As New ListItem()
        item.Text = "Numer zamówienia"
        item.Value = "numer"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal items As ListItemCollection)
        Dim userItem As ListItem = __BuildControl__control45()
        items.Add(userItem)
        Dim companyItem As ListItem = __BuildControl__control46()
        items.Add(companyItem)
        Dim numberItem As ListItem = __BuildControl__control47()
        items.Add(numberItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlFiltrZam() As DropDownList
        Dim list As New DropDownList()
        dlFiltrZam = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dlFiltrZam"
        list.CssClass = "ddlist1"
        __BuildControl__control44(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbNumerZam() As TextBox
        Dim box As New TextBox()
        tbNumerZam = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbNumerZam"
        box.Width = New Unit(150.0, UnitType.Pixel)
        box.CssClass = "textBoxText"
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbData1() As TextBox
        Dim box As New TextBox()
        tbData1 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbData1"
        box.Width = New Unit(75.0, UnitType.Pixel)
        box.CssClass = "textBoxText"
        box.Enabled = True
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgOd() As Image
        Dim img As New Image()
        imgOd = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "imgOd"
        img.CssClass = "ibtn"
        img.ImageUrl = "~/Obrazki/Calendar.png"
        Return img
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcalendar1() As AjaxControlToolkit.CalendarExtender
        Dim extender As New AjaxControlToolkit.CalendarExtender()
        calendar1 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "calendar1"
        CType(extender, ExtenderControl).TargetControlID = "tbData1"
        extender.Format = "yyyy.MM.dd"
        extender.PopupButtonID = "imgOd"
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbData2() As TextBox
        Dim box As New TextBox()
        tbData2 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbData2"
        box.Width = New Unit(75.0, UnitType.Pixel)
        box.CssClass = "textBoxText"
        box.Enabled = True
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgDo() As Image
        Dim img As New Image()
        imgDo = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "imgDo"
        img.CssClass = "ibtn"
        img.ImageUrl = "~/Obrazki/Calendar.png"
        Return img
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcalendar2() As AjaxControlToolkit.CalendarExtender
        Dim extender As New AjaxControlToolkit.CalendarExtender()
        calendar2 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "calendar2"
        CType(extender, ExtenderControl).TargetControlID = "tbData2"
        extender.Format = "yyyy.MM.dd"
        extender.PopupButtonID = "imgDo"
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldlStatus() As DropDownList
        Dim list As New DropDownList()
        dlStatus = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dlStatus"
        list.CssClass = "ddlist1"
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbFiltruj() As Button
        Dim btn As New Button()
        bFiltruj = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bFiltruj"
        btn.Text = "Filtruj"
        btn.CssClass = "but1"
        Return btn
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbResetuj() As Button
        Dim btn As New Button()
        bResetuj = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bResetuj"
        btn.Text = "Czyść filtry"
        btn.CssClass = "but1"
        Return btn
    End Function
End Class
End Namespace
