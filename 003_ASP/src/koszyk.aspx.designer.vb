Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class KoszykPage
        Inherits torravan.koszyk
        Implements System.Web.SessionState.IRequiresSessionState

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfv1() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfv1 = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfv1"
            validator.ControlToValidate = "tbImie"
            validator.ValidationGroup = "Konto"
            validator.ErrorMessage = "Brak!"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell15() As TableCell
            Dim cell As New TableCell()
            TableCell15 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell15"
            Dim validator As RequiredFieldValidator = __BuildControlrfv1()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell13()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell14()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell15()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow5() As TableRow
            Dim row As New TableRow()
            TableRow5 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow5"
            __BuildControl__control50(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell16() As TableCell
            Dim cell As New TableCell()
            TableCell16 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell16"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("*Nazwisko:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbNazwisko() As TextBox
            Dim textBox As New TextBox()
            tbNazwisko = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbNazwisko"
            textBox.CssClass = "textBoxText"
            textBox.MaxLength = 50
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell17() As TableCell
            Dim cell As New TableCell()
            TableCell17 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell17"
            Dim textBox As TextBox = __BuildControltbNazwisko()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfv2() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfv2 = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfv2"
            validator.ControlToValidate = "tbNazwisko"
            validator.ValidationGroup = "Konto"
            validator.ErrorMessage = "Brak!"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell18() As TableCell
            Dim cell As New TableCell()
            TableCell18 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell18"
            Dim validator As RequiredFieldValidator = __BuildControlrfv2()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell16()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell17()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell18()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow6() As TableRow
            Dim row As New TableRow()
            TableRow6 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow6"
            __BuildControl__control51(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell19() As TableCell
            Dim cell As New TableCell()
            TableCell19 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell19"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("*Kod pocztowy:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbKod() As TextBox
            Dim textBox As New TextBox()
            tbKod = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbKod"
            textBox.CssClass = "textBoxText"
            textBox.MaxLength = 30
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell20() As TableCell
            Dim cell As New TableCell()
            TableCell20 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell20"
            Dim textBox As TextBox = __BuildControltbKod()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfv3() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfv3 = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfv3"
            validator.ControlToValidate = "tbKod"
            validator.ValidationGroup = "Konto"
            validator.ErrorMessage = "Brak!"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell21() As TableCell
            Dim cell As New TableCell()
            TableCell21 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell21"
            Dim validator As RequiredFieldValidator = __BuildControlrfv3()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell19()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell20()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell21()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow7() As TableRow
            Dim row As New TableRow()
            TableRow7 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow7"
            __BuildControl__control52(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell22() As TableCell
            Dim cell As New TableCell()
            TableCell22 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell22"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("*Miejscowość:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbMiejscowosc() As TextBox
            Dim textBox As New TextBox()
            tbMiejscowosc = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbMiejscowosc"
            textBox.CssClass = "textBoxText"
            textBox.MaxLength = 50
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell23() As TableCell
            Dim cell As New TableCell()
            TableCell23 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell23"
            Dim textBox As TextBox = __BuildControltbMiejscowosc()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfv4() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfv4 = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfv4"
            validator.ControlToValidate = "tbMiejscowosc"
            validator.ValidationGroup = "Konto"
            validator.ErrorMessage = "Brak!"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell24() As TableCell
            Dim cell As New TableCell()
            TableCell24 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell24"
            Dim validator As RequiredFieldValidator = __BuildControlrfv4()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell22()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell23()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell24()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow8() As TableRow
            Dim row As New TableRow()
            TableRow8 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow8"
            __BuildControl__control53(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell25() As TableCell
            Dim cell As New TableCell()
            TableCell25 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell25"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("*Ulica i numer:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbUlica() As TextBox
            Dim textBox As New TextBox()
            tbUlica = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbUlica"
            textBox.CssClass = "textBoxText"
            textBox.MaxLength = 50
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell26() As TableCell
            Dim cell As New TableCell()
            TableCell26 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell26"
            Dim textBox As TextBox = __BuildControltbUlica()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfv5() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfv5 = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfv5"
            validator.ControlToValidate = "tbUlica"
            validator.ValidationGroup = "Konto"
            validator.ErrorMessage = "Brak!"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell27() As TableCell
            Dim cell As New TableCell()
            TableCell27 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell27"
            Dim validator As RequiredFieldValidator = __BuildControlrfv5()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell25()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell26()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell27()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow9() As TableRow
            Dim row As New TableRow()
            TableRow9 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow9"
            __BuildControl__control54(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell28() As TableCell
            Dim cell As New TableCell()
            TableCell28 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell28"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("*E-mail:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbEmail() As TextBox
            Dim textBox As New TextBox()
            tbEmail = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbEmail"
            textBox.CssClass = "textBoxText"
            textBox.ValidationGroup = "Konto"
            textBox.MaxLength = 50
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell29() As TableCell
            Dim cell As New TableCell()
            TableCell29 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell29"
            Dim textBox As TextBox = __BuildControltbEmail()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfv6() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfv6 = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfv6"
            validator.ControlToValidate = "tbEmail"
            validator.ValidationGroup = "Konto"
            validator.ErrorMessage = "Brak!"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell30() As TableCell
            Dim cell As New TableCell()
            TableCell30 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell30"
            Dim validator As RequiredFieldValidator = __BuildControlrfv6()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell28()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell29()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell30()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow10() As TableRow
            Dim row As New TableRow()
            TableRow10 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow10"
            __BuildControl__control55(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell31() As TableCell
            Dim cell As New TableCell()
            TableCell31 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell31"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("*Powtórz e-mail:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbEmail2() As TextBox
            Dim textBox As New TextBox()
            tbEmail2 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbEmail2"
            textBox.CssClass = "textBoxText"
            textBox.ValidationGroup = "Konto"
            textBox.MaxLength = 50
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell32() As TableCell
            Dim cell As New TableCell()
            TableCell32 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell32"
            Dim textBox As TextBox = __BuildControltbEmail2()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllvalidator() As Label
            Dim label As New Label()
            lvalidator = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lvalidator"
            label.Text = ""
            label.CssClass = "error"
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell33() As TableCell
            Dim cell As New TableCell()
            TableCell33 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell33"
            Dim label As Label = __BuildControllvalidator()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(label)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell31()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell32()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell33()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow11() As TableRow
            Dim row As New TableRow()
            TableRow11 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow11"
            __BuildControl__control56(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell34() As TableCell
            Dim cell As New TableCell()
            TableCell34 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell34"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Telefon:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbTelefon() As TextBox
            Dim textBox As New TextBox()
            tbTelefon = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbTelefon"
            textBox.CssClass = "textBoxText"
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell35() As TableCell
            Dim cell As New TableCell()
            TableCell35 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell35"
            Dim textBox As TextBox = __BuildControltbTelefon()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell36() As TableCell
            Dim cell As New TableCell()
            TableCell36 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell36"
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell34()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell35()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell36()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow12() As TableRow
            Dim row As New TableRow()
            TableRow12 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow12"
            __BuildControl__control57(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell37() As TableCell
            Dim cell As New TableCell()
            TableCell37 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell37"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("NIP:"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbNIP() As TextBox
            Dim textBox As New TextBox()
            tbNIP = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbNIP"
            textBox.CssClass = "textBoxText"
            textBox.MaxLength = 30
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell38() As TableCell
            Dim cell As New TableCell()
            TableCell38 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell38"
            Dim textBox As TextBox = __BuildControltbNIP()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell39() As TableCell
            Dim cell As New TableCell()
            TableCell39 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell39"
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control58(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell37()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell38()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = __BuildControlTableCell39()
            cells.Add(thirdCell)
        End Sub
    End Class
End Namespace
