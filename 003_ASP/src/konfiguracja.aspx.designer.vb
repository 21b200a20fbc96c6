Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class admin_konfiguracja_aspx
        Inherits torravan.Konfiguracja
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Admin/konfiguracja.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/konfiguracja.aspx"
                dependencies(1) = "~/Admin/Site1.Master"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        '''<summary>
        '''Profile property.
        '''</summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        '''<summary>
        '''SupportAutoEvents property.
        '''</summary>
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

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control5()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(15.0, UnitType.Pixel)
            __BuildControl__control4(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            cell.CssClass = "text16b"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Parametry konfiguracji          " & vbCrLf & vbTab & "        "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control8()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control7(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            cell.CssClass = "text11"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4372, 294, False))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control11()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control10(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control14()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(15.0, UnitType.Pixel)
            __BuildControl__control13(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            cell.CssClass = "naglkonf"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    Interfejs użytkownika" & vbCrLf & vbTab & vbTab & "    "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control21()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control20(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control24()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(5.0, UnitType.Pixel)
            __BuildControl__control23(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel32() As Label
            Dim lbl As New Label()
            Label32 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label32"
            lbl.Text = "Label"
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell2() As TableCell
            Dim cell As New TableCell()
            TableCell2 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell2"
            Dim lbl As Label = __BuildControlLabel32()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcbTech() As CheckBox
            Dim check As New CheckBox()
            cbTech = check
            check.ApplyStyleSheetSkin(Me)
            check.ID = "cbTech"
            Return check
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell3() As TableCell
            Dim cell As New TableCell()
            TableCell3 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell3"
            Dim check As CheckBox = __BuildControlcbTech()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(check)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell2()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell3()
            cells.Add(secondCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As TableRow
            Dim row As New TableRow()
            TableRow1 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow1"
            row.Height = New Unit(5.0, UnitType.Pixel)
            __BuildControl__control25(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel12() As Label
            Dim lbl As New Label()
            Label12 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label12"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim lbl As Label = __BuildControlLabel12()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ListItem
            Dim item As New ListItem()
            item.Value = "KJ"
            item.Text = "Jednopoziomowe"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ListItem
            Dim item As New ListItem()
            item.Value = "KW"
            item.Text = "Wielopoziomowe"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal items As ListItemCollection)
            Dim firstItem As ListItem = __BuildControl__control31()
            items.Add(firstItem)
            Dim secondItem As ListItem = __BuildControl__control32()
            items.Add(secondItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldlRodzKat() As DropDownList
            Dim list As New DropDownList()
            dlRodzKat = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "dlRodzKat"
            __BuildControl__control30(list.Items)
            Return list
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim list As DropDownList = __BuildControldlRodzKat()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(list)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControl__control28()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControl__control29()
            cells.Add(secondCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control27(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel64() As Label
            Dim lbl As New Label()
            Label64 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label64"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell71() As TableCell
            Dim cell As New TableCell()
            TableCell71 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell71"
            Dim lbl As Label = __BuildControlLabel64()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltb64() As TextBox
            Dim box As New TextBox()
            tb64 = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tb64"
            box.CssClass = "textBoxText"
            box.Width = New Unit(200.0, UnitType.Pixel)
            box.MaxLength = 50
            Return box
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell72() As TableCell
            Dim cell As New TableCell()
            TableCell72 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell72"
            Dim box As TextBox = __BuildControltb64()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell71()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell72()
            cells.Add(secondCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow37() As TableRow
            Dim row As New TableRow()
            TableRow37 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow37"
            __BuildControl__control33(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel65() As Label
            Dim lbl As New Label()
            Label65 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label65"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell73() As TableCell
            Dim cell As New TableCell()
            TableCell73 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell73"
            Dim lbl As Label = __BuildControlLabel65()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltb65() As TextBox
            Dim box As New TextBox()
            tb65 = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tb65"
            box.CssClass = "textBoxText"
            box.Width = New Unit(200.0, UnitType.Pixel)
            box.MaxLength = 50
            Return box
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell74() As TableCell
            Dim cell As New TableCell()
            TableCell74 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell74"
            Dim box As TextBox = __BuildControltb65()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell73()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell74()
            cells.Add(secondCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow38() As TableRow
            Dim row As New TableRow()
            TableRow38 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow38"
            __BuildControl__control34(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel66() As Label
            Dim lbl As New Label()
            Label66 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label66"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell75() As TableCell
            Dim cell As New TableCell()
            TableCell75 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell75"
            Dim lbl As Label = __BuildControlLabel66()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As ListItem
            Dim item As New ListItem()
            item.Text = "TAK"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As ListItem
            Dim item As New ListItem()
            item.Text = "NIE"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal items As ListItemCollection)
            Dim firstItem As ListItem = __BuildControl__control37()
            items.Add(firstItem)
            Dim secondItem As ListItem = __BuildControl__control38()
            items.Add(secondItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldl66() As DropDownList
            Dim list As New DropDownList()
            dl66 = list
            list.ApplyStyleSheetSkin(Me)
            list.ID = "dl66"
            __BuildControl__control36(list.Items)
            Return list
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell76() As TableCell
            Dim cell As New TableCell()
            TableCell76 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell76"
            Dim list As DropDownList = __BuildControldl66()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(list)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell75()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell76()
            cells.Add(secondCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow39() As TableRow
            Dim row As New TableRow()
            TableRow39 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow39"
            __BuildControl__control35(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel62() As Label
            Dim lbl As New Label()
            Label62 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label62"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell67() As TableCell
            Dim cell As New TableCell()
            TableCell67 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell67"
            Dim lbl As Label = __BuildControlLabel62()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltb62() As TextBox
            Dim box As New TextBox()
            tb62 = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tb62"
            box.CssClass = "textBoxText"
            box.Width = New Unit(200.0, UnitType.Pixel)
            box.MaxLength = 50
            Return box
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell68() As TableCell
            Dim cell As New TableCell()
            TableCell68 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell68"
            Dim box As TextBox = __BuildControltb62()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = __BuildControlTableCell67()
            cells.Add(firstCell)
            Dim secondCell As TableCell = __BuildControlTableCell68()
            cells.Add(secondCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow35() As TableRow
            Dim row As New TableRow()
            TableRow35 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow35"
            __BuildControl__control39(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel14() As Label
            Dim lbl As New Label()
            Label14 = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label14"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell20() As TableCell
            Dim cell As New TableCell()
            TableCell20 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell20"
            Dim lbl As Label = __BuildControlLabel14()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As ListItem
            Dim item As New ListItem()
            item.Text = "TAK"
            Return item
        End Function

    End Class

End Namespace
