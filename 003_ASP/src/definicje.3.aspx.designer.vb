Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits torravan.Definicje

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable1() As Table
        Dim ctrl As New Table()
        Table1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.Width = New Unit(980, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        __BuildControl__control9(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell15() As TableCell
        Dim ctrl As New TableCell()
        TableCell15 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell15"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<hr />" & vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control184(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell15()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow12() As TableRow
        Dim ctrl As New TableRow()
        TableRow12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow12"
        __BuildControl__control184(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCollapsiblePanelExtender1() As AjaxControlToolkit.CollapsiblePanelExtender
        Dim ctrl As New AjaxControlToolkit.CollapsiblePanelExtender()
        CollapsiblePanelExtender1 = ctrl
        CType(ctrl, Control).ApplyStyleSheetSkin(Me)
        CType(ctrl, Control).ID = "CollapsiblePanelExtender1"
        ctrl.Collapsed = True
        ctrl.SuppressPostBack = True
        ctrl.ExpandControlID = "pNGrupyKlientow"
        ctrl.CollapseControlID = "pNGrupyKlientow"
        CType(ctrl, ExtenderControl).TargetControlID = "pGrupyKlientow"
        ctrl.CollapsedText = "Grupy klientów"
        ctrl.TextLabelID = "Label1"
        ctrl.ExpandedText = "Grupy klientów"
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
        Label1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "Grupy klientów"
        ctrl.CssClass = "text13b"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpNGrupyKlientow() As Panel
        Dim ctrl As New Panel()
        pNGrupyKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pNGrupyKlientow"
        ctrl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim img As Image = __BuildControlImage1()
        parser.AddParsedSubObject(img)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
        Dim lbl As Label = __BuildControlLabel1()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control191() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Definicje ustawień dla grup klientów."))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control190(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control191()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control189() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control190(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control194() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control193(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control194()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control192() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10, UnitType.Pixel)
        __BuildControl__control193(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control188(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control189()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control192()
        __ctrl.Add(row2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable9() As Table
        Dim ctrl As New Table()
        Table9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table9"
        __BuildControl__control188(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control203() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text11"
        ctrl.Width = New Unit(320, UnitType.Pixel)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Wybierz grupę klientów:"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldlGrupyKlientow() As DropDownList
        Dim ctrl As New DropDownList()
        dlGrupyKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlGrupyKlientow"
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlibUsunGrupeKlientow() As ImageButton
        Dim ctrl As New ImageButton()
        ibUsunGrupeKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibUsunGrupeKlientow"
        ctrl.ImageUrl = "~/Obrazki/usun.gif"
        ctrl.ToolTip = "Usuń grupę klientów"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlibDodajGrupeKlientow() As ImageButton
        Dim ctrl As New ImageButton()
        ibDodajGrupeKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibDodajGrupeKlientow"
        ctrl.ImageUrl = "~/Obrazki/dodaj.gif"
        ctrl.ToolTip = "Dodaj grupę klientów"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlibEdytujGrupeKlientow() As ImageButton
        Dim ctrl As New ImageButton()
        ibEdytujGrupeKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibEdytujGrupeKlientow"
        ctrl.ImageUrl = "~/Obrazki/edytuj.gif"
        ctrl.ToolTip = "Edytuj grupę klientów"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control204() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text11"
        ctrl.Width = New Unit(260, UnitType.Pixel)
        Dim groupList As DropDownList = __BuildControldlGrupyKlientow()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(groupList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;&nbsp;" & vbCrLf & "                "))
        Dim deleteButton As ImageButton = __BuildControlibUsunGrupeKlientow()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                "))
        Dim addButton As ImageButton = __BuildControlibDodajGrupeKlientow()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                "))
        Dim editButton As ImageButton = __BuildControlibEdytujGrupeKlientow()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control205() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllBladGrupyKlientow() As Label
        Dim ctrl As New Label()
        lBladGrupyKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lBladGrupyKlientow"
        ctrl.CssClass = "error"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control206() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim errorLabel As Label = __BuildControllBladGrupyKlientow()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(errorLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control202(ByVal __ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control203()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control204()
        __ctrl.Add(cell2)
        Dim cell3 As TableCell = __BuildControl__control205()
        __ctrl.Add(cell3)
        Dim cell4 As TableCell = __BuildControl__control206()
        __ctrl.Add(cell4)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control201() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control202(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control209() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Nazwa grupy klienta:" & vbCrLf & "            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbGrupyKlientow() As TextBox
        Dim ctrl As New TextBox()
        tbGrupyKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbGrupyKlientow"
        ctrl.CssClass = "textBoxText"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control210() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim nameBox As TextBox = __BuildControltbGrupyKlientow()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(nameBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control208(ByVal __ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control209()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control210()
        __ctrl.Add(cell2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control207() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control208(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control200(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control201()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control207()
        __ctrl.Add(row2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control199() As Table
        Dim ctrl As New Table()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control200(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control214() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   Czy liczyć rabaty?    " & vbCrLf & "               "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control217() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control218() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control216(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = __BuildControl__control217()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = __BuildControl__control218()
        __ctrl.Add(noItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyRabaty() As DropDownList
        Dim ctrl As New DropDownList()
        dlCzyRabaty = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyRabaty"
        ctrl.AutoPostBack = True
        __BuildControl__control216(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control215() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim list As DropDownList = __BuildControldlCzyRabaty()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(list)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control219() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control220() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Czy pokazywać rabaty?"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control223() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control224() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control222(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = __BuildControl__control223()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = __BuildControl__control224()
        __ctrl.Add(noItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlPokazRabaty() As DropDownList
        Dim ctrl As New DropDownList()
        dlPokazRabaty = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlPokazRabaty"
        __BuildControl__control222(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control221() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim list As DropDownList = __BuildControldlPokazRabaty()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(list)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control225() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control226() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Czy blokada sprzedaży"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control229() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control230() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control228(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = __BuildControl__control229()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = __BuildControl__control230()
        __ctrl.Add(noItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlBlokadaSprzedazy() As DropDownList
        Dim ctrl As New DropDownList()
        dlBlokadaSprzedazy = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlBlokadaSprzedazy"
        __BuildControl__control228(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control227() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim list As DropDownList = __BuildControldlBlokadaSprzedazy()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(list)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control213(ByVal __ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control214()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control215()
        __ctrl.Add(cell2)
        Dim cell3 As TableCell = __BuildControl__control219()
        __ctrl.Add(cell3)
        Dim cell4 As TableCell = __BuildControl__control220()
        __ctrl.Add(cell4)
        Dim cell5 As TableCell = __BuildControl__control221()
        __ctrl.Add(cell5)
        Dim cell6 As TableCell = __BuildControl__control225()
        __ctrl.Add(cell6)
        Dim cell7 As TableCell = __BuildControl__control226()
        __ctrl.Add(cell7)
        Dim cell8 As TableCell = __BuildControl__control227()
        __ctrl.Add(cell8)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control212() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control213(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control233() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Czy grupy cenowe?"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control236() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control237() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control235(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = __BuildControl__control236()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = __BuildControl__control237()
        __ctrl.Add(noItem)
    End Sub
End Class
End Namespace
