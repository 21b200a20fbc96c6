' Builds the control tree of the kontrahenci import page on top of torravan.kontrahenci: a
' master-page content block holding an UpdatePanel, whose template lays out a 980-pixel table with
' a heading, a resource text, a search box and button, a paged and sortable GridView with a
' checkbox column, a count label, an import button and an info label. Each builder creates a
' control, applies the theme skin, sets its properties, stores it in the base-class field of the
' same name where there is one, and returns it to the builder of its parent. Base-class logic
' therefore works through those fields. Two static fields hold the string resource and the file
' dependencies; the first constructed instance fills them, and FrameworkInitialize hands them to
' each instance before and after building the tree. The grid's paging and sorting events go to
' handlers in the base class.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_kontrahenci_aspx
        Inherits torravan.kontrahenci
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Becomes True once the two shared fields below are filled, so later instances skip
        ''' reading the resource and building the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' String resource read once and attached to each instance in FrameworkInitialize through
        ''' SetStringResourcePointer; the literal in the third table row takes its text from it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the two files this page depends on, the .aspx itself and its master;
        ''' FrameworkInitialize registers it with every instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Admin/kontrahenci.aspx"
            ' Only the first instance reads the resource and builds the dependency list; every
            ' later instance reuses the static values.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(1) gives an upper bound of 1, so the array holds exactly two
                ' entries: the page at index 0 and the master at index 1.
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/kontrahenci.aspx"
                dependencies(1) = "~/Admin/Site1.Master"
                ' Converts the virtual paths into the form that AddWrappedFileDependencies takes
                ' later in FrameworkInitialize.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 allows a request about 347 days (30000000 /
            ' 86400) before the server ends it. It is set on every construction, not only on the
            ' first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        '''<summary>
        '''Profile property.
        '''</summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                ' CType on the context profile throws InvalidCastException if the profile is of
                ' another type; a Nothing profile comes back as Nothing.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        '''<summary>
        '''SupportAutoEvents property.
        '''</summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' Returning False means methods such as Page_Load are not bound to page events by
                ' their names. Any page event handling in the base class must be attached
                ' explicitly, as the grid handlers are below.
                Return False
            End Get
        End Property

        '''<summary>
        '''ApplicationInstance property.
        '''</summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                ' CType throws InvalidCastException if the running application object is not a
                ' _global_asax.
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As TableCell
            Dim ctrl As New TableCell()
            ' The skin is applied before any property is set, so the explicit values assigned
            ' afterwards override skin values; every builder here keeps that order.
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control6()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ' This row holds only one empty cell, so all it adds is 15 pixels of vertical space
            ' above the heading row.
            ctrl.Height = New Unit(15.0R, UnitType.Pixel)
            __BuildControl__control5(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text16b"
            Dim parser As IParserAccessor = ctrl
            ' The heading literal keeps its surrounding line breaks and tabs; browsers collapse
            ' that whitespace when they render it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Import kontrahentów" & vbCrLf & vbTab & "        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control9()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            __BuildControl__control8(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11"
            Dim parser As IParserAccessor = ctrl
            ' Unlike the other literals, this cell's text is not held in code. It is read from the
            ' shared string resource, so SetStringResourcePointer in FrameworkInitialize must have
            ' run before this cell is built.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13157, 545, False))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control12()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            __BuildControl__control11(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control15()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ' A second 15-pixel spacer row, between the resource text and the search row.
            ctrl.Height = New Unit(15.0R, UnitType.Pixel)
            __BuildControl__control14(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltbWyszukaj() As TextBox
            Dim ctrl As New TextBox()
            ' The field is assigned before the properties are set. The field is not declared in
            ' this class, so it belongs to torravan.kontrahenci, and the base class code reaches the
            ' control through it.
            tbWyszukaj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbWyszukaj"
            ctrl.CssClass = "textBoxText"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbWyszukaj() As Button
            Dim ctrl As New Button()
            ' The button goes into the base-class field bWyszukaj before its ID is set. The search
            ' panel's DefaultButton refers to that ID.
            bWyszukaj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bWyszukaj"
            ctrl.Text = "Wyszukaj"
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Panel
            Dim ctrl As New Panel()
            ctrl.ApplyStyleSheetSkin(Me)
            ' Pressing Enter inside the panel, for example in tbWyszukaj, clicks the button with
            ' this ID. The string must match the ID set in __BuildControlbWyszukaj; if it does
            ' not, the panel fails when it renders.
            ctrl.DefaultButton = "bWyszukaj"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim searchBox As TextBox = __BuildControltbWyszukaj()
            parser.AddParsedSubObject(searchBox)
            ' The &nbsp; literal keeps a fixed space between the text box and the button.
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            &nbsp;" & vbCrLf & "            "))
            Dim searchButton As Button = __BuildControlbWyszukaj()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.HorizontalAlign = HorizontalAlign.Left
            Dim searchPanel As Panel = __BuildControl__control18()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(searchPanel)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control17()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow2() As TableRow
            Dim ctrl As New TableRow()
            ' Unlike the unnamed rows, this row gets an ID and is stored in the TableRow2 field,
            ' which makes it reachable from base-class code.
            TableRow2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow2"
            ' Row height is 10 pixels; the panel inside it can still make the rendered row taller.
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control16(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell2() As TableCell
            Dim ctrl As New TableCell()
            ' TableCell2 is empty here, so anything it shows must be added through the TableCell2
            ' field.
            TableCell2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell2"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell2()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow3() As TableRow
            Dim ctrl As New TableRow()
            TableRow3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow3"
            ctrl.Height = New Unit(15.0R, UnitType.Pixel)
            __BuildControl__control19(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As TableItemStyle)
            ' Gives the grid's pager row the GridPager class.
            __ctrl.CssClass = "GridPager"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As CheckBox
            Dim ctrl As New CheckBox()
            ' This checkbox is created inside a row template, outside the page's own tree
            ' building, so it is linked back to this page as its template control.
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' Every grid row reuses this ID. Each GridViewRow is its own naming container, so the
            ' IDs don't clash, and FindControl("RowLevelCheckBox") on a row returns that row's
            ' box.
            ctrl.ID = "RowLevelCheckBox"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim rowCheckBox As CheckBox = __BuildControl__control27()
            parser.AddParsedSubObject(rowCheckBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As TemplateField
            Dim ctrl As New TemplateField()
            ' The grid calls the template delegate once for each row it creates. Passing Nothing
            ' as the extractor means no two-way bound values are collected from this template.
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control26), Nothing)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "ID_KONTRAHENTA"
            ctrl.HeaderText = "ID_KONTRAHENTA"
            ctrl.SortExpression = "ID_KONTRAHENTA"
            ' Hidden bound fields are not rendered, but ID_KONTRAHENTA is also listed in
            ' DataKeyNames, so its value for each row stays available through DataKeys.
            ctrl.Visible = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "ID_KLIENTA"
            ctrl.HeaderText = "ID_KLIENTA"
            ctrl.SortExpression = "ID_KLIENTA"
            ' ID_KLIENTA is likewise hidden but is the second data key, so it stays available
            ' through DataKeys.
            ctrl.Visible = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "NAZWA_SKLEP"
            ctrl.HeaderText = "Nazwa-Sklep"
            ctrl.SortExpression = "NAZWA_SKLEP"
            ' NAZWA_SKLEP is bound but hidden, and it is not a data key.
            ctrl.Visible = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "NAZWA_MAG"
            ctrl.HeaderText = "Nazwa"
            ctrl.SortExpression = "NAZWA_MAG"
            ' Each column's SortExpression equals its data field name. Clicking this header passes
            ' "NAZWA_MAG" to the Sorting handler.
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "NIP_SKLEP"
            ctrl.HeaderText = "NIP-Sklep"
            ctrl.SortExpression = "NIP_SKLEP"
            ' The shop NIP is hidden, and the visible NIP column below shows NIP_MAG instead.
            ctrl.Visible = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "NIP_MAG"
            ctrl.HeaderText = "NIP"
            ctrl.SortExpression = "NIP_MAG"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "NAZWA_PELNA"
            ctrl.HeaderText = "Nazwa pełna"
            ctrl.SortExpression = "NAZWA_PELNA"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "KOD_POCZTOWY"
            ctrl.HeaderText = "Kod"
            ctrl.SortExpression = "KOD_POCZTOWY"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "MIEJSCOWOSC"
            ctrl.HeaderText = "Miasto"
            ctrl.SortExpression = "MIEJSCOWOSC"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "ULICA_LOKAL"
            ctrl.HeaderText = "Ulica"
            ctrl.SortExpression = "ULICA_LOKAL"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As BoundField
            Dim ctrl As New BoundField()
            ctrl.DataField = "ADRES_EMAIL"
            ctrl.HeaderText = "E-mail"
            ctrl.SortExpression = "ADRES_EMAIL"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As DataControlFieldCollection)
            ' The order of the additions fixes each column's index in every row, hidden columns
            ' included: the checkbox template is 0, the key fields are 1 and 2, NAZWA_MAG is 4,
            ' NIP_MAG is 6 and ADRES_EMAIL is 11.
            Dim checkField As TemplateField = __BuildControl__control25()
            __ctrl.Add(checkField)
            Dim contractorIdField As BoundField = __BuildControl__control28()
            __ctrl.Add(contractorIdField)
            Dim clientIdField As BoundField = __BuildControl__control29()
            __ctrl.Add(clientIdField)
            Dim shopNameField As BoundField = __BuildControl__control30()
            __ctrl.Add(shopNameField)
            Dim nameField As BoundField = __BuildControl__control31()
            __ctrl.Add(nameField)
            Dim shopNipField As BoundField = __BuildControl__control32()
            __ctrl.Add(shopNipField)
            Dim nipField As BoundField = __BuildControl__control33()
            __ctrl.Add(nipField)
            Dim fullNameField As BoundField = __BuildControl__control34()
            __ctrl.Add(fullNameField)
            Dim postCodeField As BoundField = __BuildControl__control35()
            __ctrl.Add(postCodeField)
            Dim cityField As BoundField = __BuildControl__control36()
            __ctrl.Add(cityField)
            Dim streetField As BoundField = __BuildControl__control37()
            __ctrl.Add(streetField)
            Dim emailField As BoundField = __BuildControl__control38()
            __ctrl.Add(emailField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgvKontrahenci() As GridView
            Dim ctrl As New GridView()
            ' The grid is stored in the base-class field gvKontrahenci. No DataSourceID is set
            ' here, so rows appear only when code binds data to the grid through that field.
            gvKontrahenci = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "gvKontrahenci"
            ctrl.GridLines = GridLines.None
            ctrl.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
            ctrl.CssClass = "Grid0"
            ' With paging and sorting on and no data source control, GridView raises
            ' PageIndexChanging and Sorting and throws if they are unhandled. Both handlers are
            ' attached below for that reason.
            ctrl.AllowPaging = True
            ctrl.AllowSorting = True
            ' The grid shows only the fields added in __BuildControl__control24; any other columns
            ' in the bound data are ignored.
            ctrl.AutoGenerateColumns = False
            Dim keyNames(1) As String
            keyNames(0) = "ID_KONTRAHENTA"
            keyNames(1) = "ID_KLIENTA"
            ' keyNames(1) gives two slots, so each row's DataKey holds both ID_KONTRAHENTA and
            ' ID_KLIENTA.
            ctrl.DataKeyNames = keyNames
            __BuildControl__control23(ctrl.PagerStyle)
            __BuildControl__control24(ctrl.Columns)
            ' Removing a handler before adding it keeps exactly one subscription even if this runs
            ' twice on the same grid; on a new grid the removal does nothing.
            RemoveHandler ctrl.PageIndexChanging, AddressOf Me.gvKontrahenci_PageIndexChanging
            AddHandler ctrl.PageIndexChanging, AddressOf Me.gvKontrahenci_PageIndexChanging
            RemoveHandler ctrl.Sorting, AddressOf Me.gvKontrahenci_Sorting
            AddHandler ctrl.Sorting, AddressOf Me.gvKontrahenci_Sorting
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ' Top alignment keeps a grid page with only a few rows at the top of its cell.
            ctrl.VerticalAlign = VerticalAlign.Top
            Dim grid As GridView = __BuildControlgvKontrahenci()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(grid)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control22()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            __BuildControl__control21(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control41()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ' 10-pixel spacer between the grid row and the count row.
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control40(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllCount() As Label
            Dim ctrl As New Label()
            lCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lCount"
            ' The count label starts empty and shows a number only after base-class code writes
            ' one into lCount.
            ctrl.Text = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = ctrl
            ' The fixed caption sits directly before lCount, so the count renders right after the
            ' text.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Wybranych kontrahentów: "))
            Dim countLabel As Label = __BuildControllCount()
            parser.AddParsedSubObject(countLabel)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control44()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            __BuildControl__control43(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell1() As TableCell
            Dim ctrl As New TableCell()
            ' TableCell1 is empty here, so anything it shows must be added through the TableCell1
            ' field.
            TableCell1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell1()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As TableRow
            Dim ctrl As New TableRow()
            TableRow1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow1"
            ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            __BuildControl__control45(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbImport() As Button
            Dim ctrl As New Button()
            ' The button is stored in bImport. The async trigger on UpdatePanel2 refers to it by
            ' the ID "bImport" set below.
            bImport = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bImport"
            ctrl.CssClass = "but1"
            ctrl.Text = "Importuj zaznaczonych"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim importButton As Button = __BuildControlbImport()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(importButton)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control48()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            __BuildControl__control47(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllInfo() As Label
            Dim ctrl As New Label()
            lInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lInfo"
            ctrl.Text = ""
            ' The info label starts empty with the "error" class, so any text the base class
            ' writes into lInfo takes that style.
            ctrl.CssClass = "error"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell3() As TableCell
            Dim ctrl As New TableCell()
            TableCell3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell3"
            Dim infoLabel As Label = __BuildControllInfo()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(infoLabel)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell3()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow4() As TableRow
            Dim ctrl As New TableRow()
            ' TableRow4 holds the info label's cell and can be reached through the TableRow4
            ' field.
            TableRow4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow4"
            __BuildControl__control49(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control52()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ' A final 20-pixel spacer row closes the table.
            ctrl.Height = New Unit(20.0R, UnitType.Pixel)
            __BuildControl__control51(ctrl.Cells)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As TableRowCollection)
            ' Rows are added in display order, thirteen in all: spacer, heading, resource text,
            ' spacer, search (TableRow2), TableRow3, grid, spacer, count, TableRow1, import
            ' button, info (TableRow4), bottom spacer.
            Dim row1 As TableRow = __BuildControl__control4()
            __ctrl.Add(row1)
            Dim row2 As TableRow = __BuildControl__control7()
            __ctrl.Add(row2)
            Dim row3 As TableRow = __BuildControl__control10()
            __ctrl.Add(row3)
            Dim row4 As TableRow = __BuildControl__control13()
            __ctrl.Add(row4)
            Dim row5 As TableRow = __BuildControlTableRow2()
            __ctrl.Add(row5)
            Dim row6 As TableRow = __BuildControlTableRow3()
            __ctrl.Add(row6)
            Dim row7 As TableRow = __BuildControl__control20()
            __ctrl.Add(row7)
            Dim row8 As TableRow = __BuildControl__control39()
            __ctrl.Add(row8)
            Dim row9 As TableRow = __BuildControl__control42()
            __ctrl.Add(row9)
            Dim row10 As TableRow = __BuildControlTableRow1()
            __ctrl.Add(row10)
            Dim row11 As TableRow = __BuildControl__control46()
            __ctrl.Add(row11)
            Dim row12 As TableRow = __BuildControlTableRow4()
            __ctrl.Add(row12)
            Dim row13 As TableRow = __BuildControl__control50()
            __ctrl.Add(row13)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTable0() As Table
            Dim ctrl As New Table()
            Table0 = ctrl
            ' The table is built inside the UpdatePanel's content template, so its template
            ' control is set to this page explicitly.
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table0"
            ctrl.CssClass = "tabMain"
            ctrl.HorizontalAlign = HorizontalAlign.Center
            ' Fixed width of 980 pixels, centered, with 3 pixels between cells and no padding
            ' inside them.
            ctrl.Width = New Unit(980.0R, UnitType.Pixel)
            ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            ctrl.CellSpacing = 3
            ctrl.CellPadding = 0
            __BuildControl__control3(ctrl.Rows)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As IParserAccessor = __ctrl
            ' This delegate runs when UpdatePanel2 instantiates its content template, not during
            ' __BuildControlTree. The fields for controls inside the table, such as gvKontrahenci
            ' and lInfo, are assigned only at that point.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            Dim mainTable As Table = __BuildControlTable0()
            parser.AddParsedSubObject(mainTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As AsyncPostBackTrigger
            Dim ctrl As New AsyncPostBackTrigger()
            ' ControlID must equal the ID set in __BuildControlbImport. EventName Click makes that
            ' button's click refresh UpdatePanel2 through an asynchronous postback.
            ctrl.ControlID = "bImport"
            ctrl.EventName = "Click"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = __BuildControl__control54()
            __ctrl.Add(trigger)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel2 = ctrl
            ctrl.TemplateControl = Me
            ' CompiledTemplateBuilder wraps __BuildControl__control2, which fills the panel's
            ' content container when the panel instantiates its template.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "UpdatePanel2"
            ' This adds the panel's only trigger, the one for the import button's click.
            __BuildControl__control53(ctrl.Triggers)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As IParserAccessor = __ctrl
            ' Content for the master page's placeholder is just UpdatePanel2 between two
            ' whitespace literals.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & " "))
            Dim panel As UpdatePanel = __BuildControlUpdatePanel2()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_kontrahenci_aspx)
            ' The master page can only be assigned up to PreInit, and this runs during tree
            ' building, well before that point.
            __ctrl.MasterPageFile = "~/Admin/Site1.Master"
            __ctrl.Title = "Torravan - import kontrahentów"
            ' Called before any content template is registered, so culture settings made here are
            ' in place before the page's content runs.
            Me.InitializeCulture()
            ' "AdminContent" must match the ID of a ContentPlaceHolder in Site1.Master, which
            ' instantiates this template into that placeholder. An unknown ID raises an exception.
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The order matters: base initialization first, then the string resource pointer that
            ' the resource-based literal reads, then the control tree, then the file dependencies
            ' from the shared field.
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed number, so every instance of this page type reports the same hash
            ' for its control hierarchy.
            Return -1185163194
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Hands the whole request lifecycle to the base page implementation unchanged.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
