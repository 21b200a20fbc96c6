' Builds part of a configuration form's control tree as an ASP.NET table. Most rows hold two
' cells: a caption Label on the left and an input on the right, either a "TAK"/"NIE" drop-down or
' a filtered text box. Single-cell spacer rows and a heading row sit among them. Control flows
' top-down: a row builder fills its Cells through a collection filler, which calls the cell
' builders, which build the cells' children, so building one row builds its whole subtree.
' Builders that assign an ID also store the new control in the same-named page field, which is how
' the page class reads and sets these controls. Each builder that creates a control calls
' ApplyStyleSheetSkin before setting its own properties.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits torravan.Konfiguracja

    ''' <summary>
    ''' Adds the two items in order, so the first one added takes index 0. A DropDownList shows
    ''' index 0 as selected when nothing else sets SelectedIndex.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control177(ByVal collection As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control178()
        collection.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control179()
        collection.Add(secondItem)
    End Sub

    ''' <summary>
    ''' Stores the instance in the dlCzyPromoDlaGrup field before configuring it, so page code works
    ''' with the same object that ends up in the tree. Without AutoPostBack, a change here only
    ''' reaches the server with the next form submission.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyPromoDlaGrup() As DropDownList
        Dim ctrl As New DropDownList()
        dlCzyPromoDlaGrup = ctrl
        ' The skin is applied before ID and the other properties are set, so any value assigned
        ' explicitly below overrides the same property from the theme's skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ' View state and posted form values are matched back to the control through this ID, so it
        ' has to stay unique within the page's naming container.
        ctrl.ID = "dlCzyPromoDlaGrup"
        __BuildControl__control177(ctrl.Items)
        Return ctrl
    End Function

    ''' <summary>
    ''' AddParsedSubObject is the same path that children declared in markup take. The drop-down
    ''' becomes this cell's only child control and renders inside it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell29() As TableCell
        Dim ctrl As New TableCell()
        TableCell29 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell29"
        Dim child As DropDownList = __BuildControldlCzyPromoDlaGrup()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    ''' <summary>
    ''' The order of addition fixes the column order: TableCell28 renders in the first column and
    ''' TableCell29, which holds dlCzyPromoDlaGrup, in the second.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control176(ByVal collection As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell28()
        collection.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell29()
        collection.Add(secondCell)
    End Sub

    ''' <summary>
    ''' Filling Cells here through __BuildControl__control176 builds both cells and their children,
    ''' so this single call produces the whole row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow15() As TableRow
        Dim ctrl As New TableRow()
        TableRow15 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow15"
        __BuildControl__control176(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Text starts as an empty string, so the caption renders empty unless page code assigns
    ''' Label42.Text before rendering.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel42() As Label
        Dim ctrl As New Label()
        Label42 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label42"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell30() As TableCell
        Dim ctrl As New TableCell()
        TableCell30 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell30"
        Dim child As Label = __BuildControlLabel42()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    ''' <summary>
    ''' ListItem is not a Control, so the item builders set no ID and apply no skin. With only Text
    ''' set, the item's Value falls back to its Text, so SelectedValue reads "TAK" or "NIE".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control182() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control183() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    ''' <summary>
    ''' "TAK" is added first and takes index 0, which is the default selection; "NIE" takes index 1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control181(ByVal collection As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control182()
        collection.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control183()
        collection.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyRabatNaZam() As DropDownList
        Dim ctrl As New DropDownList()
        dlCzyRabatNaZam = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyRabatNaZam"
        ' AutoPostBack makes the browser submit the form as soon as the selection changes, so the
        ' server receives the new value and can raise SelectedIndexChanged in that request.
        ' dlCzyPromoDlaGrup, dl40 and dlCzyRezerwacjaAutom do not set this.
        ctrl.AutoPostBack = True
        __BuildControl__control181(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell31() As TableCell
        Dim ctrl As New TableCell()
        TableCell31 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell31"
        Dim child As DropDownList = __BuildControldlCzyRabatNaZam()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    ''' <summary>
    ''' Left cell TableCell30 holds Label42 and right cell TableCell31 holds dlCzyRabatNaZam, giving
    ''' the caption-then-input pair.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control180(ByVal collection As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell30()
        collection.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell31()
        collection.Add(secondCell)
    End Sub

    ''' <summary>
    ''' TableRow16 gets both an ID and a page field, so page code can reach the whole row and not
    ''' only the controls inside it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow16() As TableRow
        Dim ctrl As New TableRow()
        TableRow16 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow16"
        __BuildControl__control180(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Another caption that starts empty; it sits beside dl75 in TableRow55.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel75() As Label
        Dim ctrl As New Label()
        Label75 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label75"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell102() As TableCell
        Dim ctrl As New TableCell()
        TableCell102 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell102"
        Dim child As Label = __BuildControlLabel75()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control186() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control187() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control185(ByVal collection As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control186()
        collection.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control187()
        collection.Add(secondItem)
    End Sub

    ''' <summary>
    ''' Built like dlCzyRabatNaZam: the field is assigned first, and the items are filled from
    ''' __BuildControl__control185.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldl75() As DropDownList
        Dim ctrl As New DropDownList()
        dl75 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dl75"
        ' This list also posts back on every change. Its items mirror the other lists: "TAK" at
        ' index 0 and "NIE" at index 1.
        ctrl.AutoPostBack = True
        __BuildControl__control185(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell103() As TableCell
        Dim ctrl As New TableCell()
        TableCell103 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell103"
        Dim child As DropDownList = __BuildControldl75()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control184(ByVal collection As TableCellCollection)
        ' TableCell102 with Label75 goes left and TableCell103 with dl75 goes right.
        Dim firstCell As TableCell = __BuildControlTableCell102()
        collection.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell103()
        collection.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow55() As TableRow
        Dim ctrl As New TableRow()
        TableRow55 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow55"
        __BuildControl__control184(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' A spacer cell with no ID, no field and no content; it exists only so the row has a cell to
    ''' carry its height.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control190() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control189(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control190()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control188() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ' 10.0R is a Double literal, so the row renders with a height of 10 pixels. The row has
        ' one cell, so its second column stays empty.
        Dim rowHeight As Unit = New Unit(10.0R, UnitType.Pixel)
        ctrl.Height = rowHeight
        __BuildControl__control189(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control193() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ' A span of 2 stretches the heading across both the caption and input columns used by the
        ' two-cell rows.
        ctrl.ColumnSpan = 2
        ctrl.CssClass = "naglkonf"
        Dim parser As IParserAccessor = ctrl
        ' The literal keeps the line breaks and tabs from the markup. HTML collapses that
        ' whitespace, so only "Parametry transakcji" is visible in the cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "Parametry transakcji" & vbCrLf & vbTab & vbTab))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control192(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control193()
        collection.Add(cell)
    End Sub

    ''' <summary>
    ''' The heading row has no ID and no field, so page code cannot address it directly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control191() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control192(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control196() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control195(ByVal collection As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control196()
        collection.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control194() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ' A shorter 5-pixel spacer, built the same way as the 10-pixel one in
        ' __BuildControl__control188.
        Dim rowHeight As Unit = New Unit(5.0R, UnitType.Pixel)
        ctrl.Height = rowHeight
        __BuildControl__control195(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim ctrl As New Label()
        Label1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' This cell has no ID or field, but the Label1 it holds does, so page code reaches the caption
    ''' only through the label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control199() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As Label = __BuildControlLabel1()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbWartTrans() As TextBox
        Dim ctrl As New TextBox()
        tbWartTrans = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbWartTrans"
        ctrl.CssClass = "textBoxText"
        ' The 40-pixel width only limits what is displayed. MaxLength 50 still permits up to 50
        ' characters, so longer entries scroll inside the narrow box.
        Dim boxWidth As Unit = New Unit(40.0R, UnitType.Pixel)
        ctrl.Width = boxWidth
        ctrl.MaxLength = 50
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender4() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        FilteredTextBoxExtender4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender4"
        ' TargetControlID is resolved by ID within the same naming container, so it must equal
        ' tbWartTrans's ID exactly. Renaming one without the other leaves the extender with no
        ' target.
        ctrl.TargetControlID = "tbWartTrans"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ' With FilterMode ValidChars and FilterType Numbers, the browser-side filter accepts digit
        ' keystrokes in the box. The filter acts on keystrokes only.
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
        ctrl.ValidChars = ","
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control200() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim textBox As TextBox = __BuildControltbWartTrans()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(textBox)
        ' The extender is added after the text box in the same cell. It contributes script bound
        ' to the box rather than visible markup of its own.
        Dim extender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender4()
        parser.AddParsedSubObject(extender)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control198(ByVal collection As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control199()
        collection.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control200()
        collection.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control197() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control198(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel4() As Label
        Dim ctrl As New Label()
        Label4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control203() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As Label = __BuildControlLabel4()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbIdSprzDet() As TextBox
        Dim ctrl As New TextBox()
        tbIdSprzDet = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIdSprzDet"
        ctrl.CssClass = "textBoxText"
        ' A 30-pixel display width with the same 50-character MaxLength as tbWartTrans.
        Dim boxWidth As Unit = New Unit(30.0R, UnitType.Pixel)
        ctrl.Width = boxWidth
        ctrl.MaxLength = 50
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender3() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        FilteredTextBoxExtender3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender3"
        ' Bound to tbIdSprzDet by ID, so the two strings must change together.
        ctrl.TargetControlID = "tbIdSprzDet"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ' Uses the same digit filter as FilteredTextBoxExtender4 but sets no extra ValidChars.
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control204() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim textBox As TextBox = __BuildControltbIdSprzDet()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(textBox)
        ' The text box comes first and the extender second, matching the layout of the tbWartTrans
        ' cell.
        Dim extender As AjaxControlToolkit.FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender3()
        parser.AddParsedSubObject(extender)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control202(ByVal collection As TableCellCollection)
        ' Label4 sits in the left cell and tbIdSprzDet with its extender in the right cell;
        ' neither cell has an ID or field.
        Dim firstCell As TableCell = __BuildControl__control203()
        collection.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control204()
        collection.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control201() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control202(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel40() As Label
        Dim ctrl As New Label()
        Label40 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label40"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell32() As TableCell
        Dim ctrl As New TableCell()
        TableCell32 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell32"
        Dim child As Label = __BuildControlLabel40()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control207() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control208() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control206(ByVal collection As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control207()
        collection.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control208()
        collection.Add(secondItem)
    End Sub

    ''' <summary>
    ''' Unlike dl75, this list has no AutoPostBack, so its value is read only when something else
    ''' submits the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldl40() As DropDownList
        Dim ctrl As New DropDownList()
        dl40 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dl40"
        __BuildControl__control206(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell33() As TableCell
        Dim ctrl As New TableCell()
        TableCell33 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell33"
        Dim child As DropDownList = __BuildControldl40()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control205(ByVal collection As TableCellCollection)
        ' TableCell32 with Label40 goes left and TableCell33 with dl40 goes right.
        Dim firstCell As TableCell = __BuildControlTableCell32()
        collection.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell33()
        collection.Add(secondCell)
    End Sub

    ''' <summary>
    ''' TableRow17 gets an ID and field like the other named rows, so page code can reach it as a
    ''' unit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow17() As TableRow
        Dim ctrl As New TableRow()
        TableRow17 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow17"
        __BuildControl__control205(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel15() As Label
        Dim ctrl As New Label()
        Label15 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label15"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control211() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As Label = __BuildControlLabel15()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control214() As ListItem
        Dim item As New ListItem()
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control215() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control213(ByVal collection As ListItemCollection)
        Dim firstItem As ListItem = __BuildControl__control214()
        collection.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control215()
        collection.Add(secondItem)
    End Sub

    ''' <summary>
    ''' Same "TAK"/"NIE" list with no AutoPostBack; its field dlCzyRezerwacjaAutom is the only
    ''' handle page code has, because the cell around it has none.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyRezerwacjaAutom() As DropDownList
        Dim ctrl As New DropDownList()
        dlCzyRezerwacjaAutom = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyRezerwacjaAutom"
        __BuildControl__control213(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control212() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As DropDownList = __BuildControldlCzyRezerwacjaAutom()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control210(ByVal collection As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control211()
        collection.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control212()
        collection.Add(secondCell)
    End Sub

    ''' <summary>
    ''' This row and its cells have no IDs, but Label15 and dlCzyRezerwacjaAutom inside them are
    ''' still reachable through their own fields.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control209() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control210(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Follows the empty-caption pattern: the instance is stored in Label5 before the skin and ID
    ''' are applied, and its text starts empty.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel5() As Label
        Dim ctrl As New Label()
        Label5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label5"
        ctrl.Text = ""
        Return ctrl
    End Function

End Class
End Namespace
