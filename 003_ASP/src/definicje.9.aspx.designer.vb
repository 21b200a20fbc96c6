Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class admin_definicje_aspx
        Inherits torravan.Definicje

        <DebuggerNonUserCode()>
        Private Function __BuildControltbKomPowitalny() As TextBox
            Dim ctrl As New TextBox()
            tbKomPowitalny = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbKomPowitalny"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell5() As TableCell
            Dim ctrl As New TableCell()
            TableCell5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell5"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Informacja dla użytkownika niezalogowanego:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbKomPowitalny()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control407(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControl__control408()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell5()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control406() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            __BuildControl__control407(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell1() As TableCell
            Dim ctrl As New TableCell()
            TableCell1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell1"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control409(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell1()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As TableRow
            Dim ctrl As New TableRow()
            TableRow1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow1"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control409(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbTech() As TextBox
            Dim ctrl As New TextBox()
            tbTech = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbTech"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell2() As TableCell
            Dim ctrl As New TableCell()
            TableCell2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell2"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Komunikat strony technicznej:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbTech()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbZamInfo() As TextBox
            Dim ctrl As New TextBox()
            tbZamInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbZamInfo"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell7() As TableCell
            Dim ctrl As New TableCell()
            TableCell7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell7"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Dodatkowe informacje w e-mailu o zamówieniu:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbZamInfo()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control410(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell2()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell7()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow2() As TableRow
            Dim ctrl As New TableRow()
            TableRow2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow2"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control410(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell3() As TableCell
            Dim ctrl As New TableCell()
            TableCell3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell3"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control411(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell3()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow3() As TableRow
            Dim ctrl As New TableRow()
            TableRow3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow3"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control411(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbInformacje() As TextBox
            Dim ctrl As New TextBox()
            tbInformacje = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbInformacje"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell4() As TableCell
            Dim ctrl As New TableCell()
            TableCell4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell4"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Własne elementy nagłówka (nad menu):<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbInformacje()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbKontoInfo() As TextBox
            Dim ctrl As New TextBox()
            tbKontoInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbKontoInfo"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell9() As TableCell
            Dim ctrl As New TableCell()
            TableCell9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell9"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Dodatkowe informacje w e-mailu o nowym koncie:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbKontoInfo()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control412(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell4()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell9()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow4() As TableRow
            Dim ctrl As New TableRow()
            TableRow4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow4"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control412(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell29() As TableCell
            Dim ctrl As New TableCell()
            TableCell29 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell29"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control413(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell29()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow26() As TableRow
            Dim ctrl As New TableRow()
            TableRow26 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow26"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control413(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbZalogowany() As TextBox
            Dim ctrl As New TextBox()
            tbZalogowany = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbZalogowany"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell27() As TableCell
            Dim ctrl As New TableCell()
            TableCell27 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell27"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Informacja dla użytkownika zalogowanego:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbZalogowany()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbB2B() As TextBox
            Dim ctrl As New TextBox()
            tbB2B = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbB2B"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell28() As TableCell
            Dim ctrl As New TableCell()
            TableCell28 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell28"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Opis przy oknie logowania w trybie B2B:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbB2B()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control414(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell27()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell28()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow25() As TableRow
            Dim ctrl As New TableRow()
            TableRow25 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow25"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control414(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell56() As TableCell
            Dim ctrl As New TableCell()
            TableCell56 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell56"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control415(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell56()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow42() As TableRow
            Dim ctrl As New TableRow()
            TableRow42 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow42"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control415(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbBlokadaSprzedazy() As TextBox
            Dim ctrl As New TextBox()
            tbBlokadaSprzedazy = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbBlokadaSprzedazy"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell57() As TableCell
            Dim ctrl As New TableCell()
            TableCell57 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell57"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Komunikat o blokadzie sprzedaży dla klienta:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbBlokadaSprzedazy()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbPotwierdzenieZamowienia() As TextBox
            Dim ctrl As New TextBox()
            tbPotwierdzenieZamowienia = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbPotwierdzenieZamowienia"
            ctrl.CssClass = "textBoxText"
            ctrl.Height = New Unit(120.0R, UnitType.Pixel)
            ctrl.Width = New Unit(430.0R, UnitType.Pixel)
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            ctrl.Text = " JESZCZE NIE AKTYWNY!!!"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell58() As TableCell
            Dim ctrl As New TableCell()
            TableCell58 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell58"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Informacja dla użytkownika po potwierdzeniu zamówienia:<br />" & vbCrLf & "            "))
            Dim textBox As TextBox = __BuildControltbPotwierdzenieZamowienia()
            parser.AddParsedSubObject(textBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control416(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell57()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell58()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow43() As TableRow
            Dim ctrl As New TableRow()
            TableRow43 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow43"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control416(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell6() As TableCell
            Dim ctrl As New TableCell()
            TableCell6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell6"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control417(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell6()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow6() As TableRow
            Dim ctrl As New TableRow()
            TableRow6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow6"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control417(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbNaglowek() As Button
            Dim ctrl As New Button()
            bNaglowek = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bNaglowek"
            ctrl.CssClass = "but1"
            ctrl.Text = "Zapisz zmiany"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell8() As TableCell
            Dim ctrl As New TableCell()
            TableCell8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell8"
            Dim saveButton As Button = __BuildControlbNaglowek()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(saveButton)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control418(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell8()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow5() As TableRow
            Dim ctrl As New TableRow()
            TableRow5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow5"
            __BuildControl__control418(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell10() As TableCell
            Dim ctrl As New TableCell()
            TableCell10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell10"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control419(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell10()
            cells.Add(cell)
        End Sub

    End Class
End Namespace
