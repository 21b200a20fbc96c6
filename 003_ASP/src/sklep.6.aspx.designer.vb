Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control352() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "cellart9"
        Dim __ctrl1 As Label = __BuildControl__control353()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control355() As Label
        Dim __ctrl As New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lCenaBruttoP"
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control355
        Return __ctrl
    End Function

    Public Sub __DataBinding__control355(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim Container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Eval("CENA_BRUTTO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control356() As Label
        Dim __ctrl As New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lRabat"
        __ctrl.CssClass = "lRabatKarta"
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control356
        Return __ctrl
    End Function

    Public Sub __DataBinding__control356(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim Container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(CzyPokazacRabat(CStr(Eval("RABAT"))), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control354() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "cellart10"
        Dim __ctrl1 As Label = __BuildControl__control355()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Label = __BuildControl__control356()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control351(ByVal __ctrl As TableCellCollection)
        Dim __ctrl1 As TableCell = __BuildControl__control352()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As TableCell = __BuildControl__control354()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control350() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control351(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control361() As Label
        Dim __ctrl As New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPokazTxtP"
        __ctrl.Text = "Pokaż: "
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control362() As LinkButton
        Dim __ctrl As New LinkButton()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbZamiennikiP"
        __ctrl.CssClass = ""
        __ctrl.Font.Underline = True
        __ctrl.CommandName = "Zamienniki"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("zamienniki"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control363() As Label
        Dim __ctrl As New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPrzecP"
        __ctrl.Text = " | "
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control364() As LinkButton
        Dim __ctrl As New LinkButton()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbPowiazaneP"
        __ctrl.CssClass = ""
        __ctrl.Font.Underline = True
        __ctrl.CommandName = "Powiazane"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("art. powiązane"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control360() As Panel
        Dim __ctrl As New Panel()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cellZamiennikiP"
        __ctrl.CssClass = "cellart11"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
        Dim __ctrl1 As Label = __BuildControl__control361()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
        Dim __ctrl2 As LinkButton = __BuildControl__control362()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
        Dim __ctrl3 As Label = __BuildControl__control363()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
        Dim __ctrl4 As LinkButton = __BuildControl__control364()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control359() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 2
        Dim __ctrl1 As Panel = __BuildControl__control360()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control358(ByVal __ctrl As TableCellCollection)
        Dim __ctrl1 As TableCell = __BuildControl__control359()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control357() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control358(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control368() As Label
        Dim __ctrl As New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lDostepneTxtP"
        __ctrl.Text = "Dostępne: "
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control369() As Label
        Dim __ctrl As New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lDostepneP"
        __ctrl.Text = ""
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control367() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "cellart12"
        Dim __ctrl1 As Label = __BuildControl__control368()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Label = __BuildControl__control369()
        __parser.AddParsedSubObject(__ctrl2)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control366(ByVal __ctrl As TableCellCollection)
        Dim __ctrl1 As TableCell = __BuildControl__control367()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control365() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control366(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control378() As TextBox
        Dim __ctrl As New TextBox()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tbIloscP"
        __ctrl.CssClass = "textBoxLiczba"
        __ctrl.Width = New Unit(30.0, UnitType.Pixel)
        __ctrl.Height = New Unit(15.0, UnitType.Pixel)
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control379() As Image
        Dim __ctrl As New Image()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Image4"
        __ctrl.ImageUrl = "~/Obrazki/0.gif"
        __ctrl.Width = New Unit(2.0, UnitType.Pixel)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control380() As DropDownList
        Dim __ctrl As New DropDownList()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlJednostkaP"
        __ctrl.AutoPostBack = True
        __ctrl.CssClass = "ddlist1"
        RemoveHandler __ctrl.SelectedIndexChanged, AddressOf Me.ddl_SelectedIndexChangedP
        AddHandler __ctrl.SelectedIndexChanged, AddressOf Me.ddl_SelectedIndexChangedP
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control381() As Label
        Dim __ctrl As New Label()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lJednostkaP"
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control381
        Return __ctrl
    End Function

    Public Sub __DataBinding__control381(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim Container As DataListItem = CType(target.BindingContainer, DataListItem)
        target.Text = Convert.ToString(Eval("JM"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control382() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim __ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ftbEP"
        __ctrl.TargetControlID = "tbIloscP"
        __ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        __ctrl.FilterType = AjaxControlToolkit.FilterTypes.Custom Or AjaxControlToolkit.FilterTypes.Numbers
        __ctrl.ValidChars = ","
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control377() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "cellart13"
        __ctrl.ID = "cell13"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    &nbsp;Zamawiam: " & vbCrLf & "                                    "))
        Dim __ctrl1 As TextBox = __BuildControl__control378()
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Image = __BuildControl__control379()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As DropDownList = __BuildControl__control380()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As Label = __BuildControl__control381()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControl__control382()
        __parser.AddParsedSubObject(__ctrl5)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control384() As ImageButton
        Dim __ctrl As New ImageButton()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ibDodajP"
        __ctrl.ImageUrl = "~/Obrazki/dodajk22.gif"
        __ctrl.CommandName = "Dodaj"
        __ctrl.CssClass = "cursorHand"
        __ctrl.ToolTip = "Dodaj pozycję"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control385() As Image
        Dim __ctrl As New Image()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgZabron22"
        __ctrl.ImageUrl = "~/Obrazki/zabronk22.gif"
        __ctrl.Visible = False
        __ctrl.ToolTip = "Pozycja zablokowana"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control383() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "cellart14"
        __ctrl.ID = "cell14"
        Dim __ctrl1 As ImageButton = __BuildControl__control384()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div>"))
        Dim __ctrl2 As Image = __BuildControl__control385()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control387() As Image
        Dim __ctrl As New Image()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Image2"
        __ctrl.ImageUrl = "~/Obrazki/0.gif"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control386() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "cellart14"
        __ctrl.ID = "cell15"
        __ctrl.Width = New Unit(2.0, UnitType.Pixel)
        Dim __ctrl1 As Image = __BuildControl__control387()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control376(ByVal __ctrl As TableCellCollection)
        Dim __ctrl1 As TableCell = __BuildControl__control377()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As TableCell = __BuildControl__control383()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As TableCell = __BuildControl__control386()
        __ctrl.Add(__ctrl3)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control375() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "rowart13"
        __BuildControl__control376(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control374(ByVal __ctrl As TableRowCollection)
        Dim __ctrl1 As TableRow = __BuildControl__control375()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control373() As Table
        Dim __ctrl As New Table()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Table5"
        __ctrl.Width = New Unit(100.0, UnitType.Percentage)
        __ctrl.CellPadding = 0
        __ctrl.CellSpacing = 0
        __ctrl.CssClass = "tabZamawiam"
        __BuildControl__control374(__ctrl.Rows)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control372() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 2
        Dim __ctrl1 As Table = __BuildControl__control373()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control371(ByVal __ctrl As TableCellCollection)
        Dim __ctrl1 As TableCell = __BuildControl__control372()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control370() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control371(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control308(ByVal __ctrl As TableRowCollection)
        Dim __ctrl1 As TableRow = __BuildControl__control309()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As TableRow = __BuildControl__control313()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As TableRow = __BuildControl__control319()
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As TableRow = __BuildControl__control325()
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As TableRow = __BuildControl__control332()
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As TableRow = __BuildControl__control338()
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As TableRow = __BuildControl__control342()
        __ctrl.Add(__ctrl7)
        Dim __ctrl8 As TableRow = __BuildControl__control350()
        __ctrl.Add(__ctrl8)
        Dim __ctrl9 As TableRow = __BuildControl__control357()
        __ctrl.Add(__ctrl9)
        Dim __ctrl10 As TableRow = __BuildControl__control365()
        __ctrl.Add(__ctrl10)
        Dim __ctrl11 As TableRow = __BuildControl__control370()
        __ctrl.Add(__ctrl11)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control307() As Table
        Dim __ctrl As New Table()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tabArtykul"
        __ctrl.CssClass = "tabArtykul"
        __ctrl.CellSpacing = 2
        __ctrl.Width = New Unit(230.0, UnitType.Pixel)
        __BuildControl__control308(__ctrl.Rows)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control306(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim __ctrl1 As Table = __BuildControl__control307()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlistArtykuly() As DataList
        Dim __ctrl As New DataList()
        dlistArtykuly = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control306))
        __ctrl.ID = "dlistArtykuly"
        __ctrl.GridLines = GridLines.None
        __ctrl.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(237, 237, 237)
        __ctrl.RepeatColumns = 3
        __ctrl.RepeatDirection = RepeatDirection.Horizontal
        __ctrl.RepeatLayout = RepeatLayout.Table
        __ctrl.CellSpacing = 15
        __ctrl.CssClass = "dlist"
        __ctrl.DataKeyField = "ID_ARTYKULU"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel2() As Label
        Dim __ctrl As New Label()
        Label2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label2"
        __ctrl.Text = ""
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control204() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.VerticalAlign = VerticalAlign.Top
        __ctrl.ColumnSpan = 2
        Dim __ctrl1 As GridView = __BuildControlgvArtykuly()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As DataList = __BuildControldlistArtykuly()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As Label = __BuildControlLabel2()
        __parser.AddParsedSubObject(__ctrl3)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control203(ByVal __ctrl As TableCellCollection)
        Dim __ctrl1 As TableCell = __BuildControl__control204()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control202() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control203(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control390() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control389(ByVal __ctrl As TableCellCollection)
        Dim __ctrl1 As TableCell = __BuildControl__control390()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control388() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control389(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbRealizuj2() As LinkButton
        Dim __ctrl As New LinkButton()
        lbRealizuj2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbRealizuj2"
        __ctrl.CssClass = "subMenu"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Realizuj zamówienie"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbOproznij2() As LinkButton
        Dim __ctrl As New LinkButton()
        lbOproznij2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbOproznij2"
        __ctrl.CssClass = "subMenu"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Opróżnij koszyk"))
        Return __ctrl
    End Function
End Class
End Namespace
