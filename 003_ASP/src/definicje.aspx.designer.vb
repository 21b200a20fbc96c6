Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.Caching
Imports System.Web.SessionState
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits torravan.Definicje
    Implements System.Web.SessionState.IRequiresSessionState

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control89(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control90()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Height = New Unit(10, UnitType.Pixel)
        __BuildControl__control89(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "text11"
        __ctrl.Width = New Unit(320, UnitType.Pixel)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Wybierz grupę uprawnień:"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldlGrupa() As DropDownList
        Dim __ctrl As New DropDownList()
        dlGrupa = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlGrupa"
        __ctrl.AutoPostBack = True
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlibUsunGrupeUprawnien() As ImageButton
        Dim __ctrl As New ImageButton()
        ibUsunGrupeUprawnien = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ibUsunGrupeUprawnien"
        __ctrl.ImageUrl = "~/Obrazki/usun.gif"
        __ctrl.ToolTip = "Usuń grupę uprawnień"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlibDodajGrupeUprawnien() As ImageButton
        Dim __ctrl As New ImageButton()
        ibDodajGrupeUprawnien = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ibDodajGrupeUprawnien"
        __ctrl.ImageUrl = "~/Obrazki/dodaj.gif"
        __ctrl.ToolTip = "Dodaj grupę uprawnień"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlibEdytujGrupeUprawnien() As ImageButton
        Dim __ctrl As New ImageButton()
        ibEdytujGrupeUprawnien = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ibEdytujGrupeUprawnien"
        __ctrl.ImageUrl = "~/Obrazki/edytuj.gif"
        __ctrl.ToolTip = "Edytuj grupę uprawnień"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "text11"
        __ctrl.Width = New Unit(260, UnitType.Pixel)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        Dim grupa As DropDownList = __BuildControldlGrupa()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(grupa)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp;&nbsp;" & vbCrLf & "                    "))
        Dim usun As ImageButton = __BuildControlibUsunGrupeUprawnien()
        __parser.AddParsedSubObject(usun)
        __parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                    "))
        Dim dodaj As ImageButton = __BuildControlibDodajGrupeUprawnien()
        __parser.AddParsedSubObject(dodaj)
        __parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                    "))
        Dim edytuj As ImageButton = __BuildControlibEdytujGrupeUprawnien()
        __parser.AddParsedSubObject(edytuj)
        __parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllBladGrupy() As Label
        Dim __ctrl As New Label()
        lBladGrupy = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lBladGrupy"
        __ctrl.CssClass = "error"
        __ctrl.Text = ""
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Width = New Unit(200, UnitType.Pixel)
        Dim blad As Label = __BuildControllBladGrupy()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(blad)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control92(ByVal __ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control93()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control94()
        __ctrl.Add(cell2)
        Dim cell3 As TableCell = __BuildControl__control95()
        __ctrl.Add(cell3)
        Dim cell4 As TableCell = __BuildControl__control96()
        __ctrl.Add(cell4)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control92(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Nazwa grupy uprawnień:" & vbCrLf & "                "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbGrupy() As TextBox
        Dim __ctrl As New TextBox()
        tbGrupy = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tbGrupy"
        __ctrl.CssClass = "textBoxText"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.HorizontalAlign = HorizontalAlign.Left
        __ctrl.ColumnSpan = 3
        Dim grupy As TextBox = __BuildControltbGrupy()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(grupy)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control98(ByVal __ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control99()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control100()
        __ctrl.Add(cell2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control98(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control85()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control88()
        __ctrl.Add(row2)
        Dim row3 As TableRow = __BuildControl__control91()
        __ctrl.Add(row3)
        Dim row4 As TableRow = __BuildControl__control97()
        __ctrl.Add(row4)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable3() As Table
        Dim __ctrl As New Table()
        Table3 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Table3"
        __BuildControl__control84(__ctrl.Rows)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Czy magazyny?    " & vbCrLf & "            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control107() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control106(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control107()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control108()
        __ctrl.Add(item2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyMagazyny() As DropDownList
        Dim __ctrl As New DropDownList()
        dlCzyMagazyny = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzyMagazyny"
        __BuildControl__control106(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim lista As DropDownList = __BuildControldlCzyMagazyny()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(lista)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Width = New Unit(40, UnitType.Pixel)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control110() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Czy faktury?"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control112(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control113()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control114()
        __ctrl.Add(item2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyFaktury() As DropDownList
        Dim __ctrl As New DropDownList()
        dlCzyFaktury = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzyFaktury"
        __ctrl.AutoPostBack = True
        __BuildControl__control112(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim lista As DropDownList = __BuildControldlCzyFaktury()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(lista)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Width = New Unit(40, UnitType.Pixel)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Czy eksport oferty ?"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control118(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control119()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control120()
        __ctrl.Add(item2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyEksport() As DropDownList
        Dim __ctrl As New DropDownList()
        dlCzyEksport = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzyEksport"
        __ctrl.AutoPostBack = True
        __BuildControl__control118(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim lista As DropDownList = __BuildControldlCzyEksport()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(lista)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control103(ByVal __ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control104()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control105()
        __ctrl.Add(cell2)
        Dim cell3 As TableCell = __BuildControl__control109()
        __ctrl.Add(cell3)
        Dim cell4 As TableCell = __BuildControl__control110()
        __ctrl.Add(cell4)
        Dim cell5 As TableCell = __BuildControl__control111()
        __ctrl.Add(cell5)
        Dim cell6 As TableCell = __BuildControl__control115()
        __ctrl.Add(cell6)
        Dim cell7 As TableCell = __BuildControl__control116()
        __ctrl.Add(cell7)
        Dim cell8 As TableCell = __BuildControl__control117()
        __ctrl.Add(cell8)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control103(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Czy stany ?    " & vbCrLf & "            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control125(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control126()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control127()
        __ctrl.Add(item2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyStany() As DropDownList
        Dim __ctrl As New DropDownList()
        dlCzyStany = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzyStany"
        __BuildControl__control125(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim lista As DropDownList = __BuildControldlCzyStany()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(lista)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Czy rozrachunki?"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control131(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control132()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control133()
        __ctrl.Add(item2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyRozrachunki() As DropDownList
        Dim __ctrl As New DropDownList()
        dlCzyRozrachunki = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzyRozrachunki"
        __BuildControl__control131(__ctrl.Items)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim lista As DropDownList = __BuildControldlCzyRozrachunki()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(lista)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control122(ByVal __ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control123()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControl__control124()
        __ctrl.Add(cell2)
        Dim cell3 As TableCell = __BuildControl__control128()
        __ctrl.Add(cell3)
        Dim cell4 As TableCell = __BuildControl__control129()
        __ctrl.Add(cell4)
        Dim cell5 As TableCell = __BuildControl__control130()
        __ctrl.Add(cell5)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As TableRow
        Dim __ctrl As New TableRow()
        __ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control122(__ctrl.Cells)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As TableCell
        Dim __ctrl As New TableCell()
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Czy zamówienia?  " & vbCrLf & "            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control138(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control139()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control140()
        __ctrl.Add(item2)
    End Sub
End Class
End Namespace
