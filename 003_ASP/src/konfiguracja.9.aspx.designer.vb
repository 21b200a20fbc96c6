Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class admin_konfiguracja_aspx
        Inherits torravan.Konfiguracja
        Implements System.Web.SessionState.IRequiresSessionState

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllInfo() As Label
            Dim label As New Label()
            lInfo = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lInfo"
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control303() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            cell.CssClass = "error"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbTab & "<a name=""focusmylabel""></a>" & vbCrLf & "        " & vbTab))
            Dim label As Label = __BuildControllInfo()
            parser.AddParsedSubObject(label)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control302(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control303()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control301() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control302(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control306() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control305(cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control306()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control304() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(20.0R, UnitType.Pixel)
            __BuildControl__control305(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(rows As TableRowCollection)
            Dim row1 As TableRow = __BuildControl__control3()
            rows.Add(row1)
            Dim row2 As TableRow = __BuildControl__control6()
            rows.Add(row2)
            Dim row3 As TableRow = __BuildControl__control9()
            rows.Add(row3)
            Dim row4 As TableRow = __BuildControl__control12()
            rows.Add(row4)
            Dim row5 As TableRow = __BuildControl__control15()
            rows.Add(row5)
            Dim row6 As TableRow = __BuildControl__control292()
            rows.Add(row6)
            Dim row7 As TableRow = __BuildControl__control295()
            rows.Add(row7)
            Dim row8 As TableRow = __BuildControl__control298()
            rows.Add(row8)
            Dim row9 As TableRow = __BuildControl__control301()
            rows.Add(row9)
            Dim row10 As TableRow = __BuildControl__control304()
            rows.Add(row10)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTable0() As Table
            Dim table As New Table()
            Table0 = table
            table.TemplateControl = Me
            table.ApplyStyleSheetSkin(Me)
            table.ID = "Table0"
            table.CssClass = "tabMain"
            table.HorizontalAlign = HorizontalAlign.Center
            table.Width = New Unit(980.0R, UnitType.Pixel)
            table.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            table.CellSpacing = 3
            table.CellPadding = 0
            __BuildControl__control2(table.Rows)
            Return table
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab))
            Dim table As Table = __BuildControlTable0()
            parser.AddParsedSubObject(table)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(page As admin_konfiguracja_aspx)
            page.MasterPageFile = "~/Admin/Site1.Master"
            page.Title = "Torravan - parametry konfiguracji"
            Me.InitializeCulture()
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(AddressOf __BuildControlContent1))
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1587356767
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
