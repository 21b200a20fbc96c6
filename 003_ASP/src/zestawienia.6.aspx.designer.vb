Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_zestawienia_aspx
    Inherits torravan.zestawienia

    <DebuggerNonUserCode()>
    Private Function __BuildControlmvStatystyki() As MultiView
        Dim multiView As New MultiView()
        mvStatystyki = multiView
        multiView.ID = "mvStatystyki"
        Dim parser As IParserAccessor = multiView
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim statIlosciowa As View = __BuildControlvStatIlosciowa()
        parser.AddParsedSubObject(statIlosciowa)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim zamowienia As View = __BuildControlvZamowienia()
        parser.AddParsedSubObject(zamowienia)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim aktywneSesje As View = __BuildControlvAktywneSesje()
        parser.AddParsedSubObject(aktywneSesje)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim historiaSesji As View = __BuildControlvHistoriaSesji()
        parser.AddParsedSubObject(historiaSesji)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim koszyki As View = __BuildControlvKoszyki()
        parser.AddParsedSubObject(koszyki)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim aktywnoscUzytkownikow As View = __BuildControlvAktywnoscUzytkownikow()
        parser.AddParsedSubObject(aktywnoscUzytkownikow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim klikalnoscArtykulow As View = __BuildControlvKlikalnoscArtykulow()
        parser.AddParsedSubObject(klikalnoscArtykulow)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return multiView
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell2() As TableCell
        Dim cell As New TableCell()
        TableCell2 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell2"
        Dim multiView As MultiView = __BuildControlmvStatystyki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(multiView)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell2()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow2() As TableRow
        Dim row As New TableRow()
        TableRow2 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow2"
        __BuildControl__control17(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllIlosc() As Label
        Dim label As New Label()
        lIlosc = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lIlosc"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell4() As TableCell
        Dim cell As New TableCell()
        TableCell4 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell4"
        Dim label As Label = __BuildControllIlosc()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(label)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control217(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell4()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow4() As TableRow
        Dim row As New TableRow()
        TableRow4 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow4"
        __BuildControl__control217(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell9() As TableCell
        Dim cell As New TableCell()
        TableCell9 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell9"
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control218(ByVal cells As TableCellCollection)
        Dim cell As TableCell = __BuildControlTableCell9()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow8() As TableRow
        Dim row As New TableRow()
        TableRow8 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow8"
        row.Height = New Unit(20.0R, UnitType.Pixel)
        __BuildControl__control218(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = __BuildControlTableRow1()
        rows.Add(row1)
        Dim row4 As TableRow = __BuildControl__control4()
        rows.Add(row4)
        Dim row7 As TableRow = __BuildControl__control7()
        rows.Add(row7)
        Dim row10 As TableRow = __BuildControl__control10()
        rows.Add(row10)
        Dim row13 As TableRow = __BuildControl__control13()
        rows.Add(row13)
        Dim row3 As TableRow = __BuildControlTableRow3()
        rows.Add(row3)
        Dim row2 As TableRow = __BuildControlTableRow2()
        rows.Add(row2)
        Dim rowIlosc As TableRow = __BuildControlTableRow4()
        rows.Add(rowIlosc)
        Dim row8 As TableRow = __BuildControlTableRow8()
        rows.Add(row8)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable1() As Table
        Dim table As New Table()
        Table1 = table
        table.TemplateControl = Me
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table1"
        table.CssClass = "tabMain"
        table.HorizontalAlign = HorizontalAlign.Center
        table.Width = New Unit(980.0R, UnitType.Pixel)
        table.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        table.CellSpacing = 0
        table.CellPadding = 3
        __BuildControl__control2(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20505, 1449, True))
        Dim table As Table = __BuildControlTable1()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal page As admin_zestawienia_aspx)
        page.MasterPageFile = "~/Admin/Site1.Master"
        page.Title = "Torravan - zestawienia"
        Me.InitializeCulture()
        Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = page
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1048748084
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
