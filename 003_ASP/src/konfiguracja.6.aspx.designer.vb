Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits torravan.Konfiguracja
    Implements System.Web.SessionState.IRequiresSessionState

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable1() As Table
        Dim ctrl As New Table()
        Table1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        __BuildControl__control18(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "border"
        ctrl.Width = New Unit(480.0, UnitType.Pixel)
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim tbl As Table = __BuildControlTable1()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(tbl)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell87() As TableCell
        Dim ctrl As New TableCell()
        TableCell87 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell87"
        ctrl.ColumnSpan = 2
        ctrl.CssClass = "naglkonf"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    Wyświetlane wiersze" & vbCrLf & vbTab & vbTab & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control156(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell87()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow45() As TableRow
        Dim ctrl As New TableRow()
        TableRow45 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow45"
        __BuildControl__control156(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell88() As TableCell
        Dim ctrl As New TableCell()
        TableCell88 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell88"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control157(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell88()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow46() As TableRow
        Dim ctrl As New TableRow()
        TableRow46 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow46"
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        __BuildControl__control157(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllKonf9() As Label
        Dim ctrl As New Label()
        lKonf9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lKonf9"
        ctrl.Text = "Ilość wierszy list artykułów"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell91() As TableCell
        Dim ctrl As New TableCell()
        TableCell91 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell91"
        Dim lbl As Label = __BuildControllKonf9()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(lbl)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbIlWierszy9() As TextBox
        Dim ctrl As New TextBox()
        tbIlWierszy9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIlWierszy9"
        ctrl.CssClass = "textBoxText"
        ctrl.Width = New Unit(30.0, UnitType.Pixel)
        ctrl.MaxLength = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender9() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        FilteredTextBoxExtender9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender9"
        ctrl.TargetControlID = "tbIlWierszy9"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell92() As TableCell
        Dim ctrl As New TableCell()
        TableCell92 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell92"
        Dim box As TextBox = __BuildControltbIlWierszy9()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(box)
        Dim extender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender9()
        parser.AddParsedSubObject(extender)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control158(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = __BuildControlTableCell91()
        __ctrl.Add(labelCell)
        Dim valueCell As TableCell = __BuildControlTableCell92()
        __ctrl.Add(valueCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow48() As TableRow
        Dim ctrl As New TableRow()
        TableRow48 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow48"
        __BuildControl__control158(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel3() As Label
        Dim ctrl As New Label()
        Label3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        ctrl.Text = "Ilość wierszy zestawień"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell89() As TableCell
        Dim ctrl As New TableCell()
        TableCell89 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell89"
        Dim lbl As Label = __BuildControlLabel3()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(lbl)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbIlWierszy10() As TextBox
        Dim ctrl As New TextBox()
        tbIlWierszy10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIlWierszy10"
        ctrl.CssClass = "textBoxText"
        ctrl.Width = New Unit(30.0, UnitType.Pixel)
        ctrl.MaxLength = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender12() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        FilteredTextBoxExtender12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender12"
        ctrl.TargetControlID = "tbIlWierszy10"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell90() As TableCell
        Dim ctrl As New TableCell()
        TableCell90 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell90"
        Dim box As TextBox = __BuildControltbIlWierszy10()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(box)
        Dim extender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender12()
        parser.AddParsedSubObject(extender)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control159(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = __BuildControlTableCell89()
        __ctrl.Add(labelCell)
        Dim valueCell As TableCell = __BuildControlTableCell90()
        __ctrl.Add(valueCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow47() As TableRow
        Dim ctrl As New TableRow()
        TableRow47 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow47"
        __BuildControl__control159(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel8() As Label
        Dim ctrl As New Label()
        Label8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label8"
        ctrl.Text = "Ilość wierszy list artykułów (admin)"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell93() As TableCell
        Dim ctrl As New TableCell()
        TableCell93 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell93"
        Dim lbl As Label = __BuildControlLabel8()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(lbl)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbIlWierszy11() As TextBox
        Dim ctrl As New TextBox()
        tbIlWierszy11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIlWierszy11"
        ctrl.CssClass = "textBoxText"
        ctrl.Width = New Unit(30.0, UnitType.Pixel)
        ctrl.MaxLength = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender13() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        FilteredTextBoxExtender13 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender13"
        ctrl.TargetControlID = "tbIlWierszy11"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell94() As TableCell
        Dim ctrl As New TableCell()
        TableCell94 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell94"
        Dim box As TextBox = __BuildControltbIlWierszy11()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(box)
        Dim extender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender13()
        parser.AddParsedSubObject(extender)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control160(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = __BuildControlTableCell93()
        __ctrl.Add(labelCell)
        Dim valueCell As TableCell = __BuildControlTableCell94()
        __ctrl.Add(valueCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow49() As TableRow
        Dim ctrl As New TableRow()
        TableRow49 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow49"
        __BuildControl__control160(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel11() As Label
        Dim ctrl As New Label()
        Label11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label11"
        ctrl.Text = "Ilość wierszy zestawień (admin)"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell95() As TableCell
        Dim ctrl As New TableCell()
        TableCell95 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell95"
        Dim lbl As Label = __BuildControlLabel11()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(lbl)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbIlWierszy12() As TextBox
        Dim ctrl As New TextBox()
        tbIlWierszy12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIlWierszy12"
        ctrl.CssClass = "textBoxText"
        ctrl.Width = New Unit(30.0, UnitType.Pixel)
        ctrl.MaxLength = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender14() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        FilteredTextBoxExtender14 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender14"
        ctrl.TargetControlID = "tbIlWierszy12"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell96() As TableCell
        Dim ctrl As New TableCell()
        TableCell96 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell96"
        Dim box As TextBox = __BuildControltbIlWierszy12()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(box)
        Dim extender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender14()
        parser.AddParsedSubObject(extender)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control161(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = __BuildControlTableCell95()
        __ctrl.Add(labelCell)
        Dim valueCell As TableCell = __BuildControlTableCell96()
        __ctrl.Add(valueCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow50() As TableRow
        Dim ctrl As New TableRow()
        TableRow50 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow50"
        __BuildControl__control161(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell97() As TableCell
        Dim ctrl As New TableCell()
        TableCell97 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell97"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control162(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell97()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow51() As TableRow
        Dim ctrl As New TableRow()
        TableRow51 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow51"
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        __BuildControl__control162(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control165() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 2
        ctrl.CssClass = "naglkonf"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "Sterowanie obsługą cen" & vbCrLf & vbTab & vbTab))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control164(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control165()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control163() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control164(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control167(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control168()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control166() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(5.0, UnitType.Pixel)
        __BuildControl__control167(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel19() As Label
        Dim ctrl As New Label()
        Label19 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label19"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim lbl As Label = __BuildControlLabel19()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(lbl)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control173(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = __BuildControl__control174()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = __BuildControl__control175()
        __ctrl.Add(noItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyCenyPromocyjne() As DropDownList
        Dim ctrl As New DropDownList()
        dlCzyCenyPromocyjne = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyCenyPromocyjne"
        __BuildControl__control173(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim list As DropDownList = __BuildControldlCzyCenyPromocyjne()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(list)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control170(ByVal __ctrl As TableCellCollection)
        Dim labelCell As TableCell = __BuildControl__control171()
        __ctrl.Add(labelCell)
        Dim valueCell As TableCell = __BuildControl__control172()
        __ctrl.Add(valueCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control169() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control170(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel41() As Label
        Dim ctrl As New Label()
        Label41 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label41"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell28() As TableCell
        Dim ctrl As New TableCell()
        TableCell28 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell28"
        Dim lbl As Label = __BuildControlLabel41()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(lbl)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control178() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function
End Class
End Namespace
