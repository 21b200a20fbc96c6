' Builds the server control tree for an admin page that lists clients in a grid, with a search and
' filter panel above it and save and update buttons below it. The constructor reads the shared
' string resource and file dependencies once per type. FrameworkInitialize then points the page at
' that resource and runs __BuildControlTree. That method attaches __BuildControlContent1 as the
' template for the master page's "AdminContent" region. From there, nested builder methods each
' create one control, set its properties, assign it to the matching page member, and add their
' children in markup order.
Imports torravan
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' The page behaviour comes from torravan.klienci, and this class only supplies the control tree.
''' Implementing IRequiresSessionState gives each request read/write session access, so ASP.NET
''' processes requests from one session to this page one at a time.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admin_klienci_aspx
    Inherits torravan.klienci
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of the page type. Only the first constructor call sets it, so the
    ''' resource read and dependency wrapping below run once rather than per request.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the string resource from ReadStringResource. FrameworkInitialize hands it to
    ''' SetStringResourcePointer, and CreateResourceBasedLiteralControl later reads literal text
    ''' from it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' The wrapped form of the two dependency paths, built once and reattached to every instance in
    ''' FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' A new instance is created for each request. It sets the page's own virtual path, fills the
    ''' shared static state on first use, and raises the script timeout.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Admin/klienci.aspx"
        ' Later instances skip this block and reuse the shared values. __initialized is set last,
        ' so the flag is only true once both fields have been assigned.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' A VB array declared with upper bound 1 holds two elements: the page file and its
            ' master page. A change to either file invalidates the page.
            Dim dependencies(1) As String
            dependencies(0) = "~/Admin/klienci.aspx"
            dependencies(1) = "~/Admin/Site1.Master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so this value lets a request on this page run for
        ' a very long time before the runtime aborts it.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Casts the context's profile to DefaultProfile. If the configured profile is of another type,
    ''' the cast throws InvalidCastException when the property is read.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False turns off wiring of Page_Load-style methods by name. Only handlers attached
    ''' explicitly, like the grid's paging and sorting handlers, are connected here.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Gives typed access to the running application object. The cast throws if the application
    ''' instance is not a _global_asax.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Keeps the progress indicator fixed at the centre of the browser viewport instead of at its
    ''' place in the page flow, so it stays visible while the user is scrolled down the grid.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlAlwaysVisibleControlExtender1() As AjaxControlToolkit.AlwaysVisibleControlExtender
        Dim ctrl As New AjaxControlToolkit.AlwaysVisibleControlExtender()
        AlwaysVisibleControlExtender1 = ctrl
        ctrl.TemplateControl = Me
        ' The skin is applied before the explicit assignments that follow, so any property set
        ' below overrides what the page's style sheet theme supplied.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AlwaysVisibleControlExtender1"
        ' The target is resolved by control ID, so renaming UpdateProgress1 means changing this
        ' string too.
        ctrl.TargetControlID = "UpdateProgress1"
        ctrl.HorizontalSide = AjaxControlToolkit.HorizontalSide.Center
        ctrl.VerticalSide = AjaxControlToolkit.VerticalSide.Middle
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the animated image shown beneath the text in the progress box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As Image
        Dim ctrl As New Image()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image1"
        ctrl.ImageUrl = "~/Obrazki/loadinfo2.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' This is the single cell of the progress box. Its text comes first, then a line break, then
    ''' the image, so the image appears under the text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Middle
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.BorderWidth = New Unit(1, UnitType.Pixel)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Przetwarzanie danych <br />" & vbCrLf & "                                    "))
        Dim image As Image = Me.__BuildControl__control8()
        parser.AddParsedSubObject(image)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control7()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control6(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = Me.__BuildControl__control5()
        __ctrl.Add(row)
    End Sub

    ''' <summary>
    ''' Builds the 300 by 160 pixel box shown while an asynchronous postback is running. It holds
    ''' one row with one cell, built through the __control4 to __control7 chain.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As Table
        Dim ctrl As New Table()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table2"
        ctrl.Width = New Unit(300, UnitType.Pixel)
        ctrl.Height = New Unit(160, UnitType.Pixel)
        ctrl.CssClass = "uprogress3"
        Me.__BuildControl__control4(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills each instance of the progress template: an empty div with id uprogress2, followed by
    ''' the Table2 box.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbTab & " <div id=""uprogress2""></div>" & vbCrLf & "                              "))
        Dim table As Table = Me.__BuildControl__control3()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         " & vbCrLf & "                      " & vbCrLf & "                    "))
    End Sub

    ''' <summary>
    ''' UpdateProgress1 sets no AssociatedUpdatePanelID, so it appears during any asynchronous
    ''' postback on the page, not just ones from UpdatePanel1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        UpdateProgress1 = ctrl
        ctrl.TemplateControl = Me
        ' The template is stored as a builder delegate. The Table2 box is created only when the
        ' template is instantiated, not when this method runs.
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "UpdateProgress1"
        Return ctrl
    End Function

    ''' <summary>
    ''' An empty cell with an ID. TableRow1 gives it a height of 15 pixels, which makes it a spacer.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell1() As TableCell
        Dim ctrl As New TableCell()
        TableCell1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell1()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow1() As TableRow
        Dim ctrl As New TableRow()
        TableRow1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow1"
        ctrl.Height = New Unit(15, UnitType.Pixel)
        Me.__BuildControl__control11(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' The heading cell, styled with CSS class text16b.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell2() As TableCell
        Dim ctrl As New TableCell()
        TableCell2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell2"
        ctrl.CssClass = "text16b"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Ustawienia klientów" & vbCrLf & vbTab & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell2()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow2() As TableRow
        Dim ctrl As New TableRow()
        TableRow2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow2"
        Me.__BuildControl__control12(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' The cell's text is not written in code. It is a slice of the shared string resource, read at
    ''' the given offset and length.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell3() As TableCell
        Dim ctrl As New TableCell()
        TableCell3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell3"
        ctrl.CssClass = "text11"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10851, 865, False))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell3()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow3() As TableRow
        Dim ctrl As New TableRow()
        TableRow3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow3"
        Me.__BuildControl__control13(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell4() As TableCell
        Dim ctrl As New TableCell()
        TableCell4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell4"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell4()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow4() As TableRow
        Dim ctrl As New TableRow()
        TableRow4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow4"
        ctrl.Height = New Unit(15, UnitType.Pixel)
        Me.__BuildControl__control14(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' The free-text search box, which sits first inside Panel1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbWyszukaj() As TextBox
        Dim ctrl As New TextBox()
        tbWyszukaj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbWyszukaj"
        ctrl.CssClass = "textBoxText"
        Return ctrl
    End Function

    ''' <summary>
    ''' The dropdown shows Text, but on postback the selected Value ("tak" or "nie") is what the
    ''' server reads from dlZlozyli.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As ListItem
        Dim item As New ListItem()
        item.Text = "złożyli"
        item.Value = "tak"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As ListItem
        Dim item As New ListItem()
        item.Text = "nie złożyli"
        item.Value = "nie"
        Return item
    End Function

    ''' <summary>
    ''' Items are added in this order, so the first one is selected by default when the page first
    ''' loads.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As ListItemCollection)
        Dim itemYes As ListItem = Me.__BuildControl__control18()
        __ctrl.Add(itemYes)
        Dim itemNo As ListItem = Me.__BuildControl__control19()
        __ctrl.Add(itemNo)
    End Sub

    ''' <summary>
    ''' This list has no AutoPostBack, so a change here only reaches the server with the next
    ''' postback, such as a click on bWyszukaj.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldlZlozyli() As DropDownList
        Dim ctrl As New DropDownList()
        dlZlozyli = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlZlozyli"
        ctrl.CssClass = "ddlist1"
        Me.__BuildControl__control17(ctrl.Items)
        Return ctrl
    End Function

    ''' <summary>
    ''' The day-count box. At 30 pixels wide with MaxLength 5, the largest value it accepts is
    ''' 99999.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbIlDni() As TextBox
        Dim ctrl As New TextBox()
        tbIlDni = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbIlDni"
        ctrl.Width = New Unit(30, UnitType.Pixel)
        ctrl.MaxLength = 5
        ctrl.CssClass = "textBoxText"
        Return ctrl
    End Function

    ''' <summary>
    ''' Filters keystrokes in the browser so only digits can be typed into tbIlDni. Used with
    ''' MaxLength 5, an entry like "12a" is reduced to "12".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlFilteredTextBoxExtender11() As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As New AjaxControlToolkit.FilteredTextBoxExtender()
        FilteredTextBoxExtender11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "FilteredTextBoxExtender11"
        ctrl.TargetControlID = "tbIlDni"
        ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
        ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
        Return ctrl
    End Function

    ''' <summary>
    ''' The search button. It is also Panel1's default button, so pressing Enter inside the panel
    ''' triggers it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbWyszukaj() As Button
        Dim ctrl As New Button()
        bWyszukaj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bWyszukaj"
        ctrl.Text = "Wyszukaj"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Holds the search row in order: the text box, the ordered/not-ordered choice, the day count
    ''' with its digit filter, and the search button. The literal controls between them provide the
    ''' sentence text around the inputs.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlPanel1() As Panel
        Dim ctrl As New Panel()
        Panel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Panel1"
        ' Pressing Enter in any input inside this panel submits through bWyszukaj instead of
        ' through whatever button the browser would pick first on the form.
        ctrl.DefaultButton = "bWyszukaj"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim searchBox As TextBox = Me.__BuildControltbWyszukaj()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New LiteralControl(" + " & vbCrLf & "                &nbsp;" & vbCrLf & "                " & vbCrLf & "                Pokaż klientów którzy " & vbCrLf & "                "))
        Dim orderedList As DropDownList = Me.__BuildControldlZlozyli()
        parser.AddParsedSubObject(orderedList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                zamówienia w ciągu ostatnich " & vbCrLf & "                "))
        Dim daysBox As TextBox = Me.__BuildControltbIlDni()
        parser.AddParsedSubObject(daysBox)
        parser.AddParsedSubObject(New LiteralControl(" dni" & vbCrLf & "               "))
        Dim daysFilter As AjaxControlToolkit.FilteredTextBoxExtender = Me.__BuildControlFilteredTextBoxExtender11()
        parser.AddParsedSubObject(daysFilter)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "         &nbsp;" & vbCrLf & "                "))
        Dim searchButton As Button = Me.__BuildControlbWyszukaj()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' A left-aligned cell whose only child is Panel1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.HorizontalAlign = HorizontalAlign.Left
        Dim panel As Panel = Me.__BuildControlPanel1()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(panel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control16()
        __ctrl.Add(cell)
    End Sub

    ''' <summary>
    ''' TableRow5 is given a height of 10 pixels. Row height in a table is only a minimum, so the
    ''' row still grows to fit the search panel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow5() As TableRow
        Dim ctrl As New TableRow()
        TableRow5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow5"
        ctrl.Height = New Unit(10, UnitType.Pixel)
        Me.__BuildControl__control15(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell5() As TableCell
        Dim ctrl As New TableCell()
        TableCell5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell5"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell5()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow6() As TableRow
        Dim ctrl As New TableRow()
        TableRow6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow6"
        ctrl.Height = New Unit(15, UnitType.Pixel)
        Me.__BuildControl__control20(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Selects a client group to show above the grid.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldlGrupyKlientow() As DropDownList
        Dim ctrl As New DropDownList()
        dlGrupyKlientow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlGrupyKlientow"
        ' Any change of selection posts back at once. Because the list sits inside UpdatePanel1,
        ' that postback is asynchronous and refreshes only the panel.
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' A right-aligned panel that holds the group chooser, placed in TableCell6 directly above the
    ''' grid.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As Panel
        Dim ctrl As New Panel()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.HorizontalAlign = HorizontalAlign.Right
        ' A 5 pixel white border with the style left NotSet. It mainly acts as spacing around the
        ' panel, since white does not show against a white background.
        ctrl.BorderWidth = New Unit(5, UnitType.Pixel)
        ctrl.BorderStyle = BorderStyle.NotSet
        ctrl.BorderColor = System.Drawing.Color.White
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Pokaż wybraną grupę klientów: " & vbCrLf & "            "))
        Dim groupList As DropDownList = Me.__BuildControldlGrupyKlientow()
        parser.AddParsedSubObject(groupList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "            "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Applies CSS class GridPager to the grid's pager row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "GridPager"
    End Sub

    ''' <summary>
    ''' Each data row gets its own imgMag instance. The ID is unique only within the row's naming
    ''' container, so the image has to be found per row with FindControl. Every row starts with the
    ''' same image URL.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As Image
        Dim ctrl As New Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgMag"
        ctrl.ImageUrl = "~/Obrazki/mag_tak.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim image As Image = Me.__BuildControl__control27()
        parser.AddParsedSubObject(image)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As TemplateField
        Dim field As New TemplateField()
        ' The Nothing extractor means this template takes part in no two-way binding, so no values
        ' are read back from it on update.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26), Nothing)
        Return field
    End Function

    ''' <summary>
    ''' Hidden columns still occupy a slot in Columns and in each row's Cells, so they shift the
    ''' index of every column after them.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_KONTRAHENTA"
        field.HeaderText = "ID_KONTRAHENTA"
        field.SortExpression = "ID_KONTRAHENTA"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_KLIENTA"
        field.HeaderText = "ID_KLIENTA"
        field.SortExpression = "ID_KLIENTA"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA"
        field.HeaderText = "Nazwa"
        field.SortExpression = "NAZWA"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As BoundField
        Dim field As New BoundField()
        field.DataField = "NAZWA_PELNA"
        field.HeaderText = "Nazwa pełna"
        field.SortExpression = "NAZWA_PELNA"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As BoundField
        Dim field As New BoundField()
        field.DataField = "NIP"
        field.HeaderText = "NIP"
        field.SortExpression = "NIP"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As BoundField
        Dim field As New BoundField()
        field.DataField = "KOD_POCZTOWY"
        field.HeaderText = "Kod"
        field.SortExpression = "KOD_POCZTOWY"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As BoundField
        Dim field As New BoundField()
        field.DataField = "MIEJSCOWOSC"
        field.HeaderText = "Miasto"
        field.SortExpression = "MIEJSCOWOSC"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As BoundField
        Dim field As New BoundField()
        field.DataField = "ULICA_LOKAL"
        field.HeaderText = "Ulica"
        field.SortExpression = "ULICA_LOKAL"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As BoundField
        Dim field As New BoundField()
        field.DataField = "ADRES_EMAIL"
        field.HeaderText = "E-mail"
        field.SortExpression = "ADRES_EMAIL"
        Return field
    End Function

    ''' <summary>
    ''' A per-row dropdown created here with no items. Anything it shows has to be added to each
    ''' row's instance after the grid is bound.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As DropDownList
        Dim ctrl As New DropDownList()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlGrupaKlienta"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim groupList As DropDownList = Me.__BuildControl__control39()
        parser.AddParsedSubObject(groupList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbTab & "    "))
    End Sub

    ''' <summary>
    ''' The only template column with a header, "Grupa klienta". The image and delete columns have
    ''' empty headers.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control38), Nothing)
        field.HeaderText = "Grupa klienta"
        Return field
    End Function

    ''' <summary>
    ''' The per-row delete button. Its click bubbles up to the grid as a RowCommand carrying
    ''' CommandName "Usun". CommandArgument is not set here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibUsun"
        ctrl.CommandName = "Usun"
        ' This path is relative to the page URL rather than rooted with ~. The page lives under
        ' ~/Admin/, so it resolves to ~/Obrazki/usun.gif.
        ctrl.ImageUrl = "../Obrazki/usun.gif"
        ctrl.ToolTip = "Usuń klienta z Torravan"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim deleteButton As ImageButton = Me.__BuildControl__control42()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbTab & "    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control41), Nothing)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_GRUPY_KLIENTA"
        field.HeaderText = "ID GRUPY"
        field.SortExpression = "ID_GRUPY_KLIENTA"
        field.Visible = False
        Return field
    End Function

    ''' <summary>
    ''' Column order fixes each column's index, both in Columns and in each row's Cells. For
    ''' example: 0 image, 1 ID_KONTRAHENTA, 2 ID_KLIENTA, 3 NAZWA, 4 NAZWA_PELNA, 5 NIP, 6
    ''' KOD_POCZTOWY, 7 MIEJSCOWOSC, 8 ULICA_LOKAL, 9 ADRES_EMAIL, 10 group dropdown, 11 delete, 12
    ''' ID_GRUPY_KLIENTA. Inserting a column renumbers everything after it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As DataControlFieldCollection)
        Dim imageField As TemplateField = Me.__BuildControl__control25()
        __ctrl.Add(imageField)
        Dim contractorIdField As BoundField = Me.__BuildControl__control28()
        __ctrl.Add(contractorIdField)
        Dim customerIdField As BoundField = Me.__BuildControl__control29()
        __ctrl.Add(customerIdField)
        Dim nameField As BoundField = Me.__BuildControl__control30()
        __ctrl.Add(nameField)
        Dim fullNameField As BoundField = Me.__BuildControl__control31()
        __ctrl.Add(fullNameField)
        Dim taxIdField As BoundField = Me.__BuildControl__control32()
        __ctrl.Add(taxIdField)
        Dim postCodeField As BoundField = Me.__BuildControl__control33()
        __ctrl.Add(postCodeField)
        Dim cityField As BoundField = Me.__BuildControl__control34()
        __ctrl.Add(cityField)
        Dim streetField As BoundField = Me.__BuildControl__control35()
        __ctrl.Add(streetField)
        Dim emailField As BoundField = Me.__BuildControl__control36()
        __ctrl.Add(emailField)
        Dim groupField As TemplateField = Me.__BuildControl__control37()
        __ctrl.Add(groupField)
        Dim deleteField As TemplateField = Me.__BuildControl__control40()
        __ctrl.Add(deleteField)
        Dim groupIdField As BoundField = Me.__BuildControl__control43()
        __ctrl.Add(groupIdField)
    End Sub

    ''' <summary>
    ''' The client grid is 980 pixels wide and has no data source control attached. Its data and any
    ''' paging or sorting therefore depend on code outside this tree, and GridView throws if
    ''' PageIndexChanging or Sorting fires with no handler.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlgvKlienci() As GridView
        Dim ctrl As New GridView()
        gvKlienci = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "gvKlienci"
        ctrl.GridLines = GridLines.None
        ctrl.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.CssClass = "Grid0"
        ctrl.AllowPaging = True
        ctrl.AllowSorting = True
        ' With automatic columns off, only the thirteen fields built in __BuildControl__control24
        ' appear, whatever columns the bound data contains.
        ctrl.AutoGenerateColumns = False
        ctrl.Width = New Unit(980, UnitType.Pixel)
        ' Upper bound 3 gives four key names. DataKeys keeps these per row regardless of column
        ' visibility. STATUS has no column at all, so DataKeys is the only place in this grid that
        ' holds a row's STATUS.
        Dim keyNames(3) As String
        keyNames(0) = "ID_KONTRAHENTA"
        keyNames(1) = "ID_KLIENTA"
        keyNames(2) = "ID_GRUPY_KLIENTA"
        keyNames(3) = "STATUS"
        ctrl.DataKeyNames = keyNames
        Me.__BuildControl__control23(ctrl.PagerStyle)
        Me.__BuildControl__control24(ctrl.Columns)
        ' Removing each handler before adding it ensures the handler is attached exactly once,
        ' even if this builder runs again on the same page instance.
        RemoveHandler ctrl.PageIndexChanging, AddressOf Me.gvKontrahenci_PageIndexChanging
        AddHandler ctrl.PageIndexChanging, AddressOf Me.gvKontrahenci_PageIndexChanging
        RemoveHandler ctrl.Sorting, AddressOf Me.gvKontrahenci_Sorting
        AddHandler ctrl.Sorting, AddressOf Me.gvKontrahenci_Sorting
        Return ctrl
    End Function

    ''' <summary>
    ''' Holds the group chooser panel and the grid, aligned to the top of the cell so the grid
    ''' starts directly under the chooser.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell6() As TableCell
        Dim ctrl As New TableCell()
        TableCell6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell6"
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim groupPanel As Panel = Me.__BuildControl__control22()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(groupPanel)
        Dim grid As GridView = Me.__BuildControlgvKlienci()
        parser.AddParsedSubObject(grid)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell6()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow7() As TableRow
        Dim ctrl As New TableRow()
        TableRow7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow7"
        Me.__BuildControl__control21(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell7() As TableCell
        Dim ctrl As New TableCell()
        TableCell7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell7"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell7()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow8() As TableRow
        Dim ctrl As New TableRow()
        TableRow8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow8"
        ctrl.Height = New Unit(10, UnitType.Pixel)
        Me.__BuildControl__control44(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts empty. It sits after the text "Wybranych klientów:" in its cell, so whatever text is
    ''' assigned to it is shown right after that caption.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllCount() As Label
        Dim ctrl As New Label()
        lCount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lCount"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' This cell has no ID, and neither does the row built around it. The page can reach only
    ''' lCount inside it directly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Wybranych klientów: "))
        Dim countLabel As Label = Me.__BuildControllCount()
        parser.AddParsedSubObject(countLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control47()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control46(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell8() As TableCell
        Dim ctrl As New TableCell()
        TableCell8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell8"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell8()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow9() As TableRow
        Dim ctrl As New TableRow()
        TableRow9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow9"
        ctrl.Height = New Unit(10, UnitType.Pixel)
        Me.__BuildControl__control48(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' The save button. It is also registered as an asynchronous trigger of UpdatePanel1 for its
    ''' Click event.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbZapisz() As Button
        Dim ctrl As New Button()
        bZapisz = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bZapisz"
        ctrl.CssClass = "but1"
        ctrl.Text = "Zapisz"
        Return ctrl
    End Function

    ''' <summary>
    ''' A second action button in the same cell as bZapisz, separated from it by a non-breaking
    ''' space.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbAktualizujDane() As Button
        Dim ctrl As New Button()
        bAktualizujDane = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bAktualizujDane"
        ctrl.CssClass = "but1"
        ctrl.Text = "Aktualizuj dane"
        ctrl.ToolTip = "Aktualizuj dane klientów odczytując je z WF-Maga"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell9() As TableCell
        Dim ctrl As New TableCell()
        TableCell9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell9"
        Dim saveButton As Button = Me.__BuildControlbZapisz()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "&nbsp;" & vbCrLf & vbTab))
        Dim updateButton As Button = Me.__BuildControlbAktualizujDane()
        parser.AddParsedSubObject(updateButton)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell9()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow10() As TableRow
        Dim ctrl As New TableRow()
        TableRow10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow10"
        Me.__BuildControl__control49(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' A message label, styled with the error CSS class and empty until a message is assigned.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllInfo() As Label
        Dim ctrl As New Label()
        lInfo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell10() As TableCell
        Dim ctrl As New TableCell()
        TableCell10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell10"
        Dim infoLabel As Label = Me.__BuildControllInfo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(infoLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell10()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow11() As TableRow
        Dim ctrl As New TableRow()
        TableRow11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow11"
        Me.__BuildControl__control50(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell11() As TableCell
        Dim ctrl As New TableCell()
        TableCell11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControlTableCell11()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow12() As TableRow
        Dim ctrl As New TableRow()
        TableRow12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow12"
        ctrl.Height = New Unit(20, UnitType.Pixel)
        Me.__BuildControl__control51(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the thirteen rows of Table0 from top to bottom. TableRow1, 4, 6, 8, 9 and 12 are empty
    ''' spacers. Between them come the heading, the resource text, the search panel, the group
    ''' chooser with the grid, the count line, the buttons and the message label. The order here is
    ''' the visual order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = Me.__BuildControlTableRow1()
        __ctrl.Add(row1)
        Dim row2 As TableRow = Me.__BuildControlTableRow2()
        __ctrl.Add(row2)
        Dim row3 As TableRow = Me.__BuildControlTableRow3()
        __ctrl.Add(row3)
        Dim row4 As TableRow = Me.__BuildControlTableRow4()
        __ctrl.Add(row4)
        Dim row5 As TableRow = Me.__BuildControlTableRow5()
        __ctrl.Add(row5)
        Dim row6 As TableRow = Me.__BuildControlTableRow6()
        __ctrl.Add(row6)
        Dim row7 As TableRow = Me.__BuildControlTableRow7()
        __ctrl.Add(row7)
        Dim row8 As TableRow = Me.__BuildControlTableRow8()
        __ctrl.Add(row8)
        Dim countRow As TableRow = Me.__BuildControl__control45()
        __ctrl.Add(countRow)
        Dim row9 As TableRow = Me.__BuildControlTableRow9()
        __ctrl.Add(row9)
        Dim row10 As TableRow = Me.__BuildControlTableRow10()
        __ctrl.Add(row10)
        Dim row11 As TableRow = Me.__BuildControlTableRow11()
        __ctrl.Add(row11)
        Dim row12 As TableRow = Me.__BuildControlTableRow12()
        __ctrl.Add(row12)
    End Sub

    ''' <summary>
    ''' The main layout table, 980 pixels wide to match the grid and centred. Cell spacing is 3 and
    ''' cell padding is 0.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTable0() As Table
        Dim ctrl As New Table()
        Table0 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table0"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.Width = New Unit(980, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        Me.__BuildControl__control10(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills UpdatePanel1's content template. Everything in Table0, including the grid and all the
    ''' buttons, sits inside the panel and is refreshed on each of its asynchronous postbacks.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim table As Table = Me.__BuildControlTable0()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     " & vbTab))
    End Sub

    ''' <summary>
    ''' Registers bZapisz's Click as an asynchronous postback for UpdatePanel1. Its EventName must
    ''' match an event on that button, or the trigger is rejected when the page loads.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "bZapisz"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = Me.__BuildControl__control53()
        __ctrl.Add(trigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.TemplateControl = Me
        ' Table0 is created whenever the content template is instantiated. It is built through the
        ' template rather than added directly.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        ctrl.ID = "UpdatePanel1"
        Me.__BuildControl__control52(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Content for the master page's AdminContent region. It runs in order: the resource literal,
    ''' the viewport extender, the progress indicator, the update panel, then an empty div with id
    ''' divInfo outside the panel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Leading markup taken from the shared string resource by offset and length. It depends on
        ' SetStringResourcePointer having run in FrameworkInitialize.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11716, 1441, True))
        Dim extender As AjaxControlToolkit.AlwaysVisibleControlExtender = Me.__BuildControlAlwaysVisibleControlExtender1()
        parser.AddParsedSubObject(extender)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim progress As UpdateProgress = Me.__BuildControlUpdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "              "))
        Dim updatePanel As UpdatePanel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanel)
        ' divInfo is outside UpdatePanel1, so asynchronous postbacks do not re-render it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     <div id=""divInfo""></div>   " & vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the master page and title before any content exists. The master page file can only be
    ''' assigned this early in the page lifecycle.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As admin_klienci_aspx)
        __ctrl.MasterPageFile = "~/Admin/Site1.Master"
        __ctrl.Title = "Torravan - ustawienia klientów"
        ' Called before the content template is registered, so culture settings are in place
        ' before the page's controls are created.
        Me.InitializeCulture()
        ' Nothing is built here. The builder is stored under the placeholder name, and the master
        ' page instantiates it into its ContentPlaceHolder with ID AdminContent.
        Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' The base initialization runs first. The string resource pointer must then be set before
    ''' __BuildControlTree, because the resource literal controls read from it. After that the
    ''' dependencies are attached and request validation is enabled.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation. The check runs when Form, QueryString or Cookies are first
        ' read, and input that looks like markup then raises an exception.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant instead of computing one, so every instance of this page type
    ''' reports the same value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1605105825
    End Function

    ''' <summary>
    ''' Adds nothing of its own. The full request lifecycle runs in the base implementation.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
