Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.Caching
Imports System.Web.SessionState
Imports System.Web.Profile
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class KoszykPage
    Inherits torravan.koszyk

    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control7(ByVal __ctrl As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control8()
        __ctrl.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control88()
        __ctrl.Add(secondCell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control7(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllInfo() As Label
        Dim infoLabel As New Label()
        lInfo = infoLabel
        infoLabel.ApplyStyleSheetSkin(Me)
        infoLabel.ID = "lInfo"
        infoLabel.Text = ""
        infoLabel.CssClass = "error"
        Return infoLabel
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control185() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim infoLabel As Label = __BuildControllInfo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(infoLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control184(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control185()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control183() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control184(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        Dim firstRow As TableRow = __BuildControl__control3()
        __ctrl.Add(firstRow)
        Dim secondRow As TableRow = __BuildControl__control6()
        __ctrl.Add(secondRow)
        Dim infoRow As TableRow = __BuildControl__control183()
        __ctrl.Add(infoRow)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControltPodsumowanie() As Table
        Dim summaryTable As New Table()
        tPodsumowanie = summaryTable
        summaryTable.TemplateControl = Me
        summaryTable.ApplyStyleSheetSkin(Me)
        summaryTable.ID = "tPodsumowanie"
        summaryTable.Width = New Unit(980.0, UnitType.Pixel)
        summaryTable.CssClass = "tabMain"
        summaryTable.HorizontalAlign = HorizontalAlign.Center
        summaryTable.BorderWidth = New Unit(0.0, UnitType.Pixel)
        summaryTable.CellSpacing = 3
        summaryTable.CellPadding = 0
        __BuildControl__control2(summaryTable.Rows)
        Return summaryTable
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25783, 1528, True))
        Dim summaryTable As Table = __BuildControltPodsumowanie()
        parser.AddParsedSubObject(summaryTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      " & vbCrLf & "      " & vbCrLf & "     " & vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As KoszykPage)
        __ctrl.MasterPageFile = "~/Main.Master"
        __ctrl.Title = "Torravan - wysyłka zamówienia"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1070516307
    End Function

    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
