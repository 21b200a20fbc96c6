Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admin_uzytkownicy_aspx
    Inherits torravan.Uzytkownicy
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Admin/uzytkownicy.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/Admin/uzytkownicy.aspx"
            dependencies(1) = "~/Admin/Site1.Master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control5())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(15.0R, UnitType.Pixel)
        __BuildControl__control4(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "text16b"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Obsługa użytkowników          " & vbCrLf & vbTab & "        "))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control8())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control7(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "text11"
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbTab & "W tym oknie możesz dodawać i usuwać użytkowników. Możesz również edytować ich dane oraz uprawnienia.<br />" & vbCrLf & vbTab & vbTab & "Wpisany w filtrze ciąg znaków wyszukiwany jest w polach: Nazwisko, E-mail, NIP, Nazwa firmy. " & vbCrLf & "        " & vbTab))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control11())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control10(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control14())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(15.0R, UnitType.Pixel)
        __BuildControl__control13(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control17())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control16(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltbWyszukaj() As TextBox
        Dim searchBox As New TextBox()
        tbWyszukaj = searchBox
        searchBox.ApplyStyleSheetSkin(Me)
        searchBox.ID = "tbWyszukaj"
        searchBox.CssClass = "textBoxText"
        Return searchBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbWyszukaj() As Button
        Dim searchButton As New Button()
        bWyszukaj = searchButton
        searchButton.ApplyStyleSheetSkin(Me)
        searchButton.ID = "bWyszukaj"
        searchButton.Text = "Wyszukaj"
        searchButton.CssClass = "but1"
        Return searchButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Left
        Dim searchBox As TextBox = __BuildControltbWyszukaj()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        &nbsp;" & vbCrLf & "        "))
        Dim searchButton As Button = __BuildControlbWyszukaj()
        parser.AddParsedSubObject(searchButton)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control19())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow1() As TableRow
        Dim row As New TableRow()
        TableRow1 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow1"
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control18(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control22())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control21(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_UZYTKOWNIKA"
        field.HeaderText = "ID_UZYTKOWNIKA"
        field.SortExpression = "ID_UZYTKOWNIKA"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWISKO_U"
        field.HeaderText = "Nazwisko"
        field.SortExpression = "NAZWISKO_U"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BoundField
        Dim field As New BoundField()
        field.DataField = "IMIE_U"
        field.HeaderText = "Imię"
        field.SortExpression = "IMIE_U"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As BoundField
        Dim field As New BoundField()
        field.DataField = "EMAIL_U"
        field.HeaderText = "E-mail"
        field.SortExpression = "EMAIL_U"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As BoundField
        Dim field As New BoundField()
        field.DataField = "TELEFON_U"
        field.HeaderText = "Telefon"
        field.SortExpression = "TELEFON_U"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As BoundField
        Dim field As New BoundField()
        field.DataField = "CZY_ZABLOKOWANY"
        field.HeaderText = "Zabl."
        field.SortExpression = "CZY_ZABLOKOWANY"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA_PELNA"
        field.HeaderText = "Nazwa firmy"
        field.SortExpression = "NAZWA_PELNA"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As BoundField
        Dim field As New BoundField()
        field.DataField = "NIP"
        field.HeaderText = "NIP"
        field.SortExpression = "NIP"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA_GRUPY"
        field.HeaderText = "Grupa"
        field.SortExpression = "NAZWA_GRUPY"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As ImageButton
        Dim editButton As New ImageButton()
        editButton.TemplateControl = Me
        editButton.ApplyStyleSheetSkin(Me)
        editButton.ID = "bEdytuj"
        editButton.CommandName = "Edytuj"
        editButton.ImageUrl = "~/Obrazki/edytuj.gif"
        editButton.ToolTip = "Edytuj"
        Return editButton
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim editButton As ImageButton = __BuildControl__control39()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As TemplateField
        Dim template As New TemplateField()
        template.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control38), Nothing)
        template.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        Return template
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As ImageButton
        Dim deleteButton As New ImageButton()
        deleteButton.TemplateControl = Me
        deleteButton.ApplyStyleSheetSkin(Me)
        deleteButton.ID = "bUsun"
        deleteButton.CommandName = "Usun"
        deleteButton.ImageUrl = "~/Obrazki/usun.gif"
        deleteButton.ToolTip = "Usuń"
        Return deleteButton
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim deleteButton As ImageButton = __BuildControl__control42()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As TemplateField
        Dim template As New TemplateField()
        template.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control41), Nothing)
        template.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        Return template
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As DataControlFieldCollection)
        __ctrl.Add(__BuildControl__control28())
        __ctrl.Add(__BuildControl__control29())
        __ctrl.Add(__BuildControl__control30())
        __ctrl.Add(__BuildControl__control31())
        __ctrl.Add(__BuildControl__control32())
        __ctrl.Add(__BuildControl__control33())
        __ctrl.Add(__BuildControl__control34())
        __ctrl.Add(__BuildControl__control35())
        __ctrl.Add(__BuildControl__control36())
        __ctrl.Add(__BuildControl__control37())
        __ctrl.Add(__BuildControl__control40())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgvUzytkownicy() As GridView
        Dim grid As New GridView()
        gvUzytkownicy = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvUzytkownicy"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.CssClass = "Grid0"
        grid.AutoGenerateColumns = False
        grid.AllowSorting = True
        grid.AllowPaging = True
        Dim keyNames(0) As String
        keyNames(0) = "ID_UZYTKOWNIKA"
        grid.DataKeyNames = keyNames
        __BuildControl__control26(grid.PagerStyle)
        __BuildControl__control27(grid.Columns)
        RemoveHandler grid.PageIndexChanging, AddressOf Me.gvUzytkownicy_PageIndexChanging
        AddHandler grid.PageIndexChanging, AddressOf Me.gvUzytkownicy_PageIndexChanging
        RemoveHandler grid.Sorting, AddressOf Me.gvUzytkownicy_Sorting
        AddHandler grid.Sorting, AddressOf Me.gvUzytkownicy_Sorting
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Top
        Dim grid As GridView = __BuildControlgvUzytkownicy()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(grid)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control25())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control24(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control45())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(5.0R, UnitType.Pixel)
        __BuildControl__control44(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllInfo() As Label
        Dim infoLabel As New Label()
        lInfo = infoLabel
        infoLabel.ApplyStyleSheetSkin(Me)
        infoLabel.ID = "lInfo"
        infoLabel.Text = ""
        Return infoLabel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim infoLabel As Label = __BuildControllInfo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(infoLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<a name=""alInfo""></a>" & vbCrLf & vbTab))
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control48())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control47(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllCount() As Label
        Dim countLabel As New Label()
        lCount = countLabel
        countLabel.ApplyStyleSheetSkin(Me)
        countLabel.ID = "lCount"
        countLabel.Text = ""
        Return countLabel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  Wybranych użytkowników: "))
        Dim countLabel As Label = __BuildControllCount()
        parser.AddParsedSubObject(countLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control51())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Width = New Unit(980.0R, UnitType.Pixel)
        __BuildControl__control50(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell1() As TableCell
        Dim cell As New TableCell()
        TableCell1 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell1"
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControlTableCell1())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow2() As TableRow
        Dim row As New TableRow()
        TableRow2 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow2"
        row.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control52(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbDodaj() As Button
        Dim addButton As New Button()
        bDodaj = addButton
        addButton.ApplyStyleSheetSkin(Me)
        addButton.ID = "bDodaj"
        addButton.Text = "Dodaj nowego"
        addButton.CssClass = "but1"
        Return addButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim addButton As Button = __BuildControlbDodaj()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(addButton)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControl__control55())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(20.0R, UnitType.Pixel)
        __BuildControl__control54(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell2() As TableCell
        Dim cell As New TableCell()
        TableCell2 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell2"
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(__BuildControlTableCell2())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow3() As TableRow
        Dim row As New TableRow()
        TableRow3 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow3"
        row.Height = New Unit(20.0R, UnitType.Pixel)
        __BuildControl__control56(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        __ctrl.Add(__BuildControl__control3())
        __ctrl.Add(__BuildControl__control6())
        __ctrl.Add(__BuildControl__control9())
        __ctrl.Add(__BuildControl__control12())
        __ctrl.Add(__BuildControl__control15())
        __ctrl.Add(__BuildControlTableRow1())
        __ctrl.Add(__BuildControl__control20())
        __ctrl.Add(__BuildControl__control23())
        __ctrl.Add(__BuildControl__control43())
        __ctrl.Add(__BuildControl__control46())
        __ctrl.Add(__BuildControl__control49())
        __ctrl.Add(__BuildControlTableRow2())
        __ctrl.Add(__BuildControl__control53())
        __ctrl.Add(__BuildControlTableRow3())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable0() As Table
        Dim mainTable As New Table()
        Table0 = mainTable
        mainTable.ApplyStyleSheetSkin(Me)
        mainTable.ID = "Table0"
        mainTable.CssClass = "tabMain"
        mainTable.HorizontalAlign = HorizontalAlign.Center
        mainTable.Width = New Unit(980.0R, UnitType.Pixel)
        mainTable.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        mainTable.CellSpacing = 3
        mainTable.CellPadding = 0
        __BuildControl__control2(mainTable.Rows)
        Return mainTable
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlPanel1() As Panel
        Dim contentPanel As New Panel()
        Panel1 = contentPanel
        contentPanel.TemplateControl = Me
        contentPanel.ApplyStyleSheetSkin(Me)
        contentPanel.ID = "Panel1"
        contentPanel.DefaultButton = "bWyszukaj"
        Dim parser As IParserAccessor = contentPanel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim mainTable As Table = __BuildControlTable0()
        parser.AddParsedSubObject(mainTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Return contentPanel
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim contentPanel As Panel = __BuildControlPanel1()
        parser.AddParsedSubObject(contentPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As admin_uzytkownicy_aspx)
        __ctrl.MasterPageFile = "~/Admin/Site1.Master"
        __ctrl.Title = "Użytkownicy"
        Me.InitializeCulture()
        Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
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
        Return -47671408
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal requestContext As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(requestContext)
    End Sub
End Class
End Namespace
