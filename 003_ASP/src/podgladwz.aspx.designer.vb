Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class podgladwz_aspx
    Inherits Global.torravan.podgladwz
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared pageInitialized As Boolean

    Private Shared pageFileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/podgladwz.aspx"
        If Not pageInitialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/podgladwz.aspx"
            dependencies(1) = "~/Main.Master"
            pageFileDependencies = Me.GetWrappedFileDependencies(dependencies)
            pageInitialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    '''<summary>
    '''Właściwość Profile.
    '''</summary>
    Protected Shadows ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    '''<summary>
    '''Właściwość ApplicationInstance.
    '''</summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable3Row1Cell() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable3Row1Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTable3Row1Cell()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable3Row1() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(20.0, UnitType.Pixel)
        BuildTable3Row1Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildLabelNumer() As Label
        Dim label As New Label()
        Me.lNumer = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lNumer"
        label.Text = ""
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildLabelData() As Label
        Dim label As New Label()
        Me.lData = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lData"
        label.Text = ""
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildLabelWartoscTxt() As Label
        Dim label As New Label()
        Me.lWartoscTxt = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lWartoscTxt"
        label.Text = " o wartości brutto: "
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildLabelWartosc() As Label
        Dim label As New Label()
        Me.lWartosc = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lWartosc"
        label.Text = ""
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable3Row2Cell() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("Zawartość WZ nr "))
        Dim numberLabel As Label = BuildLabelNumer()
        parser.AddParsedSubObject(numberLabel)
        parser.AddParsedSubObject(New LiteralControl(" z dnia "))
        Dim dateLabel As Label = BuildLabelData()
        parser.AddParsedSubObject(dateLabel)
        Dim valueTextLabel As Label = BuildLabelWartoscTxt()
        parser.AddParsedSubObject(valueTextLabel)
        Dim valueLabel As Label = BuildLabelWartosc()
        parser.AddParsedSubObject(valueLabel)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable3Row2Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTable3Row2Cell()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable3Row2() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildTable3Row2Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable3Row3Cell() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable3Row3Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTable3Row3Cell()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable3Row3() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0, UnitType.Pixel)
        BuildTable3Row3Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable3Rows(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = BuildTable3Row1()
        rows.Add(row1)
        Dim row2 As TableRow = BuildTable3Row2()
        rows.Add(row2)
        Dim row3 As TableRow = BuildTable3Row3()
        rows.Add(row3)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable3() As Table
        Dim table As New Table()
        Me.Table3 = table
        table.TemplateControl = Me
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table3"
        table.CssClass = "tabMain"
        table.Width = New Unit(980.0, UnitType.Pixel)
        BuildTable3Rows(table.Rows)
        Return table
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnNazwa() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA"
        field.HeaderText = "Nazwa artykułu"
        field.SortExpression = "NAZWA"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnPole1() As BoundField
        Dim field As New BoundField()
        field.DataField = "POLE_1"
        field.HeaderText = "Pole1"
        field.SortExpression = "POLE_1"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnPole2() As BoundField
        Dim field As New BoundField()
        field.DataField = "POLE_2"
        field.HeaderText = "Pole2"
        field.SortExpression = "POLE_2"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildColumnIloscItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnIlosc() As BoundField
        Dim field As New BoundField()
        field.DataField = "ILOSC"
        field.HeaderText = "Ilość"
        field.SortExpression = "ILOSC"
        BuildColumnIloscItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnJednostka() As BoundField
        Dim field As New BoundField()
        field.DataField = "JEDNOSTKA"
        field.HeaderText = "Jm."
        field.SortExpression = "JM"
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildColumnCenaNettoItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnCenaNetto() As BoundField
        Dim field As New BoundField()
        field.DataField = "CENA_NETTO"
        field.HeaderText = "Cena netto"
        field.SortExpression = "CENA_NETTO"
        BuildColumnCenaNettoItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildColumnKodVatItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnKodVat() As BoundField
        Dim field As New BoundField()
        field.DataField = "KOD_VAT"
        field.HeaderText = "VAT %"
        field.SortExpression = "KOD_VAT"
        BuildColumnKodVatItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildColumnCenaBruttoItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnCenaBrutto() As BoundField
        Dim field As New BoundField()
        field.DataField = "CENA_BRUTTO"
        field.HeaderText = "Cena brutto"
        field.SortExpression = "CENA_BRUTTO"
        BuildColumnCenaBruttoItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildColumnRabat1ItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnRabat1() As BoundField
        Dim field As New BoundField()
        field.DataField = "RABAT1"
        field.HeaderText = "Rabat1 %"
        field.SortExpression = "RABAT"
        BuildColumnRabat1ItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildColumnRabat2ItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnRabat2() As BoundField
        Dim field As New BoundField()
        field.DataField = "RABAT2"
        field.HeaderText = "Rabat2 %"
        field.SortExpression = "RABAT2"
        BuildColumnRabat2ItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildColumnNrZamowieniaItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildColumnNrZamowienia() As BoundField
        Dim field As New BoundField()
        field.DataField = "NR_ZAMOWIENIA_KLIENTA"
        field.HeaderText = "Numer zamówienia"
        field.SortExpression = "NR_ZAMOWIENIA_KLIENTA"
        BuildColumnNrZamowieniaItemStyle(field.ItemStyle)
        Return field
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridColumns(ByVal columns As DataControlFieldCollection)
        Dim nazwa As BoundField = BuildColumnNazwa()
        columns.Add(nazwa)
        Dim pole1 As BoundField = BuildColumnPole1()
        columns.Add(pole1)
        Dim pole2 As BoundField = BuildColumnPole2()
        columns.Add(pole2)
        Dim ilosc As BoundField = BuildColumnIlosc()
        columns.Add(ilosc)
        Dim jednostka As BoundField = BuildColumnJednostka()
        columns.Add(jednostka)
        Dim cenaNetto As BoundField = BuildColumnCenaNetto()
        columns.Add(cenaNetto)
        Dim kodVat As BoundField = BuildColumnKodVat()
        columns.Add(kodVat)
        Dim cenaBrutto As BoundField = BuildColumnCenaBrutto()
        columns.Add(cenaBrutto)
        Dim rabat1 As BoundField = BuildColumnRabat1()
        columns.Add(rabat1)
        Dim rabat2 As BoundField = BuildColumnRabat2()
        columns.Add(rabat2)
        Dim nrZamowienia As BoundField = BuildColumnNrZamowienia()
        columns.Add(nrZamowienia)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildGridWZ() As GridView
        Dim grid As New GridView()
        Me.gvWZ = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvWZ"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.CssClass = "Grid0"
        grid.AllowPaging = False
        grid.AllowSorting = False
        grid.AutoGenerateColumns = False
        grid.DataKeyNames = New String() {}
        BuildGridColumns(grid.Columns)
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row1Cell() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim grid As GridView = BuildGridWZ()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(grid)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable1Row1Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTable1Row1Cell()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row1() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildTable1Row1Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row2Cell() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable1Row2Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTable1Row2Cell()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row2() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0, UnitType.Pixel)
        BuildTable1Row2Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row3Cell() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable1Row3Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTable1Row3Cell()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row3() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(20.0, UnitType.Pixel)
        BuildTable1Row3Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row4Cell() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable1Row4Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTable1Row4Cell()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1Row4() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0, UnitType.Pixel)
        BuildTable1Row4Cells(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTable1Rows(ByVal rows As TableRowCollection)
        Dim row1 As TableRow = BuildTable1Row1()
        rows.Add(row1)
        Dim row2 As TableRow = BuildTable1Row2()
        rows.Add(row2)
        Dim row3 As TableRow = BuildTable1Row3()
        rows.Add(row3)
        Dim row4 As TableRow = BuildTable1Row4()
        rows.Add(row4)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTable1() As Table
        Dim table As New Table()
        Me.Table1 = table
        table.TemplateControl = Me
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table1"
        table.CssClass = "tabMain"
        table.Width = New Unit(980.0, UnitType.Pixel)
        BuildTable1Rows(table.Rows)
        Return table
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildContent(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim headerTable As Table = BuildTable3()
        parser.AddParsedSubObject(headerTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim gridTable As Table = BuildTable1()
        parser.AddParsedSubObject(gridTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildControlTree(ByVal page As podgladwz_aspx)
        page.MasterPageFile = "~/Main.Master"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContent)))
        Dim parser As IParserAccessor = page
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
        Me.AddWrappedFileDependencies(pageFileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1414330936
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
