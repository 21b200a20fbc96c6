Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep
    Implements System.Web.SessionState.IRequiresSessionState

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibLewo() As ImageButton
        Dim ctrl As New ImageButton()
        Me.ibLewo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibLewo"
        ctrl.ImageUrl = "~/Obrazki/2arrow_left.gif"
        ctrl.ImageAlign = ImageAlign.Bottom
        ctrl.CssClass = "cursorHand"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllNrObrazka() As Label
        Dim ctrl As New Label()
        Me.lNrObrazka = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lNrObrazka"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllLiczbaObrazkow() As Label
        Dim ctrl As New Label()
        Me.lLiczbaObrazkow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lLiczbaObrazkow"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibPrawo() As ImageButton
        Dim ctrl As New ImageButton()
        Me.ibPrawo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibPrawo"
        ctrl.ImageUrl = "~/Obrazki/2arrow_right.gif"
        ctrl.ImageAlign = ImageAlign.Bottom
        ctrl.CssClass = "cursorHand"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Middle
        ctrl.CssClass = "borderart_r"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div id=""minipics"">" & vbCrLf & "                                                "))
        Dim leftButton As ImageButton = __BuildControlibLewo()
        parser.AddParsedSubObject(leftButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Obrazek "))
        Dim numberLabel As Label = __BuildControllNrObrazka()
        parser.AddParsedSubObject(numberLabel)
        parser.AddParsedSubObject(New LiteralControl("/"))
        Dim countLabel As Label = __BuildControllLiczbaObrazkow()
        parser.AddParsedSubObject(countLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                &nbsp;"))
        Dim rightButton As ImageButton = __BuildControlibPrawo()
        parser.AddParsedSubObject(rightButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbIlosc() As TextBox
        Dim ctrl As New TextBox()
        Me.tbIlosc = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIlosc"
        ctrl.CssClass = "textBoxLiczba"
        ctrl.Width = New Unit(30.0R, UnitType.Pixel)
        ctrl.Height = New Unit(15.0R, UnitType.Pixel)
        ctrl.MaxLength = 10
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlftbE() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        Me.ftbE = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ftbE"
        ctrl.TargetControlID = "tbIlosc"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Custom Or AjaxControlToolkit.FilterTypes.Numbers
        ctrl.ValidChars = ","
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllJednostka() As Label
        Dim ctrl As New Label()
        Me.lJednostka = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lJednostka"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldlJednostka() As DropDownList
        Dim ctrl As New DropDownList()
        Me.dlJednostka = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlJednostka"
        ctrl.AutoPostBack = True
        ctrl.CssClass = "ddlist1"
        ctrl.Visible = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control181() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Zamawiam: "))
        Dim quantityBox As TextBox = __BuildControltbIlosc()
        parser.AddParsedSubObject(quantityBox)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                                                    "))
        Dim filterExtender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControlftbE()
        parser.AddParsedSubObject(filterExtender)
        Dim unitLabel As Label = __BuildControllJednostka()
        parser.AddParsedSubObject(unitLabel)
        Dim unitList As DropDownList = __BuildControldlJednostka()
        parser.AddParsedSubObject(unitList)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbDodajArt() As ImageButton
        Dim ctrl As New ImageButton()
        Me.bDodajArt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bDodajArt"
        ctrl.CssClass = "cursorHand"
        ctrl.ImageUrl = "~/Obrazki/do_koszyka.gif"
        ctrl.ToolTip = "Dodaj pozycję"
        ctrl.AlternateText = "Dodaj"
        ctrl.CommandName = "Dodaj"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgZabron() As Image
        Dim ctrl As New Image()
        Me.imgZabron = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgZabron"
        ctrl.ImageUrl = "~/Obrazki/zabronk22.gif"
        ctrl.Visible = False
        ctrl.ToolTip = "Pozycja zablokowana"
        ctrl.ImageAlign = ImageAlign.Bottom
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control182() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Bottom
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    &nbsp;" & vbCrLf & "                                                    "))
        Dim addButton As ImageButton = __BuildControlbDodajArt()
        parser.AddParsedSubObject(addButton)
        Dim blockedImage As Image = __BuildControlimgZabron()
        parser.AddParsedSubObject(blockedImage)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control180(ByVal __ctrl As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control181()
        __ctrl.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control182()
        __ctrl.Add(secondCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Bottom
        ctrl.HorizontalAlign = HorizontalAlign.Right
        __BuildControl__control180(ctrl.Cells)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control178(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = __BuildControl__control179()
        __ctrl.Add(row)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable7() As Table
        Dim ctrl As New Table()
        Me.Table7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table7"
        ctrl.HorizontalAlign = HorizontalAlign.Right
        __BuildControl__control178(ctrl.Rows)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control177() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     <div id=""artdokoszyka"">" & vbCrLf & "                                            "))
        Dim cartTable As Table = __BuildControlTable7()
        parser.AddParsedSubObject(cartTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control175(ByVal __ctrl As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control176()
        __ctrl.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control177()
        __ctrl.Add(secondCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control175(ctrl.Cells)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control165(ByVal __ctrl As TableRowCollection)
        Dim firstRow As TableRow = __BuildControl__control166()
        __ctrl.Add(firstRow)
        Dim secondRow As TableRow = __BuildControl__control174()
        __ctrl.Add(secondRow)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable6() As Table
        Dim ctrl As New Table()
        Me.Table6 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table6"
        ctrl.Width = New Unit(770.0R, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellPadding = 0
        ctrl.CellSpacing = 0
        __BuildControl__control165(ctrl.Rows)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllOpisNazwa() As Label
        Dim ctrl As New Label()
        Me.lOpisNazwa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lOpisNazwa"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllInfoArt() As Label
        Dim ctrl As New Label()
        Me.lInfoArt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfoArt"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivopis() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Me.divopis = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divopis"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "divopis")
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <b>"))
        Dim nameLabel As Label = __BuildControllOpisNazwa()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(" </b><br />" & vbCrLf & "                            "))
        Dim infoLabel As Label = __BuildControllInfoArt()
        parser.AddParsedSubObject(infoLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control164(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "                        <div id=""topdiv"">" & vbCrLf & "                            "))
        Dim topTable As Table = __BuildControlTable6()
        parser.AddParsedSubObject(topTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        " & vbCrLf & "                        "))
        Dim descriptionDiv As HtmlGenericControl = __BuildControldivopis()
        parser.AddParsedSubObject(descriptionDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div>&nbsp;</div>" & vbCrLf & "                  " & vbCrLf & "                    " & vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupArtykul() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        Me.upArtykul = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control164))
        ctrl.ID = "upArtykul"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllSortujPo() As Label
        Dim ctrl As New Label()
        Me.lSortujPo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lSortujPo"
        ctrl.Text = "Sortuj po: "
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control188() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align:middle")
        Dim sortLabel As Label = __BuildControllSortujPo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(sortLabel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldlSortujPo() As DropDownList
        Dim ctrl As New DropDownList()
        Me.dlSortujPo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlSortujPo"
        ctrl.AutoPostBack = True
        ctrl.CssClass = "ddlist1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control189() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align:middle")
        Dim sortList As DropDownList = __BuildControldlSortujPo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(sortList)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibStrzalkaSort() As ImageButton
        Dim ctrl As New ImageButton()
        Me.ibStrzalkaSort = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibStrzalkaSort"
        ctrl.ImageUrl = "~/Obrazki/sort_r_r.gif"
        ctrl.CssClass = "cursorHand"
        ctrl.ToolTip = "Kliknij, aby sortować malejąco"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control190() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align:middle")
        Dim sortArrow As ImageButton = __BuildControlibStrzalkaSort()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(sortArrow)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control187(ByVal __ctrl As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control188()
        __ctrl.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control189()
        __ctrl.Add(secondCell)
        Dim thirdCell As TableCell = __BuildControl__control190()
        __ctrl.Add(thirdCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control186() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control187(ctrl.Cells)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control185(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = __BuildControl__control186()
        __ctrl.Add(row)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control184() As Table
        Dim ctrl As New Table()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        __BuildControl__control185(ctrl.Rows)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllbRealizuj() As LinkButton
        Dim ctrl As New LinkButton()
        Me.lbRealizuj = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbRealizuj"
        ctrl.CssClass = "subMenu"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Realizuj zamówienie"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllbOproznij() As LinkButton
        Dim ctrl As New LinkButton()
        Me.lbOproznij = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbOproznij"
        ctrl.CssClass = "subMenu"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Opróżnij koszyk"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllbDodajWypelnione() As LinkButton
        Dim ctrl As New LinkButton()
        Me.lbDodajWypelnione = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbDodajWypelnione"
        ctrl.CssClass = "subMenu"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Dodaj wypełnione"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control183(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    <div style=""text-align:left;"">" & vbCrLf & vbTab & "    " & vbCrLf & vbTab & vbTab & "        "))
        Dim sortTable As Table = __BuildControl__control184()
        parser.AddParsedSubObject(sortTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    </div>" & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & vbTab & "    <div style=""text-align:right;"">" & vbCrLf & "                "))
        Dim orderButton As LinkButton = __BuildControllbRealizuj()
        parser.AddParsedSubObject(orderButton)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
        Dim emptyButton As LinkButton = __BuildControllbOproznij()
        parser.AddParsedSubObject(emptyButton)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab & vbTab & "        "))
        Dim addFilledButton As LinkButton = __BuildControllbDodajWypelnione()
        parser.AddParsedSubObject(addFilledButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "        </div>" & vbCrLf & vbTab & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel7() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        Me.UpdatePanel7 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control183))
        ctrl.ID = "UpdatePanel7"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Always
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllWybKatTxt() As Label
        Dim ctrl As New Label()
        Me.lWybKatTxt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lWybKatTxt"
        ctrl.Text = "Kategoria: "
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllZamiennik() As Label
        Dim ctrl As New Label()
        Me.lZamiennik = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lZamiennik"
        ctrl.Text = "Lista zamienników dla artykułu: "
        ctrl.Visible = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllWybKat() As Label
        Dim ctrl As New Label()
        Me.lWybKat = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lWybKat"
        ctrl.Text = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control195() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.HorizontalAlign = HorizontalAlign.Left
        ctrl.ColumnSpan = 2
        Dim categoryCaption As Label = __BuildControllWybKatTxt()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(categoryCaption)
        Dim substituteLabel As Label = __BuildControllZamiennik()
        parser.AddParsedSubObject(substituteLabel)
        Dim categoryLabel As Label = __BuildControllWybKat()
        parser.AddParsedSubObject(categoryLabel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control194(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control195()
        __ctrl.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control193() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control194(ctrl.Cells)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllFiltryTxt() As Label
        Dim ctrl As New Label()
        Me.lFiltryTxt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lFiltryTxt"
        ctrl.Text = "Aktywne filtry: "
        Return ctrl
    End Function

End Class
End Namespace
