Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits torravan.Konfiguracja

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control243() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control244(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel6() As Label
        Dim lbl As New Label()
        Me.Label6 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label6"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control249() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControlLabel6()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbEmail() As TextBox
        Dim box As New TextBox()
        Me.tbEmail = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbEmail"
        box.CssClass = "textBoxText"
        box.MaxLength = 50
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control250() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim box As TextBox = Me.__BuildControltbEmail()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control248(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control249()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control250()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control247() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control248(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllUwierzytelnianie() As Label
        Dim lbl As New Label()
        Me.lUwierzytelnianie = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lUwierzytelnianie"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control253() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControllUwierzytelnianie()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcbUwierzytelnianie() As CheckBox
        Dim check As New CheckBox()
        Me.cbUwierzytelnianie = check
        check.ApplyStyleSheetSkin(Me)
        check.ID = "cbUwierzytelnianie"
        check.Text = ""
        check.AutoPostBack = True
        Return check
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell1() As TableCell
        Dim cell As New TableCell()
        Me.TableCell1 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell1"
        Dim check As CheckBox = Me.__BuildControlcbUwierzytelnianie()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(check)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control252(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control253()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControlTableCell1()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control251() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control252(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel25() As Label
        Dim lbl As New Label()
        Me.Label25 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label25"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control256() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControlLabel25()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbLogin() As TextBox
        Dim box As New TextBox()
        Me.tbLogin = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbLogin"
        box.CssClass = "textBoxText"
        box.MaxLength = 50
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control257() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim box As TextBox = Me.__BuildControltbLogin()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control255(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control256()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control257()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control254() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control255(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel26() As Label
        Dim lbl As New Label()
        Me.Label26 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label26"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control260() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControlLabel26()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbHaslo() As TextBox
        Dim box As New TextBox()
        Me.tbHaslo = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbHaslo"
        box.CssClass = "textBoxText"
        box.TextMode = TextBoxMode.Password
        box.MaxLength = 50
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control261() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim box As TextBox = Me.__BuildControltbHaslo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control259(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control260()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control261()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control258() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control259(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel7() As Label
        Dim lbl As New Label()
        Me.Label7 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label7"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control264() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControlLabel7()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(" i port" & vbCrLf & vbTab & vbTab))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbSMTP() As TextBox
        Dim box As New TextBox()
        Me.tbSMTP = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbSMTP"
        box.CssClass = "textBoxText"
        box.MaxLength = 50
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbPort() As TextBox
        Dim box As New TextBox()
        Me.tbPort = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbPort"
        box.CssClass = "textBoxText"
        box.Width = New Unit(30.0R, UnitType.Pixel)
        box.MaxLength = 8
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender10() As Global.AjaxControlToolkit.FilteredTextBoxExtender
        Dim extender As New Global.AjaxControlToolkit.FilteredTextBoxExtender()
        Me.FilteredTextBoxExtender10 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "FilteredTextBoxExtender10"
        extender.TargetControlID = "tbPort"
        extender.FilterMode = Global.AjaxControlToolkit.FilterModes.ValidChars
        extender.FilterType = Global.AjaxControlToolkit.FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control265() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim smtpBox As TextBox = Me.__BuildControltbSMTP()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(smtpBox)
        parser.AddParsedSubObject(New LiteralControl(": " & vbCrLf & vbTab & "        "))
        Dim portBox As TextBox = Me.__BuildControltbPort()
        parser.AddParsedSubObject(portBox)
        Dim extender As Global.AjaxControlToolkit.FilteredTextBoxExtender = Me.__BuildControlFilteredTextBoxExtender10()
        parser.AddParsedSubObject(extender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control263(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control264()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control265()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control262() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control263(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel74() As Label
        Dim lbl As New Label()
        Me.Label74 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label74"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control267() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControlLabel74()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcb74() As CheckBox
        Dim check As New CheckBox()
        Me.cb74 = check
        check.ApplyStyleSheetSkin(Me)
        check.ID = "cb74"
        Return check
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control268() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim check As CheckBox = Me.__BuildControlcb74()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(check)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control266(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control267()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control268()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow54() As TableRow
        Dim row As New TableRow()
        Me.TableRow54 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow54"
        Me.__BuildControl__control266(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel23() As Label
        Dim lbl As New Label()
        Me.Label23 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label23"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control271() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = Me.__BuildControlLabel23()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbAdresWWW() As TextBox
        Dim box As New TextBox()
        Me.tbAdresWWW = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbAdresWWW"
        box.CssClass = "textBoxText"
        box.MaxLength = 50
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control272() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim box As TextBox = Me.__BuildControltbAdresWWW()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control270(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControl__control271()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControl__control272()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control269() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control270(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel39() As Label
        Dim lbl As New Label()
        Me.Label39 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label39"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell26() As TableCell
        Dim cell As New TableCell()
        Me.TableCell26 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell26"
        Dim lbl As Label = Me.__BuildControlLabel39()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control275() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control276() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control274(ByVal items As ListItemCollection)
        Dim firstItem As ListItem = Me.__BuildControl__control275()
        items.Add(firstItem)
        Dim secondItem As ListItem = Me.__BuildControl__control276()
        items.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl39() As DropDownList
        Dim list As New DropDownList()
        Me.dl39 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl39"
        list.AutoPostBack = True
        Me.__BuildControl__control274(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell27() As TableCell
        Dim cell As New TableCell()
        Me.TableCell27 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell27"
        Dim list As DropDownList = Me.__BuildControldl39()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control273(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControlTableCell26()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControlTableCell27()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow14() As TableRow
        Dim row As New TableRow()
        Me.TableRow14 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow14"
        Me.__BuildControl__control273(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel63() As Label
        Dim lbl As New Label()
        Me.Label63 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label63"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell69() As TableCell
        Dim cell As New TableCell()
        Me.TableCell69 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell69"
        Dim lbl As Label = Me.__BuildControlLabel63()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control279() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control280() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control278(ByVal items As ListItemCollection)
        Dim firstItem As ListItem = Me.__BuildControl__control279()
        items.Add(firstItem)
        Dim secondItem As ListItem = Me.__BuildControl__control280()
        items.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl63() As DropDownList
        Dim list As New DropDownList()
        Me.dl63 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl63"
        Me.__BuildControl__control278(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell70() As TableCell
        Dim cell As New TableCell()
        Me.TableCell70 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell70"
        Dim list As DropDownList = Me.__BuildControldl63()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(list)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control277(ByVal cells As TableCellCollection)
        Dim firstCell As TableCell = Me.__BuildControlTableCell69()
        cells.Add(firstCell)
        Dim secondCell As TableCell = Me.__BuildControlTableCell70()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow36() As TableRow
        Dim row As New TableRow()
        Me.TableRow36 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow36"
        Me.__BuildControl__control277(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel53() As Label
        Dim lbl As New Label()
        Me.label53 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label53"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell50() As TableCell
        Dim cell As New TableCell()
        Me.TableCell50 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell50"
        Dim lbl As Label = Me.__BuildControllabel53()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

End Class
End Namespace
