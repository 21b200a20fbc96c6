' Builds part of a page's control tree in code: each builder method creates one control, usually
' stores it in the page field of the same name, applies the theme skin, sets its ID and
' properties, and returns it to the builder above. Control flows top-down:
' __BuildControlvZamawiajacy builds table tZamawiajacy, __BuildControl__control39 fills its rows,
' each row builder calls a cell-collection builder, and the cell builders call the text box,
' label, button or check box builders. The later builders produce rows for a section titled "Dane
' zamówienia", with the cbInnyAdres check box and label/text box rows for a shipping address. The
' page fields assigned here are how code in the torravan.koszyk base class reaches these controls.
' Implementing IRequiresSessionState gives the page read/write session access.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class KoszykPage
    Inherits torravan.koszyk
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this builder. The row is stored in
    ''' TableRow13 and gets its cells from __BuildControl__control58. It goes back to
    ''' __BuildControl__control39, which adds it as the thirteenth row of tZamawiajacy.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow13() As TableRow
        Dim row As New TableRow()
        TableRow13 = row
        ' The skin is applied before any property is set, so values assigned explicitly afterwards
        ' override the skin's values for the same properties.
        row.ApplyStyleSheetSkin(Me)
        ' A fixed ID gives the control a stable UniqueID, which lets view state and posted values
        ' map back to it on postback.
        row.ID = "TableRow13"
        __BuildControl__control58(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell for the first column of TableRow14. It holds only the static text "Nazwa firmy:".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell40() As TableCell
        Dim cell As New TableCell()
        TableCell40 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell40"
        ' Going through IParserAccessor adds the literal as a child exactly as markup content
        ' would be added, so it renders inside the cell.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Nazwa firmy:"))
        Return cell
    End Function

    ''' <summary>
    ''' Unlike the shipping text boxes, tbFirma gets no MaxLength, Width or Enabled setting, so it
    ''' stays enabled with no client-side length limit.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbFirma() As TextBox
        Dim box As New TextBox()
        tbFirma = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbFirma"
        ' CssClass is set after ApplyStyleSheetSkin, so "textBoxText" wins over any skin class.
        box.CssClass = "textBoxText"
        Return box
    End Function

    ''' <summary>
    ''' Middle cell of TableRow14. tbFirma is fully built, with its field assigned, before it is
    ''' added as the cell's child.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell41() As TableCell
        Dim cell As New TableCell()
        TableCell41 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell41"
        Dim box As TextBox = __BuildControltbFirma()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    ''' <summary>
    ''' TableCell42 is an empty third cell. It gives TableRow14 three cells, like TableRow15, which
    ''' lines up with lInfo2's ColumnSpan of 3.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell42() As TableCell
        Dim cell As New TableCell()
        TableCell42 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell42"
        Return cell
    End Function

    ''' <summary>
    ''' The order of the Add calls sets the column order: label, text box, then the empty cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control59(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell40()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell41()
        __ctrl.Add(cell2)
        Dim cell3 As TableCell = __BuildControlTableCell42()
        __ctrl.Add(cell3)
    End Sub

    ''' <summary>
    ''' TableRow14 is the fourteenth row added by __BuildControl__control39.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow14() As TableRow
        Dim row As New TableRow()
        TableRow14 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow14"
        __BuildControl__control59(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' TableCell3 and TableCell7 are both empty. TableRow3 therefore renders as a two-cell row with
    ''' no content.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell3() As TableCell
        Dim cell As New TableCell()
        TableCell3 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell3"
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell7() As TableCell
        Dim cell As New TableCell()
        TableCell7 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell7"
        Return cell
    End Function

    ''' <summary>
    ''' Adds the two empty cells in order, so TableCell3 is the first column and TableCell7 the
    ''' second.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell3()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell7()
        __ctrl.Add(cell2)
    End Sub

    ''' <summary>
    ''' Despite its number, TableRow3 is added fifteenth, between TableRow14 and TableRow15, because
    ''' position comes from the order of the Add calls, not from the ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow3() As TableRow
        Dim row As New TableRow()
        TableRow3 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow3"
        __BuildControl__control60(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell43() As TableCell
        Dim cell As New TableCell()
        TableCell43 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell43"
        Return cell
    End Function

    ''' <summary>
    ''' bDalej shows "Dalej". With ValidationGroup "Konto" and CausesValidation at its default, a
    ''' click validates only validators in the "Konto" group. Validators in other groups do not
    ''' block the postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbDalej() As Button
        Dim btn As New Button()
        bDalej = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bDalej"
        btn.CssClass = "but1"
        btn.Text = "Dalej"
        btn.ValidationGroup = "Konto"
        Return btn
    End Function

    ''' <summary>
    ''' Puts bDalej in the middle column, the same column that holds the text boxes in TableRow14.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell44() As TableCell
        Dim cell As New TableCell()
        TableCell44 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell44"
        Dim btn As Button = __BuildControlbDalej()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(btn)
        Return cell
    End Function

    ''' <summary>
    ''' TableCell45 is empty and keeps TableRow15 at three cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell45() As TableCell
        Dim cell As New TableCell()
        TableCell45 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell45"
        Return cell
    End Function

    ''' <summary>
    ''' Adds an empty cell, the button cell and another empty cell, in that order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell43()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell44()
        __ctrl.Add(cell2)
        Dim cell3 As TableCell = __BuildControlTableCell45()
        __ctrl.Add(cell3)
    End Sub

    ''' <summary>
    ''' TableRow15 is the sixteenth row, placed after TableRow3.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow15() As TableRow
        Dim row As New TableRow()
        TableRow15 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow15"
        __BuildControl__control61(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' lInfo2 starts with no text and no CssClass, so it renders empty until something sets its
    ''' Text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllInfo2() As Label
        Dim lbl As New Label()
        lInfo2 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lInfo2"
        Return lbl
    End Function

    ''' <summary>
    ''' A ColumnSpan of 3 stretches this single cell across all three columns of the three-cell
    ''' rows, such as TableRow14 and TableRow15.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell46() As TableCell
        Dim cell As New TableCell()
        TableCell46 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell46"
        cell.ColumnSpan = 3
        Dim lbl As Label = __BuildControllInfo2()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    ''' <summary>
    ''' TableRow16 gets only this one spanning cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell46()
        __ctrl.Add(cell1)
    End Sub

    ''' <summary>
    ''' TableRow16 is the last of the seventeen rows added to tZamawiajacy.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow16() As TableRow
        Dim row As New TableRow()
        TableRow16 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow16"
        __BuildControl__control62(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Each builder runs and its row is added immediately. Collection order is render order, so
    ''' reordering these pairs moves rows on screen without changing any row ID or field. Row 1 is
    ''' TableRow4 and rows 2 to 4 come from __BuildControl__control41, 44 and 47.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(__ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControlTableRow4()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control41()
        __ctrl.Add(row2)
        Dim row3 As TableRow = __BuildControl__control44()
        __ctrl.Add(row3)
        Dim row4 As TableRow = __BuildControl__control47()
        __ctrl.Add(row4)
        Dim row5 As TableRow = __BuildControlTableRow5()
        __ctrl.Add(row5)
        Dim row6 As TableRow = __BuildControlTableRow6()
        __ctrl.Add(row6)
        Dim row7 As TableRow = __BuildControlTableRow7()
        __ctrl.Add(row7)
        Dim row8 As TableRow = __BuildControlTableRow8()
        __ctrl.Add(row8)
        Dim row9 As TableRow = __BuildControlTableRow9()
        __ctrl.Add(row9)
        Dim row10 As TableRow = __BuildControlTableRow10()
        __ctrl.Add(row10)
        Dim row11 As TableRow = __BuildControlTableRow11()
        __ctrl.Add(row11)
        Dim row12 As TableRow = __BuildControlTableRow12()
        __ctrl.Add(row12)
        Dim row13 As TableRow = __BuildControlTableRow13()
        __ctrl.Add(row13)
        Dim row14 As TableRow = __BuildControlTableRow14()
        __ctrl.Add(row14)
        Dim row15 As TableRow = __BuildControlTableRow3()
        __ctrl.Add(row15)
        Dim row16 As TableRow = __BuildControlTableRow15()
        __ctrl.Add(row16)
        Dim row17 As TableRow = __BuildControlTableRow16()
        __ctrl.Add(row17)
    End Sub

    ''' <summary>
    ''' Table properties are set first and rows are added last. Explicit property values are
    ''' assigned after the skin, so they override any skin settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltZamawiajacy() As Table
        Dim tbl As New Table()
        tZamawiajacy = tbl
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "tZamawiajacy"
        ' A zero-pixel border width renders the table without a border. CellSpacing 0 and
        ' CellPadding 3 set the gap between cells and the padding inside them.
        tbl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        tbl.CellSpacing = 0
        tbl.CellPadding = 3
        __BuildControl__control39(tbl.Rows)
        Return tbl
    End Function

    ''' <summary>
    ''' The View gets no ApplyStyleSheetSkin call here. The CR/LF-plus-spaces literals before and
    ''' after the table reproduce the markup's whitespace in the rendered output.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlvZamawiajacy() As View
        Dim vw As New View()
        vZamawiajacy = vw
        vw.ID = "vZamawiajacy"
        Dim parser As IParserAccessor = vw
        ' The literal is a separate child control, so the View's children are literal, table,
        ' literal, in that order.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim tbl As Table = __BuildControltZamawiajacy()
        parser.AddParsedSubObject(tbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return vw
    End Function

    ''' <summary>
    ''' Label1 holds the fixed heading "Dane zamówienia" and is styled by CssClass "text11b".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim lbl As New Label()
        Label1 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label1"
        lbl.Text = "Dane zamówienia"
        lbl.CssClass = "text11b"
        Return lbl
    End Function

    ''' <summary>
    ''' TableCell4 spans two columns, matching the label/text box width of rows TableRow19 to
    ''' TableRow22. CssClass "tytul" styles the heading cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell4() As TableCell
        Dim cell As New TableCell()
        TableCell4 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell4"
        cell.ColumnSpan = 2
        cell.CssClass = "tytul"
        Dim lbl As Label = __BuildControlLabel1()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(lbl)
        Return cell
    End Function

    ''' <summary>
    ''' TableRow17 holds just the heading cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell4()
        __ctrl.Add(cell1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow17() As TableRow
        Dim row As New TableRow()
        TableRow17 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow17"
        __BuildControl__control64(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' This blank cell has no ID and no page field, so code can reach it only through its row's
    ''' Cells collection.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControl__control67()
        __ctrl.Add(cell1)
    End Sub

    ''' <summary>
    ''' Spacer row with a fixed 10-pixel height and one blank two-column cell. Without an ID, any ID
    ''' it needs is generated automatically.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control66(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' AutoPostBack makes every toggle of cbInnyAdres submit the form at once. The check box starts
    ''' checked, and the shipping text boxes below start with Enabled = False, which matches that
    ''' checked state.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcbInnyAdres() As CheckBox
        Dim chk As New CheckBox()
        cbInnyAdres = chk
        chk.ApplyStyleSheetSkin(Me)
        chk.ID = "cbInnyAdres"
        chk.AutoPostBack = True
        ' This is only the initial state. On postback, the posted form value sets Checked again.
        chk.Checked = True
        chk.Text = "Adres wysyłkowy taki sam jak zamawiającego"
        Return chk
    End Function

    ''' <summary>
    ''' TableCell6 spans both columns, so the check box and its text take the whole row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell6() As TableCell
        Dim cell As New TableCell()
        TableCell6 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell6"
        cell.ColumnSpan = 2
        Dim chk As CheckBox = __BuildControlcbInnyAdres()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(chk)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell6()
        __ctrl.Add(cell1)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow18() As TableRow
        Dim row As New TableRow()
        TableRow18 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow18"
        __BuildControl__control68(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell with the static text "Imię i Nazwisko:" for the tbOsoba row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell8() As TableCell
        Dim cell As New TableCell()
        TableCell8 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell8"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Imię i Nazwisko:"))
        Return cell
    End Function

    ''' <summary>
    ''' MaxLength 81 renders as a maxlength attribute that limits typing in the browser only. The
    ''' server does not enforce it. Because the box is disabled, browsers do not submit its value,
    ''' so on postback it keeps its view-state text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbOsoba() As TextBox
        Dim box As New TextBox()
        tbOsoba = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbOsoba"
        box.CssClass = "textBoxText"
        ' Width is 200 pixels, the same width as the shipping text boxes.
        box.MaxLength = 81
        box.Enabled = False
        box.Width = New Unit(200.0R, UnitType.Pixel)
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell9() As TableCell
        Dim cell As New TableCell()
        TableCell9 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell9"
        Dim box As TextBox = __BuildControltbOsoba()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell8()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell9()
        __ctrl.Add(cell2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow19() As TableRow
        Dim row As New TableRow()
        TableRow19 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow19"
        __BuildControl__control69(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell with the static text "Ulica i numer:" for the tbUlicaWysylka row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell47() As TableCell
        Dim cell As New TableCell()
        TableCell47 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell47"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Ulica i numer:"))
        Return cell
    End Function

    ''' <summary>
    ''' tbUlicaWysylka has a client-side limit of 50 characters. Like tbOsoba, it starts disabled,
    ''' so its value is not posted until it is enabled again.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbUlicaWysylka() As TextBox
        Dim box As New TextBox()
        tbUlicaWysylka = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbUlicaWysylka"
        box.CssClass = "textBoxText"
        box.MaxLength = 50
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.Enabled = False
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell48() As TableCell
        Dim cell As New TableCell()
        TableCell48 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell48"
        Dim box As TextBox = __BuildControltbUlicaWysylka()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell47()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell48()
        __ctrl.Add(cell2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow20() As TableRow
        Dim row As New TableRow()
        TableRow20 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow20"
        __BuildControl__control70(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell with the static text "Kod pocztowy:" for the tbKodWysylka row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell49() As TableCell
        Dim cell As New TableCell()
        TableCell49 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell49"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Kod pocztowy:"))
        Return cell
    End Function

    ''' <summary>
    ''' tbKodWysylka has the shortest limit here, 20 characters, and uses the same 200-pixel width
    ''' and disabled start as the other shipping boxes.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbKodWysylka() As TextBox
        Dim box As New TextBox()
        tbKodWysylka = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbKodWysylka"
        box.CssClass = "textBoxText"
        box.MaxLength = 20
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.Enabled = False
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell50() As TableCell
        Dim cell As New TableCell()
        TableCell50 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell50"
        Dim box As TextBox = __BuildControltbKodWysylka()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell49()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell50()
        __ctrl.Add(cell2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow21() As TableRow
        Dim row As New TableRow()
        TableRow21 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow21"
        __BuildControl__control71(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Label cell with the static text "Miejscowość:" for the tbMiejscowoscWysylka row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell51() As TableCell
        Dim cell As New TableCell()
        TableCell51 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell51"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Miejscowość:"))
        Return cell
    End Function

    ''' <summary>
    ''' tbMiejscowoscWysylka allows up to 50 typed characters and starts disabled, like
    ''' tbUlicaWysylka.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbMiejscowoscWysylka() As TextBox
        Dim box As New TextBox()
        tbMiejscowoscWysylka = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "tbMiejscowoscWysylka"
        box.CssClass = "textBoxText"
        box.MaxLength = 50
        box.Width = New Unit(200.0R, UnitType.Pixel)
        box.Enabled = False
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell52() As TableCell
        Dim cell As New TableCell()
        TableCell52 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell52"
        Dim box As TextBox = __BuildControltbMiejscowoscWysylka()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(box)
        Return cell
    End Function

    ''' <summary>
    ''' In TableRow22, as in TableRow19 to TableRow21, the label cell is added before the text box
    ''' cell, so labels render on the left.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(__ctrl As TableCellCollection)
        Dim cell1 As TableCell = __BuildControlTableCell51()
        __ctrl.Add(cell1)
        Dim cell2 As TableCell = __BuildControlTableCell52()
        __ctrl.Add(cell2)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow22() As TableRow
        Dim row As New TableRow()
        TableRow22 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow22"
        __BuildControl__control72(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' TableCell53 shows the same text as TableCell40, but it is a separate cell with its own ID
    ''' and field. Changing one does not affect the other.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell53() As TableCell
        Dim cell As New TableCell()
        TableCell53 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell53"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Nazwa firmy:"))
        Return cell
    End Function

End Class
End Namespace
