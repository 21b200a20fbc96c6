Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.Profile
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_licencja_aspx
        Inherits torravan.licencja
        Implements IRequiresSessionState

        Private Shared pageInitialized As Boolean

        Private Shared pageStringResource As Object

        Private Shared pageFileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Admin/licencja.aspx"
            If Not pageInitialized Then
                pageStringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/licencja.aspx"
                dependencies(1) = "~/Admin/Site1.Master"
                pageFileDependencies = Me.GetWrappedFileDependencies(dependencies)
                pageInitialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        '''<summary>
        '''Profile property.
        '''</summary>
        Protected ReadOnly Property Profile() As DefaultProfile
            Get
                Return CType(Me.Context.Profile, DefaultProfile)
            End Get
        End Property

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        '''<summary>
        '''ApplicationInstance property.
        '''</summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell1() As TableCell
            Dim cell As New TableCell()
            Me.TableCell1 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell1"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow1Cells(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell1()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As TableRow
            Dim row As New TableRow()
            Me.TableRow1 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow1"
            row.Height = New Unit(15.0, UnitType.Pixel)
            __BuildControlTableRow1Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell2() As TableCell
            Dim cell As New TableCell()
            Me.TableCell2 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell2"
            cell.CssClass = "text16b"
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Licencja" & vbCrLf & "        " & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllLicencjatxt() As Label
            Dim label As New Label()
            Me.lLicencjatxt = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lLicencjatxt"
            label.Text = ""
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell3() As TableCell
            Dim cell As New TableCell()
            Me.TableCell3 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell3"
            cell.ColumnSpan = 2
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim label As Label = __BuildControllLicencjatxt()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(label)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow2Cells(cells As TableCellCollection)
            Dim titleCell As TableCell = __BuildControlTableCell2()
            cells.Add(titleCell)
            Dim licenceCell As TableCell = __BuildControlTableCell3()
            cells.Add(licenceCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow2() As TableRow
            Dim row As New TableRow()
            Me.TableRow2 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow2"
            __BuildControlTableRow2Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell4() As TableCell
            Dim cell As New TableCell()
            Me.TableCell4 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell4"
            cell.ColumnSpan = 3
            cell.CssClass = "text11"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14071, 608, False))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow3Cells(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell4()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow3() As TableRow
            Dim row As New TableRow()
            Me.TableRow3 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow3"
            __BuildControlTableRow3Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell5() As TableCell
            Dim cell As New TableCell()
            Me.TableCell5 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell5"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow4Cells(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell5()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow4() As TableRow
            Dim row As New TableRow()
            Me.TableRow4 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow4"
            row.Height = New Unit(15.0, UnitType.Pixel)
            __BuildControlTableRow4Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell6() As TableCell
            Dim cell As New TableCell()
            Me.TableCell6 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell6"
            cell.ColumnSpan = 2
            cell.CssClass = "text12b"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Dane rejestracyjne"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow5EmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow5Cells(cells As TableCellCollection)
            Dim titleCell As TableCell = __BuildControlTableCell6()
            cells.Add(titleCell)
            Dim emptyCell As TableCell = __BuildControlTableRow5EmptyCell()
            cells.Add(emptyCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow5() As TableRow
            Dim row As New TableRow()
            Me.TableRow5 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow5"
            __BuildControlTableRow5Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNrLicLabelCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    " & vbTab & "Nr licencji: " & vbCrLf & vbTab & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbNrLic() As TextBox
            Dim textBox As New TextBox()
            Me.tbNrLic = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbNrLic"
            textBox.CssClass = "textBoxText"
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNrLicTextCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim textBox As TextBox = __BuildControltbNrLic()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfvNrLic() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            Me.rfvNrLic = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvNrLic"
            validator.ValidationGroup = "licencja"
            validator.ControlToValidate = "tbNrLic"
            validator.ErrorMessage = "Nie wypełnione !"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNrLicValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Dim validator As RequiredFieldValidator = __BuildControlrfvNrLic()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlNrLicRowCells(cells As TableCellCollection)
            Dim labelCell As TableCell = __BuildControlNrLicLabelCell()
            cells.Add(labelCell)
            Dim textCell As TableCell = __BuildControlNrLicTextCell()
            cells.Add(textCell)
            Dim validatorCell As TableCell = __BuildControlNrLicValidatorCell()
            cells.Add(validatorCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlNrLicRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlNrLicRowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodInstLabelCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    " & vbTab & "Kod instalacyjny:" & vbCrLf & vbTab & "    " & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbKodInst() As TextBox
            Dim textBox As New TextBox()
            Me.tbKodInst = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbKodInst"
            textBox.CssClass = "textBoxText"
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodInstTextCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim textBox As TextBox = __BuildControltbKodInst()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfvKodInst() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            Me.rfvKodInst = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvKodInst"
            validator.ValidationGroup = "licencja"
            validator.ControlToValidate = "tbKodInst"
            validator.ErrorMessage = "Nie wypełnione !"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodInstValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Dim validator As RequiredFieldValidator = __BuildControlrfvKodInst()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlKodInstRowCells(cells As TableCellCollection)
            Dim labelCell As TableCell = __BuildControlKodInstLabelCell()
            cells.Add(labelCell)
            Dim textCell As TableCell = __BuildControlKodInstTextCell()
            cells.Add(textCell)
            Dim validatorCell As TableCell = __BuildControlKodInstValidatorCell()
            cells.Add(validatorCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodInstRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlKodInstRowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNIPLabelCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    " & vbTab & "NIP:" & vbCrLf & vbTab & "    " & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbNIP() As TextBox
            Dim textBox As New TextBox()
            Me.tbNIP = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbNIP"
            textBox.CssClass = "textBoxText"
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNIPTextCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim textBox As TextBox = __BuildControltbNIP()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfvNIP() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            Me.rfvNIP = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvNIP"
            validator.ValidationGroup = "licencja"
            validator.ControlToValidate = "tbNIP"
            validator.ErrorMessage = "Nie wypełnione !"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNIPValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Dim validator As RequiredFieldValidator = __BuildControlrfvNIP()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlNIPRowCells(cells As TableCellCollection)
            Dim labelCell As TableCell = __BuildControlNIPLabelCell()
            cells.Add(labelCell)
            Dim textCell As TableCell = __BuildControlNIPTextCell()
            cells.Add(textCell)
            Dim validatorCell As TableCell = __BuildControlNIPValidatorCell()
            cells.Add(validatorCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlNIPRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlNIPRowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlEmailLabelCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    " & vbTab & "Adres e-mail:" & vbCrLf & vbTab & "    " & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbEmail() As TextBox
            Dim textBox As New TextBox()
            Me.tbEmail = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbEmail"
            textBox.CssClass = "textBoxText"
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlEmailTextCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim textBox As TextBox = __BuildControltbEmail()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfvEmail() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            Me.rfvEmail = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvEmail"
            validator.ValidationGroup = "licencja"
            validator.ControlToValidate = "tbEmail"
            validator.ErrorMessage = "Nie wypełnione !"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlEmailValidatorCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Dim validator As RequiredFieldValidator = __BuildControlrfvEmail()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlEmailRowCells(cells As TableCellCollection)
            Dim labelCell As TableCell = __BuildControlEmailLabelCell()
            cells.Add(labelCell)
            Dim textCell As TableCell = __BuildControlEmailTextCell()
            cells.Add(textCell)
            Dim validatorCell As TableCell = __BuildControlEmailValidatorCell()
            cells.Add(validatorCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlEmailRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlEmailRowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlOrderEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllbWyslijZamowienie() As LinkButton
            Dim link As New LinkButton()
            Me.lbWyslijZamowienie = link
            link.ApplyStyleSheetSkin(Me)
            link.ID = "lbWyslijZamowienie"
            link.ValidationGroup = "licencja"
            Dim parser As IParserAccessor = link
            parser.AddParsedSubObject(New LiteralControl("<b>Generuj i wyślij zamówienie kodu aktywacyjnego</b>"))
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlOrderLinkCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Dim link As LinkButton = __BuildControllbWyslijZamowienie()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(link)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlOrderRowCells(cells As TableCellCollection)
            Dim emptyCell As TableCell = __BuildControlOrderEmptyCell()
            cells.Add(emptyCell)
            Dim linkCell As TableCell = __BuildControlOrderLinkCell()
            cells.Add(linkCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlOrderRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlOrderRowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllInfo1() As Label
            Dim label As New Label()
            Me.lInfo1 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lInfo1"
            label.Text = ""
            label.CssClass = "error"
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlInfo1Cell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 3
            Dim label As Label = __BuildControllInfo1()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(label)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlInfo1RowCells(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlInfo1Cell()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlInfo1Row() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlInfo1RowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell7() As TableCell
            Dim cell As New TableCell()
            Me.TableCell7 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell7"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow6Cells(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell7()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow6() As TableRow
            Dim row As New TableRow()
            Me.TableRow6 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow6"
            row.Height = New Unit(15.0, UnitType.Pixel)
            __BuildControlTableRow6Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell8() As TableCell
            Dim cell As New TableCell()
            Me.TableCell8 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell8"
            cell.ColumnSpan = 2
            cell.CssClass = "text12b"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Aktywacja programu"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow7EmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow7Cells(cells As TableCellCollection)
            Dim titleCell As TableCell = __BuildControlTableCell8()
            cells.Add(titleCell)
            Dim emptyCell As TableCell = __BuildControlTableRow7EmptyCell()
            cells.Add(emptyCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow7() As TableRow
            Dim row As New TableRow()
            Me.TableRow7 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow7"
            __BuildControlTableRow7Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodAktLabelCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    " & vbTab & "Kod aktywacyjny:" & vbCrLf & vbTab & "    " & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbKodAkt() As TextBox
            Dim textBox As New TextBox()
            Me.tbKodAkt = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbKodAkt"
            textBox.Width = New Unit(200.0, UnitType.Pixel)
            textBox.CssClass = "textBoxText"
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodAktTextCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim textBox As TextBox = __BuildControltbKodAkt()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodAktEmptyCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlKodAktRowCells(cells As TableCellCollection)
            Dim labelCell As TableCell = __BuildControlKodAktLabelCell()
            cells.Add(labelCell)
            Dim textCell As TableCell = __BuildControlKodAktTextCell()
            cells.Add(textCell)
            Dim emptyCell As TableCell = __BuildControlKodAktEmptyCell()
            cells.Add(emptyCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlKodAktRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlKodAktRowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlActivateLeftCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbAktywuj() As Button
            Dim button As New Button()
            Me.bAktywuj = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "bAktywuj"
            button.CssClass = "but1"
            button.Text = "Aktywuj"
            button.ValidationGroup = "licencja"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlActivateButtonCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim button As Button = __BuildControlbAktywuj()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(button)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlActivateRightCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlActivateRowCells(cells As TableCellCollection)
            Dim leftCell As TableCell = __BuildControlActivateLeftCell()
            cells.Add(leftCell)
            Dim buttonCell As TableCell = __BuildControlActivateButtonCell()
            cells.Add(buttonCell)
            Dim rightCell As TableCell = __BuildControlActivateRightCell()
            cells.Add(rightCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlActivateRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlActivateRowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllInfo2() As Label
            Dim label As New Label()
            Me.lInfo2 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lInfo2"
            label.Text = ""
            label.CssClass = "error"
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlInfo2Cell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 3
            Dim label As Label = __BuildControllInfo2()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(label)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlInfo2RowCells(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlInfo2Cell()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlInfo2Row() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControlInfo2RowCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell9() As TableCell
            Dim cell As New TableCell()
            Me.TableCell9 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell9"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTableRow8Cells(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell9()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow8() As TableRow
            Dim row As New TableRow()
            Me.TableRow8 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow8"
            row.Height = New Unit(20.0, UnitType.Pixel)
            __BuildControlTableRow8Cells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTable1Rows(rows As TableRowCollection)
            Dim row1 As TableRow = __BuildControlTableRow1()
            rows.Add(row1)
            Dim row2 As TableRow = __BuildControlTableRow2()
            rows.Add(row2)
            Dim row3 As TableRow = __BuildControlTableRow3()
            rows.Add(row3)
            Dim row4 As TableRow = __BuildControlTableRow4()
            rows.Add(row4)
            Dim row5 As TableRow = __BuildControlTableRow5()
            rows.Add(row5)
            Dim nrLicRow As TableRow = __BuildControlNrLicRow()
            rows.Add(nrLicRow)
            Dim kodInstRow As TableRow = __BuildControlKodInstRow()
            rows.Add(kodInstRow)
            Dim nipRow As TableRow = __BuildControlNIPRow()
            rows.Add(nipRow)
            Dim emailRow As TableRow = __BuildControlEmailRow()
            rows.Add(emailRow)
            Dim orderRow As TableRow = __BuildControlOrderRow()
            rows.Add(orderRow)
            Dim info1Row As TableRow = __BuildControlInfo1Row()
            rows.Add(info1Row)
            Dim row6 As TableRow = __BuildControlTableRow6()
            rows.Add(row6)
            Dim row7 As TableRow = __BuildControlTableRow7()
            rows.Add(row7)
            Dim kodAktRow As TableRow = __BuildControlKodAktRow()
            rows.Add(kodAktRow)
            Dim activateRow As TableRow = __BuildControlActivateRow()
            rows.Add(activateRow)
            Dim info2Row As TableRow = __BuildControlInfo2Row()
            rows.Add(info2Row)
            Dim row8 As TableRow = __BuildControlTableRow8()
            rows.Add(row8)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTable1() As Table
            Dim table As New Table()
            Me.Table1 = table
            table.TemplateControl = Me
            table.ApplyStyleSheetSkin(Me)
            table.ID = "Table1"
            table.CssClass = "tabMain"
            table.HorizontalAlign = HorizontalAlign.Center
            table.Width = New Unit(980.0, UnitType.Pixel)
            table.BorderWidth = New Unit(0.0, UnitType.Pixel)
            table.CellSpacing = 0
            table.CellPadding = 3
            __BuildControlTable1Rows(table.Rows)
            Return table
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim table As Table = __BuildControlTable1()
            parser.AddParsedSubObject(table)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(page As admin_licencja_aspx)
            page.MasterPageFile = "~/Admin/Site1.Master"
            page.Title = "Licencja"
            Me.InitializeCulture()
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(AddressOf __BuildControlContent2))
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(pageStringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(pageFileDependencies)
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1123568650
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
