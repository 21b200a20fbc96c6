Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control205(ByVal columns As DataControlFieldCollection)
        Dim field1 As BoundField = __BuildControl__control206()
        columns.Add(field1)
        Dim field2 As TemplateField = __BuildControl__control207()
        columns.Add(field2)
        Dim field3 As TemplateField = __BuildControl__control222()
        columns.Add(field3)
        Dim field4 As TemplateField = __BuildControl__control237()
        columns.Add(field4)
        Dim field5 As TemplateField = __BuildControl__control241()
        columns.Add(field5)
        Dim field6 As TemplateField = __BuildControl__control255()
        columns.Add(field6)
        Dim field7 As BoundField = __BuildControl__control258()
        columns.Add(field7)
        Dim field8 As BoundField = __BuildControl__control259()
        columns.Add(field8)
        Dim field9 As BoundField = __BuildControl__control260()
        columns.Add(field9)
        Dim field10 As BoundField = __BuildControl__control262()
        columns.Add(field10)
        Dim field11 As BoundField = __BuildControl__control264()
        columns.Add(field11)
        Dim field12 As TemplateField = __BuildControl__control266()
        columns.Add(field12)
        Dim field13 As TemplateField = __BuildControl__control270()
        columns.Add(field13)
        Dim field14 As TemplateField = __BuildControl__control274()
        columns.Add(field14)
        Dim field15 As BoundField = __BuildControl__control278()
        columns.Add(field15)
        Dim field16 As BoundField = __BuildControl__control280()
        columns.Add(field16)
        Dim field17 As TemplateField = __BuildControl__control282()
        columns.Add(field17)
        Dim field18 As TemplateField = __BuildControl__control287()
        columns.Add(field18)
        Dim field19 As TemplateField = __BuildControl__control292()
        columns.Add(field19)
        Dim field20 As BoundField = __BuildControl__control297()
        columns.Add(field20)
        Dim field21 As TemplateField = __BuildControl__control299()
        columns.Add(field21)
        Dim field22 As BoundField = __BuildControl__control304()
        columns.Add(field22)
        Dim field23 As BoundField = __BuildControl__control305()
        columns.Add(field23)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgvArtykuly() As GridView
        Dim gridView As New GridView()
        gvArtykuly = gridView
        gridView.ApplyStyleSheetSkin(Me)
        gridView.ID = "gvArtykuly"
        gridView.GridLines = GridLines.None
        gridView.AlternatingRowStyle.BackColor = System.Drawing.Color.FromArgb(237, 237, 237)
        gridView.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(237, 237, 237)
        gridView.CssClass = "Grid"
        gridView.AllowPaging = False
        gridView.AllowSorting = True
        gridView.AutoGenerateColumns = False
        gridView.DataKeyNames = New String() {"ID_ARTYKULU", "CENA_BRUTTO", "INDEKS_KATALOGOWY", "JEST_OPIS", "JEST_ZDJECIE", "CZY_PROMOCJA", "CENA_PROMOCJI_N", "CENA_PROMOCJI_B", "PROMOCJA_DO", "ID_MAGAZYNU", "CZY_NOWOSC", "PODZIELNA", "JM", "ID_JEDNOSTKI", "CZY_ZAMIENNIKI", "NAZWA", "NAZWA_DLUGA", "CZY_WIAZANE", "DOSTEPNE", "PRG_ILOSC", "PRG_LOJAL", "RODZAJ_PROMOCJI"}
        __BuildControl__control205(gridView.Columns)
        RemoveHandler gridView.Sorting, AddressOf Me.gvArtykuly_Sorting
        AddHandler gridView.Sorting, AddressOf Me.gvArtykuly_Sorting
        Return gridView
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control312() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lNazwa1P"
        AddHandler label.DataBinding, AddressOf __DataBinding__control312
        Return label
    End Function

    Public Sub __DataBinding__control312(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Me.Eval("NAZWA"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control311() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "cellart1"
        cell.ColumnSpan = 2
        Dim nameLabel As Label = __BuildControl__control312()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(nameLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control310(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control311()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control309() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.CssClass = "rowart1"
        __BuildControl__control310(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control317() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lPole1Txt"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control318() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lPole1Wart"
        AddHandler label.DataBinding, AddressOf __DataBinding__control318
        Return label
    End Function

    Public Sub __DataBinding__control318(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Me.Eval("POLE_1"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control316() As Panel
        Dim panel As New Panel()
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "pcell2"
        panel.CssClass = "cellart2"
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim captionLabel As Label = __BuildControl__control317()
        parser.AddParsedSubObject(captionLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim valueLabel As Label = __BuildControl__control318()
        parser.AddParsedSubObject(valueLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control315() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim panel As Panel = __BuildControl__control316()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control314(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control315()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control313() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control314(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control323() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lPole2Txt"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control324() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lPole2Wart"
        AddHandler label.DataBinding, AddressOf __DataBinding__control324
        Return label
    End Function

    Public Sub __DataBinding__control324(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Me.Eval("POLE_2"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control322() As Panel
        Dim panel As New Panel()
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "pcell3"
        panel.CssClass = "cellart3"
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim captionLabel As Label = __BuildControl__control323()
        parser.AddParsedSubObject(captionLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim valueLabel As Label = __BuildControl__control324()
        parser.AddParsedSubObject(valueLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control321() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim panel As Panel = __BuildControl__control322()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control320(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control321()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control319() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control320(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control328() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lOpisP"
        label.Text = "Opis"
        label.CssClass = "lOpisLink"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control327() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "cellart4"
        Dim descriptionLabel As Label = __BuildControl__control328()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(descriptionLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control330() As Image
        Dim image As New Image()
        image.ApplyStyleSheetSkin(Me)
        image.ID = "Image5"
        image.ImageUrl = "~/Obrazki/0.gif"
        Dim size As New Unit(0.0R, UnitType.Pixel)
        image.Width = size
        size = New Unit(16.0R, UnitType.Pixel)
        image.Height = size
        Return image
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control331() As Image
        Dim image As New Image()
        image.ApplyStyleSheetSkin(Me)
        image.ID = "imgNowoscP"
        image.ImageUrl = "~/Obrazki/nowosc.gif"
        image.Visible = False
        Return image
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control329() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "cellart5"
        Dim spacerImage As Image = __BuildControl__control330()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(spacerImage)
        Dim newImage As Image = __BuildControl__control331()
        parser.AddParsedSubObject(newImage)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control326(ByVal cells As TableCellCollection)
        Dim descriptionCell As TableCell = __BuildControl__control327()
        cells.Add(descriptionCell)
        Dim badgeCell As TableCell = __BuildControl__control329()
        cells.Add(badgeCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control325() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.CssClass = "rowart4"
        __BuildControl__control326(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control336() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lPunkty"
        label.Text = "Ilość punktów: "
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control337() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lPunktyTxt"
        AddHandler label.DataBinding, AddressOf __DataBinding__control337
        Return label
    End Function

    Public Sub __DataBinding__control337(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Me.Eval("PRG_ILOSC"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control335() As Panel
        Dim panel As New Panel()
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "pcell1"
        panel.CssClass = "cellartPkt"
        Dim parser As IParserAccessor = panel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim captionLabel As Label = __BuildControl__control336()
        parser.AddParsedSubObject(captionLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <b>" & vbCrLf & "                            "))
        Dim pointsLabel As Label = __BuildControl__control337()
        parser.AddParsedSubObject(pointsLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </b>" & vbCrLf & "                            "))
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control334() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim panel As Panel = __BuildControl__control335()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(panel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control333(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control334()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control332() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.CssClass = "rowartPkt"
        __BuildControl__control333(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control341() As Image
        Dim image As New Image()
        image.ApplyStyleSheetSkin(Me)
        image.ID = "imgZdjecieP"
        Return image
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control340() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "cellart6"
        cell.ColumnSpan = 2
        Dim photoImage As Image = __BuildControl__control341()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(photoImage)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control339(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control340()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control338() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control339(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control345() As Image
        Dim image As New Image()
        image.ApplyStyleSheetSkin(Me)
        image.ID = "Image3"
        image.ImageUrl = "~/Obrazki/0.gif"
        Dim size As New Unit(0.0R, UnitType.Pixel)
        image.Width = size
        size = New Unit(16.0R, UnitType.Pixel)
        image.Height = size
        Return image
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control346() As Image
        Dim image As New Image()
        image.ApplyStyleSheetSkin(Me)
        image.ID = "imgPromoP"
        image.ImageUrl = "~/Obrazki/promocja.gif"
        image.CssClass = "cursorHelp"
        image.Visible = False
        Return image
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control344() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "cellart7"
        Dim spacerImage As Image = __BuildControl__control345()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(spacerImage)
        Dim promoImage As Image = __BuildControl__control346()
        parser.AddParsedSubObject(promoImage)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control348() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lCenaPromoP"
        AddHandler label.DataBinding, AddressOf __DataBinding__control348
        Return label
    End Function

    Public Sub __DataBinding__control348(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Me.Eval("CENA_PROMOCJI_B"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control349() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lRabatPromo"
        label.CssClass = "lRabatKarta"
        label.Visible = False
        AddHandler label.DataBinding, AddressOf __DataBinding__control349
        Return label
    End Function

    Public Sub __DataBinding__control349(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(CzyPokazacRabat(CStr(Me.Eval("RABAT"))), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control347() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "cellart8"
        Dim priceLabel As Label = __BuildControl__control348()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(priceLabel)
        Dim discountLabel As Label = __BuildControl__control349()
        parser.AddParsedSubObject(discountLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control343(ByVal cells As TableCellCollection)
        Dim promoCell As TableCell = __BuildControl__control344()
        cells.Add(promoCell)
        Dim priceCell As TableCell = __BuildControl__control347()
        cells.Add(priceCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control342() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.CssClass = "rowart7"
        __BuildControl__control343(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control353() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lCenaBruttoTxtP"
        label.Text = "Cena brutto:"
        Return label
    End Function
End Class
End Namespace
