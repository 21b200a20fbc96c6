' Builds part of an admin configuration form as a table of rows, most of which put a caption label
' in the first cell and an input in the second. Each row function creates a TableRow, applies the
' page skin and passes row.Cells to a Sub that appends cells in left-to-right order. Each cell
' function creates a TableCell and attaches its children through
' IParserAccessor.AddParsedSubObject, and the order of those calls is the render order. Leaf
' functions create a Label, TextBox, DropDownList or FilteredTextBoxExtender, store it in the page
' field of the same name so other page code can reach it, and set its ID and layout. An extender
' finds its text box only through the string in TargetControlID, which must equal that box's ID.
' Empty spacer rows and a full-width heading row separate the groups.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits torravan.Konfiguracja

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control218() As TableCell
        Dim cell As New TableCell()
        ' ApplyStyleSheetSkin runs right after construction and before any property is set, so any
        ' value assigned below overrides the skin's value rather than the reverse.
        cell.ApplyStyleSheetSkin(Me)
        Dim childLabel As Label = __BuildControlLabel5()
        ' AddParsedSubObject is reached through the IParserAccessor interface; for a TableCell it
        ' appends the child to the cell's Controls, so the label renders inside this cell.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbSzablonNrZam() As TextBox
        Dim box As New TextBox()
        ' The new box goes into the page field before anything else is set, so the field and the
        ' control tree hold the same instance; reading tbSzablonNrZam.Text elsewhere reads what
        ' this box posted.
        tbSzablonNrZam = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbSzablonNrZam"
        box.CssClass = "textBoxText"
        ' An 80 px width with MaxLength 8; MaxLength renders as the maxlength attribute, so the
        ' browser stops typing after 8 characters.
        box.Width = New Unit(80.0R, UnitType.Pixel)
        box.MaxLength = 8
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control219() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        ' Building this cell always creates and stores a new tbSzablonNrZam too, so calling the
        ' cell builder a second time would replace the instance the field points to.
        Dim childBox As TextBox = __BuildControltbSzablonNrZam()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childBox)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control217(cells As TableCellCollection)
        ' Cells are added in call order, so the label cell becomes column one and the text box
        ' cell column two; swapping the calls swaps the columns.
        Dim firstCell As TableCell = __BuildControl__control218()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control219()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control216() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        ' The row's own Cells collection is filled in place, so the row is complete when it is
        ' returned to its caller.
        __BuildControl__control217(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel2() As Label
        Dim lbl As New Label()
        Label2 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        ' Text starts empty, so the label renders no caption unless something assigns Label2.Text
        ' before rendering.
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control222() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim childLabel As Label = __BuildControlLabel2()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbIlDniKoszyka() As TextBox
        Dim box As New TextBox()
        tbIlDniKoszyka = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbIlDniKoszyka"
        box.CssClass = "textBoxText"
        ' At 30 px the box shows only a few digits, while MaxLength 50 still allows up to 50
        ' characters to be typed.
        box.Width = New Unit(30.0R, UnitType.Pixel)
        box.MaxLength = 50
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender2() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        FilteredTextBoxExtender2 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "FilteredTextBoxExtender2"
        ' TargetControlID is a plain string matched against the ID set in
        ' __BuildControltbIlDniKoszyka; renaming one without the other leaves the extender with no
        ' target.
        extender.TargetControlID = "tbIlDniKoszyka"
        ' ValidChars with FilterType Numbers lets only the digits 0 to 9 through, so typing "1a2"
        ' leaves "12" in the box. The filtering happens in browser script; nothing in this code
        ' checks the posted value.
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control223() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim childBox As TextBox = __BuildControltbIlDniKoszyka()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childBox)
        ' The extender is added after its text box, as a sibling in the same cell, so the box with
        ' the matching ID is already in the tree when the extender looks it up.
        Dim childExtender As FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender2()
        parser.AddParsedSubObject(childExtender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control221(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control222()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control223()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control220() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control221(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel30() As Label
        Dim lbl As New Label()
        Label30 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label30"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control226() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim childLabel As Label = __BuildControlLabel30()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbCzasSesji() As TextBox
        Dim box As New TextBox()
        tbCzasSesji = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbCzasSesji"
        box.CssClass = "textBoxText"
        ' A 40 px width, up to 8 characters, and with the digit filter below the largest value
        ' that can be typed is 99999999.
        box.Width = New Unit(40.0R, UnitType.Pixel)
        box.MaxLength = 8
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender1() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        FilteredTextBoxExtender1 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "FilteredTextBoxExtender1"
        ' This extender targets tbCzasSesji by its ID string, following the same pairing rule as
        ' FilteredTextBoxExtender2.
        extender.TargetControlID = "tbCzasSesji"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control227() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim childBox As TextBox = __BuildControltbCzasSesji()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childBox)
        Dim childExtender As FilteredTextBoxExtender = __BuildControlFilteredTextBoxExtender1()
        parser.AddParsedSubObject(childExtender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control225(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control226()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control227()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control224() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control225(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel52() As Label
        Dim lbl As New Label()
        label52 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label52"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell46() As TableCell
        Dim cell As New TableCell()
        ' Unlike the unnamed cells, this cell is stored in TableCell46 and given an ID, so page
        ' code can reach the cell itself and not only its label.
        TableCell46 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell46"
        Dim childLabel As Label = __BuildControllabel52()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control230() As ListItem
        Dim item As New ListItem()
        ' Only Text is set, so ListItem.Value falls back to the text, and this item reports "TAK"
        ' as both its Text and its Value.
        item.Text = "TAK"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control231() As ListItem
        Dim item As New ListItem()
        item.Text = "NIE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control229(items As ListItemCollection)
        ' Items are added in order, with "TAK" at index 0 and "NIE" at index 1; because no item is
        ' marked Selected, the list shows index 0 on first render.
        Dim firstItem As ListItem = __BuildControl__control230()
        items.Add(firstItem)
        Dim secondItem As ListItem = __BuildControl__control231()
        items.Add(secondItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldl52() As DropDownList
        Dim list As New DropDownList()
        dl52 = list
        list.ApplyStyleSheetSkin(Me)
        list.ID = "dl52"
        ' With AutoPostBack on, every change of selection submits the form at once, so the new
        ' choice reaches the server without waiting for another control to post.
        list.AutoPostBack = True
        ' The items are added after the skin and ID are set, and the list is returned already
        ' populated.
        __BuildControl__control229(list.Items)
        Return list
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell47() As TableCell
        Dim cell As New TableCell()
        TableCell47 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell47"
        Dim childList As DropDownList = __BuildControldl52()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childList)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control228(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell46()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell47()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow24() As TableRow
        Dim row As New TableRow()
        ' The row has both a field, TableRow24, and an ID, so its label-and-list pair can be
        ' addressed as one unit.
        TableRow24 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow24"
        __BuildControl__control228(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel54() As Label
        Dim lbl As New Label()
        label54 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label54"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell48() As TableCell
        Dim cell As New TableCell()
        TableCell48 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell48"
        Dim childLabel As Label = __BuildControllabel54()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltb54() As TextBox
        Dim box As New TextBox()
        tb54 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tb54"
        box.CssClass = "textBoxText"
        box.Width = New Unit(40.0R, UnitType.Pixel)
        ' Same shape as tbCzasSesji: 40 px wide, at most 8 characters, with ftbE limiting those
        ' characters to digits.
        box.MaxLength = 8
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlftbE() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        ftbE = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "ftbE"
        ' ftbE targets tb54 by string, and both are created inside TableCell49, so the pairing
        ' works only while the two IDs stay equal.
        extender.TargetControlID = "tb54"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell49() As TableCell
        Dim cell As New TableCell()
        TableCell49 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell49"
        Dim childBox As TextBox = __BuildControltb54()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childBox)
        Dim childExtender As FilteredTextBoxExtender = __BuildControlftbE()
        parser.AddParsedSubObject(childExtender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control232(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell48()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell49()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow25() As TableRow
        Dim row As New TableRow()
        TableRow25 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow25"
        __BuildControl__control232(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllabel72() As Label
        Dim lbl As New Label()
        label72 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "label72"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell98() As TableCell
        Dim cell As New TableCell()
        TableCell98 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell98"
        Dim childLabel As Label = __BuildControllabel72()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltb72a() As TextBox
        Dim box As New TextBox()
        tb72a = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tb72a"
        box.CssClass = "textBoxText"
        box.Width = New Unit(20.0R, UnitType.Pixel)
        ' MaxLength 2 combined with the digit filter allows "0" through "99" as typed; for example
        ' "75" can be entered, but "7a" becomes "7".
        box.MaxLength = 2
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltb72b() As TextBox
        Dim box As New TextBox()
        tb72b = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tb72b"
        box.CssClass = "textBoxText"
        box.Width = New Unit(20.0R, UnitType.Pixel)
        box.MaxLength = 2
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlftbe72a() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        ftbe72a = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "ftbe72a"
        extender.TargetControlID = "tb72a"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlftbe72b() As FilteredTextBoxExtender
        Dim extender As New FilteredTextBoxExtender()
        ftbe72b = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "ftbe72b"
        extender.TargetControlID = "tb72b"
        extender.FilterMode = FilterModes.ValidChars
        extender.FilterType = FilterTypes.Numbers
        Return extender
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell99() As TableCell
        Dim cell As New TableCell()
        TableCell99 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell99"
        Dim hourBox As TextBox = __BuildControltb72a()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(hourBox)
        ' A literal ":" sits between the two boxes; the newline and tabs after it render as HTML
        ' whitespace, which the browser collapses to a single space.
        parser.AddParsedSubObject(New LiteralControl(":" & vbCrLf & vbTab & "        "))
        Dim minuteBox As TextBox = __BuildControltb72b()
        parser.AddParsedSubObject(minuteBox)
        ' Each box has its own extender, with targets tb72a and tb72b, so the two boxes are
        ' filtered independently; both extenders are added after both boxes so the ":" layout
        ' between the boxes stays intact.
        Dim hourExtender As FilteredTextBoxExtender = __BuildControlftbe72a()
        parser.AddParsedSubObject(hourExtender)
        Dim minuteExtender As FilteredTextBoxExtender = __BuildControlftbe72b()
        parser.AddParsedSubObject(minuteExtender)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control233(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControlTableCell98()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControlTableCell99()
        cells.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow52() As TableRow
        Dim row As New TableRow()
        ' TableRow52 holds the row with the two-box cell; the IDs on this row and on its cells let
        ' page code reach each of them by name.
        TableRow52 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow52"
        __BuildControl__control233(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control236() As TableCell
        Dim cell As New TableCell()
        ' This cell is left empty; the row that holds it carries the height, so the row serves
        ' only as vertical space.
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control235(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control236()
        cells.Add(firstCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control234() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        ' A 10 px spacer height, set on the row rather than on its single cell.
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control235(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control239() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        ' ColumnSpan 2 stretches this single cell across both columns of the two-cell rows, so the
        ' heading runs over the label and input columns.
        cell.ColumnSpan = 2
        cell.CssClass = "naglkonf"
        Dim parser As IParserAccessor = cell
        ' The heading text is wrapped in newlines and tabs that collapse to whitespace when
        ' rendered, so only "Poczta elektroniczna i internet" is visible, styled by the naglkonf
        ' class.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "        Poczta elektroniczna i internet" & vbCrLf & vbTab & vbTab & "    "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control238(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control239()
        cells.Add(firstCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control237() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control238(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control242() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control241(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control242()
        cells.Add(firstCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control240() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        ' A 5 px spacer row, built the same way as the 10 px one with a single empty cell.
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control241(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel22() As Label
        Dim lbl As New Label()
        Label22 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label22"
        lbl.Text = ""
        Return lbl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control245() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim childLabel As Label = __BuildControlLabel22()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbNazwaSklepu() As TextBox
        Dim box As New TextBox()
        tbNazwaSklepu = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbNazwaSklepu"
        box.CssClass = "textBoxText"
        ' Unlike the other text boxes, no Width is set here, so the width comes from the skin, the
        ' textBoxText class or the browser default; MaxLength caps typing at 50 characters.
        box.MaxLength = 50
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control246() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim childBox As TextBox = __BuildControltbNazwaSklepu()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(childBox)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control244(cells As TableCellCollection)
        ' Pairs the Label22 caption cell with the tbNazwaSklepu input cell, in the same two-column
        ' layout as the earlier rows.
        Dim firstCell As TableCell = __BuildControl__control245()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control246()
        cells.Add(secondCell)
    End Sub

End Class
End Namespace
