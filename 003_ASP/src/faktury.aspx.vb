' Builds the control tree of a page that lists invoices and puts it into the "ContentDane"
' placeholder of Main.Master. FrameworkInitialize starts the build. __BuildControlTree registers
' __BuildControlContent2 as a content template, and each __BuildControl method creates one
' control, applies the theme skin, sets its properties, stores it in the inherited field of the
' same name and nests its children through IParserAccessor. The result is one main table: spacer
' and heading rows, a collapsible filter panel (number box, two date boxes with calendar pop-ups,
' two buttons), the sortable, paged invoice grid with a hidden payments grid in every row, and
' info and count labels. The grid handlers gvFaktury_PageIndexChanging and gvFaktury_Sorting are
' members of the inherited torravan.faktury class; this class only attaches them and supplies the
' data-binding code for two templated cells.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class faktury_aspx
    Inherits torravan.faktury
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of the page in the app domain: once it is True, later constructions
    ''' skip rebuilding the dependency list.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Dependency list wrapped once from the page and master paths, then attached to every instance
    ''' in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()> _
    Public Sub New()
        ' The base constructor must run first so the inherited fields and Page state exist before
        ' the path and dependencies are set.
        MyBase.New()
        ' The page's own location. Relative URLs and the template source directory are resolved
        ' from it, so it must match the real file path.
        Me.AppRelativeVirtualPath = "~/faktury.aspx"
        ' The first construction fills the shared dependency list. The flag is set only after the
        ' list is stored, so a later instance never sees the flag without the list.
        If Not faktury_aspx.__initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/faktury.aspx"
            ' Main.Master is listed next to the page, so a change to either file invalidates this
            ' page, not only a change to the page itself.
            dependencies(1) = "~/Main.Master"
            faktury_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            faktury_aspx.__initialized = True
        End If
        ' Runs on every construction. ScriptTimeout is in seconds, so 30000000 gives requests
        ' about 347 days (30000000 / 86400 ≈ 347.2) before the runtime aborts them.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' With False, the runtime doesn't wire Page_Load-style methods by name. Page events only run
    ''' when attached explicitly, through Handles or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As TableCell
        Dim ctrl As New TableCell()
        ' The skin is applied before the explicit settings below, so values set here override the
        ' theme. Moving this call after the property assignments would let the skin win instead.
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        ' The cell is empty; together with the 10-pixel row height it only adds vertical space
        ' above the heading.
        Dim cell As TableCell = Me.__BuildControl__control5()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10, UnitType.Pixel)
        Me.__BuildControl__control4(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text11b"
        Dim parser As IParserAccessor = ctrl
        ' The literal becomes the cell's only child, so the heading text renders inside the cell
        ' and takes the text11b class.
        parser.AddParsedSubObject(New LiteralControl("Lista faktur, wystawionych Twojej firmie"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control7(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control8()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control7(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control11()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10, UnitType.Pixel)
        Me.__BuildControl__control10(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlcpeFiltrNumeru() As AjaxControlToolkit.CollapsiblePanelExtender
        ' The extender is stored in the inherited field before its properties are set, so the
        ' code-behind sees the same instance that renders.
        Dim ctrl As New AjaxControlToolkit.CollapsiblePanelExtender()
        Me.cpeFiltrNumeru = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cpeFiltrNumeru"
        ' Starts expanded, so the filter fields are visible on first load. Image2's starting image
        ' and the ExpandedText below must agree with this state.
        ctrl.Collapsed = False
        ' The header click toggles the panel in the browser only; no postback is sent, and the
        ' server doesn't learn the panel state from the click.
        ctrl.SuppressPostBack = True
        ' Expand and collapse both point at the header panel, so one click on it toggles the panel
        ' in either direction.
        ctrl.ExpandControlID = "pNFiltrNumeru"
        ctrl.CollapseControlID = "pNFiltrNumeru"
        ' The extender finds pFiltrNumeru, Label2 and Image2 by ID string. Renaming any of those
        ' controls without updating these properties breaks the toggle without a compile error.
        ctrl.TargetControlID = "pFiltrNumeru"
        ctrl.CollapsedText = "Pokaż filtry"
        ' Label2 is declared with empty text. The extender writes CollapsedText or ExpandedText
        ' into it in the browser to match the panel state.
        ctrl.TextLabelID = "Label2"
        ctrl.ExpandedText = "Ukryj filtry"
        ctrl.ImageControlID = "Image2"
        ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlImage2() As Image
        Dim ctrl As New Image()
        Me.Image2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image2"
        ' Same image as ExpandedImage, so the icon matches the panel's starting expanded state
        ' before the extender script runs.
        ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlLabel2() As Label
        Dim ctrl As New Label()
        Me.Label2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlpNFiltrNumeru() As Panel
        Dim ctrl As New Panel()
        Me.pNFiltrNumeru = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pNFiltrNumeru"
        ctrl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = ctrl
        ' The whitespace literals reproduce the markup layout around the icon and caption.
        ' Removing them changes only the rendered whitespace, not behaviour.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ' The header panel holds the icon and then the caption; the extender addresses both by ID.
        Dim image As Image = Me.__BuildControlImage2()
        parser.AddParsedSubObject(image)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            "))
        Dim label As Label = Me.__BuildControlLabel2()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltbNumerFakt() As TextBox
        Dim ctrl As New TextBox()
        Me.tbNumerFakt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbNumerFakt"
        ' Wider than the two 75-pixel date boxes, which only need room for the calendar's
        ' fixed-length date text.
        ctrl.Width = New Unit(150, UnitType.Pixel)
        ctrl.CssClass = "textBoxText"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltbData1() As TextBox
        Dim ctrl As New TextBox()
        Me.tbData1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbData1"
        ctrl.Width = New Unit(75, UnitType.Pixel)
        ctrl.CssClass = "textBoxText"
        ctrl.Enabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlimgOd() As Image
        Dim ctrl As New Image()
        Me.imgOd = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgOd"
        ' A plain Image, not a button, so clicking it causes no postback; the calendar extender
        ' uses it only to open the pop-up.
        ctrl.CssClass = "ibtn"
        ctrl.ImageUrl = "~/Obrazki/Calendar.png"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlcalendar1() As AjaxControlToolkit.CalendarExtender
        Dim ctrl As New AjaxControlToolkit.CalendarExtender()
        Me.calendar1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "calendar1"
        ctrl.TargetControlID = "tbData1"
        ' The pop-up writes the chosen date as a four-digit year, month and day separated by dots.
        ' Any code that parses tbData1 must accept this pattern, and text typed by hand may not
        ' follow it.
        ctrl.Format = "yyyy.MM.dd"
        ' Each calendar pairs one text box with one icon by ID. calendar2 repeats the pairing for
        ' tbData2 and imgDo.
        ctrl.PopupButtonID = "imgOd"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControltbData2() As TextBox
        Dim ctrl As New TextBox()
        Me.tbData2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbData2"
        ctrl.Width = New Unit(75, UnitType.Pixel)
        ctrl.CssClass = "textBoxText"
        ctrl.Enabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlimgDo() As Image
        Dim ctrl As New Image()
        Me.imgDo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDo"
        ctrl.CssClass = "ibtn"
        ctrl.ImageUrl = "~/Obrazki/Calendar.png"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlcalendar2() As AjaxControlToolkit.CalendarExtender
        Dim ctrl As New AjaxControlToolkit.CalendarExtender()
        Me.calendar2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "calendar2"
        ctrl.TargetControlID = "tbData2"
        ctrl.Format = "yyyy.MM.dd"
        ctrl.PopupButtonID = "imgDo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbFiltruj() As Button
        Dim ctrl As New Button()
        Me.bFiltruj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bFiltruj"
        ' Both buttons submit the form, so the number and date box contents arrive in the
        ' postback.
        ctrl.Text = "Filtruj"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlbResetuj() As Button
        Dim ctrl As New Button()
        Me.bResetuj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bResetuj"
        ctrl.Text = "Czyść filtry"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlpFiltrNumeru() As Panel
        Dim ctrl As New Panel()
        Me.pFiltrNumeru = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pFiltrNumeru"
        Dim parser As IParserAccessor = ctrl
        ' Captions, line breaks and non-breaking spaces are written as literals between the
        ' inputs, so the panel's layout lives here, not in the controls.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Numer faktury:  " & vbCrLf & "            "))
        Dim numberBox As TextBox = Me.__BuildControltbNumerFakt()
        parser.AddParsedSubObject(numberBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br /><br />" & vbCrLf & "            Data od: "))
        Dim dateFromBox As TextBox = Me.__BuildControltbData1()
        parser.AddParsedSubObject(dateFromBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateFromImage As Image = Me.__BuildControlimgOd()
        parser.AddParsedSubObject(dateFromImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ' Each calendar extender is added to the same panel as its text box and icon, which keeps
        ' the ID references within one naming container.
        Dim dateFromCalendar As AjaxControlToolkit.CalendarExtender = Me.__BuildControlcalendar1()
        parser.AddParsedSubObject(dateFromCalendar)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            &nbsp;&nbsp; do:  "))
        Dim dateToBox As TextBox = Me.__BuildControltbData2()
        parser.AddParsedSubObject(dateToBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateToImage As Image = Me.__BuildControlimgDo()
        parser.AddParsedSubObject(dateToImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateToCalendar As AjaxControlToolkit.CalendarExtender = Me.__BuildControlcalendar2()
        parser.AddParsedSubObject(dateToCalendar)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br /><br />" & vbCrLf & "         "))
        Dim filterButton As Button = Me.__BuildControlbFiltruj()
        parser.AddParsedSubObject(filterButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "         "))
        Dim resetButton As Button = Me.__BuildControlbResetuj()
        parser.AddParsedSubObject(resetButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllBladDaty() As Label
        Dim ctrl As New Label()
        ' Stored in the inherited field; it starts with no text and renders under the filter panel
        ' with the error class. Its message is assigned outside these builders.
        Me.lBladDaty = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lBladDaty"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ' The extender, header panel, filter panel and error label share this one cell, so the
        ' extender's ID references resolve among siblings.
        Dim extender As AjaxControlToolkit.CollapsiblePanelExtender = Me.__BuildControlcpeFiltrNumeru()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(extender)
        Dim headerPanel As Panel = Me.__BuildControlpNFiltrNumeru()
        parser.AddParsedSubObject(headerPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<br />" & vbCrLf & "        "))
        Dim filterPanel As Panel = Me.__BuildControlpFiltrNumeru()
        parser.AddParsedSubObject(filterPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <br />" & vbCrLf & "        "))
        Dim errorLabel As Label = Me.__BuildControllBladDaty()
        parser.AddParsedSubObject(errorLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control13(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control14()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10, UnitType.Pixel)
        Me.__BuildControl__control13(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As TableItemStyle)
        ' Only the pager row takes the GridPager class; other grid styles are set directly in
        ' __BuildControlgvFaktury.
        __ctrl.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As BoundField
        Dim field As New BoundField()
        ' The column is hidden, so its cells don't render. Each row's document id is read through
        ' DataKeys, where ID_DOKUMENTU_HANDLOWEGO is the first key.
        field.DataField = "ID_DOKUMENTU_HANDLOWEGO"
        field.HeaderText = "ID_ZAMOWIENIA_MAG"
        field.SortExpression = "ID_ZAMOWIENIA_MAG"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As LinkButton
        Dim ctrl As New LinkButton()
        ' Ties the templated control to this page, so template-relative lookups and URLs resolve
        ' against the page, not against the grid row.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbNumer"
        ' The number link and the preview image button use the same command name. A RowCommand
        ' handler that switches on the name treats both clicks the same.
        ctrl.CommandName = "Podglad"
        ctrl.ToolTip = "Zawartość faktury"
        ' The text isn't known when the template is built; it is filled in from the row's data
        ' when the grid binds.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs once per grid row during binding and puts that row's NUMER value into the link text.
    ''' </summary>
    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As LinkButton = CType(sender, LinkButton)
        Dim dataContainer As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Page.Eval reads the data item currently being bound, which is the grid row's item here.
        ' Convert.ToString turns Nothing or DBNull into an empty string, so a row without a number
        ' shows an empty link.
        target.Text = Convert.ToString(Me.Eval("NUMER"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control22(ByVal __ctrl As Control)
        ' Called once for each data row. Every row gets its own lbNumer, and the IDs stay distinct
        ' because each GridViewRow is a naming container.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim numberLink As LinkButton = Me.__BuildControl__control23()
        parser.AddParsedSubObject(numberLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As TemplateField
        Dim field As New TemplateField()
        ' No extract method is given (Nothing), so values from this template are never read back
        ' for two-way binding.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control22), Nothing)
        field.HeaderText = "Numer"
        ' When the header is clicked, "NUMER" is passed to the Sorting handler as the sort
        ' expression.
        field.SortExpression = "NUMER"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bPodglad"
        ctrl.CommandName = "Podglad"
        ctrl.ImageUrl = "~/Obrazki/info.gif"
        ctrl.ToolTip = "Zawartość faktury"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control25(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim previewButton As ImageButton = Me.__BuildControl__control26()
        parser.AddParsedSubObject(previewButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control25), Nothing)
        ' No header text and no SortExpression, so this column's header can't start sorting.
        field.HeaderText = ""
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As BoundField
        Dim field As New BoundField()
        ' No format string is set, so the value is shown with its default string form for the
        ' current culture.
        field.DataField = "DATA"
        field.HeaderText = "Data"
        field.SortExpression = "DATA"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control29(ByVal __ctrl As TableItemStyle)
        ' Right alignment applies only to data cells (ItemStyle), not to the header.
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As BoundField
        Dim field As New BoundField()
        ' The amount columns WARTOSC_BRUTTO, ZAPLACONO and POZOSTALO each get their own
        ' right-aligned item style through a separate helper.
        field.DataField = "WARTOSC_BRUTTO"
        field.HeaderText = "Wartość brutto"
        field.SortExpression = "WARTOSC_BRUTTO"
        Me.__BuildControl__control29(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As BoundField
        Dim field As New BoundField()
        field.DataField = "FORMA_PLATNOSCI"
        field.HeaderText = "Forma płatości"
        field.SortExpression = "FORMA_PLATNOSCI"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lTerminPlat"
        ' The text is set per row by __DataBinding__control33, the same way as the number link.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
        Return ctrl
    End Function

    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim dataContainer As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Evaluated against the row's data item with the current culture. A date value therefore
        ' renders in the current culture's general format, and DBNull gives an empty label.
        target.Text = Convert.ToString(Me.Eval("TERMIN_PLATNOSCI"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As Image
        Dim ctrl As New Image()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ' Built visible in every row. Nothing in this class hides the warning image for any row.
        ctrl.ID = "imgUwaga"
        ctrl.ImageUrl = "~/Obrazki/uwaga.gif"
        ctrl.ToolTip = "Przeterminowana"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control32(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim dueDateLabel As Label = Me.__BuildControl__control33()
        parser.AddParsedSubObject(dueDateLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim warningImage As Image = Me.__BuildControl__control34()
        parser.AddParsedSubObject(warningImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32), Nothing)
        field.HeaderText = "Termin płatności"
        field.SortExpression = "TERMIN_PLATNOSCI"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control36(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As BoundField
        Dim field As New BoundField()
        field.DataField = "ZAPLACONO"
        field.HeaderText = "Zapłacono"
        field.SortExpression = "ZAPLACONO"
        Me.__BuildControl__control36(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control38(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As BoundField
        Dim field As New BoundField()
        field.DataField = "POZOSTALO"
        field.HeaderText = "Pozostało"
        field.SortExpression = "POZOSTALO"
        Me.__BuildControl__control38(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bZaplaty"
        ' A separate command name, so a RowCommand handler can tell the payments button from the
        ' two "Podglad" controls.
        ctrl.CommandName = "Zaplaty"
        ctrl.ImageUrl = "~/Obrazki/zaplaty.gif"
        ctrl.ToolTip = "Pokaż zapłaty"
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control40(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim paymentsButton As ImageButton = Me.__BuildControl__control41()
        parser.AddParsedSubObject(paymentsButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control40), Nothing)
        field.HeaderText = ""
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control53(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control52() As BoundField
        Dim field As New BoundField()
        ' No header text is needed because gvZaplaty hides its header row.
        field.DataField = "KWOTA"
        Me.__BuildControl__control53(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control54() As BoundField
        Dim field As New BoundField()
        field.DataField = "DATA"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control55() As BoundField
        Dim field As New BoundField()
        ' The data source for the nested grid must expose a column named exactly Column1, or
        ' binding fails for that field.
        field.DataField = "Column1"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control51(ByVal __ctrl As DataControlFieldCollection)
        Dim amountField As BoundField = Me.__BuildControl__control52()
        __ctrl.Add(amountField)
        Dim dateField As BoundField = Me.__BuildControl__control54()
        __ctrl.Add(dateField)
        Dim column1Field As BoundField = Me.__BuildControl__control55()
        __ctrl.Add(column1Field)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As GridView
        Dim ctrl As New GridView()
        ctrl.ApplyStyleSheetSkin(Me)
        ' Every invoice row gets its own gvZaplaty. The ID repeats per row, so it must be found
        ' through the row, not through the page.
        ctrl.ID = "gvZaplaty"
        ctrl.AllowPaging = False
        ctrl.AllowSorting = False
        ctrl.AutoGenerateColumns = False
        ' No header, paging or sorting, so the nested grid needs no event handlers.
        ctrl.ShowHeader = False
        ' AutoGenerateColumns is False, so only KWOTA, DATA and Column1 appear, in that order.
        Me.__BuildControl__control51(ctrl.Columns)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control49() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim paymentsGrid As GridView = Me.__BuildControl__control50()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(paymentsGrid)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control48(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control49()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control47() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control48(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control46(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = Me.__BuildControl__control47()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As Table
        Dim ctrl As New Table()
        ctrl.ApplyStyleSheetSkin(Me)
        ' The wrapper table holds one row with one cell, and the nested grid sits in that cell.
        ctrl.ID = "tPanel"
        Me.__BuildControl__control46(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As Panel
        Dim ctrl As New Panel()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pZaplaty"
        ' Starts hidden in every row. A hidden panel renders nothing, so the nested grid stays out
        ' of the output until something sets this row's panel Visible.
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim paymentsTable As Table = Me.__BuildControl__control45()
        parser.AddParsedSubObject(paymentsTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control43(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim paymentsPanel As Panel = Me.__BuildControl__control44()
        parser.AddParsedSubObject(paymentsPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As TemplateField
        Dim field As New TemplateField()
        ' The payments panel is placed in its own column, right after the column with the payments
        ' button.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control43), Nothing)
        field.HeaderText = "Zapłaty"
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control57(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control56() As BoundField
        Dim field As New BoundField()
        ' Points are the last column, right-aligned like the other amounts.
        field.DataField = "PUNKTY"
        field.HeaderText = "Punkty"
        field.SortExpression = "PUNKTY"
        Me.__BuildControl__control57(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control19(ByVal __ctrl As DataControlFieldCollection)
        ' Column order sets the cell indexes: 0 hidden id, 1 number, 2 preview, 3 date, 4 gross, 5
        ' payment method, 6 due date, 7 paid, 8 remaining, 9 payments button, 10 payments panel,
        ' 11 points. Code that reads Cells(n) depends on this order.
        Dim idField As BoundField = Me.__BuildControl__control20()
        __ctrl.Add(idField)
        Dim numberField As TemplateField = Me.__BuildControl__control21()
        __ctrl.Add(numberField)
        Dim previewField As TemplateField = Me.__BuildControl__control24()
        __ctrl.Add(previewField)
        Dim dateField As BoundField = Me.__BuildControl__control27()
        __ctrl.Add(dateField)
        Dim grossField As BoundField = Me.__BuildControl__control28()
        __ctrl.Add(grossField)
        Dim paymentMethodField As BoundField = Me.__BuildControl__control30()
        __ctrl.Add(paymentMethodField)
        Dim dueDateField As TemplateField = Me.__BuildControl__control31()
        __ctrl.Add(dueDateField)
        Dim paidField As BoundField = Me.__BuildControl__control35()
        __ctrl.Add(paidField)
        Dim remainingField As BoundField = Me.__BuildControl__control37()
        __ctrl.Add(remainingField)
        Dim paymentsButtonField As TemplateField = Me.__BuildControl__control39()
        __ctrl.Add(paymentsButtonField)
        Dim paymentsField As TemplateField = Me.__BuildControl__control42()
        __ctrl.Add(paymentsField)
        Dim pointsField As BoundField = Me.__BuildControl__control56()
        __ctrl.Add(pointsField)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlgvFaktury() As GridView
        Dim ctrl As New GridView()
        ' Stored in the inherited field before configuration, so the paging and sorting handlers
        ' in the base class see this instance.
        Me.gvFaktury = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "gvFaktury"
        ctrl.GridLines = GridLines.None
        ' Alternating rows and the header share one colour; the rest of the look comes from the
        ' Grid0 class.
        ctrl.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.CssClass = "Grid0"
        ' No DataSourceID is set, so the grid only pages and sorts through its PageIndexChanging
        ' and Sorting events. Without handlers for them, a click on the pager or a header throws.
        ctrl.AllowPaging = True
        ctrl.AllowSorting = True
        ctrl.AutoGenerateColumns = False
        ' Each row keeps both values in DataKeys, so the id and PO_TERMINIE are available on
        ' postback without visible columns. The bound data must contain both fields, or binding
        ' fails.
        Dim keyNames(1) As String
        keyNames(0) = "ID_DOKUMENTU_HANDLOWEGO"
        keyNames(1) = "PO_TERMINIE"
        ctrl.DataKeyNames = keyNames
        ' Pager style is set before the columns are added. The two steps don't depend on each
        ' other.
        Me.__BuildControl__control18(ctrl.PagerStyle)
        Me.__BuildControl__control19(ctrl.Columns)
        ' Removing before adding keeps each handler attached exactly once, even if the same
        ' handler is wired again elsewhere.
        RemoveHandler ctrl.PageIndexChanging, AddressOf Me.gvFaktury_PageIndexChanging
        AddHandler ctrl.PageIndexChanging, AddressOf Me.gvFaktury_PageIndexChanging
        RemoveHandler ctrl.Sorting, AddressOf Me.gvFaktury_Sorting
        AddHandler ctrl.Sorting, AddressOf Me.gvFaktury_Sorting
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ' The invoice grid is the only child of its cell, which fills the fifth row of the main
        ' table.
        Dim invoicesGrid As GridView = Me.__BuildControlgvFaktury()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(invoicesGrid)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control16(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control17()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control16(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllInfo() As Label
        Dim ctrl As New Label()
        ' Starts empty; its message is assigned outside these builders.
        Me.lInfo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control60() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim infoLabel As Label = Me.__BuildControllInfo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(infoLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control59(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control60()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control58() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control59(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllCount() As Label
        Dim ctrl As New Label()
        Me.lCount = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lCount"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control63() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        ' The caption literal comes first, so the count label renders right after it in the same
        ' cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Wybranych faktur: "))
        Dim countLabel As Label = Me.__BuildControllCount()
        parser.AddParsedSubObject(countLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control62(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control63()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control61() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ' Taller than the 10-pixel spacer rows to fit the count text.
        ctrl.Height = New Unit(20, UnitType.Pixel)
        Me.__BuildControl__control62(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        ' Seven rows in order: spacer, heading, spacer, filters, invoice grid, info label, count.
        ' Rearranging these calls rearranges the page.
        Dim row1 As TableRow = Me.__BuildControl__control3()
        __ctrl.Add(row1)
        Dim row2 As TableRow = Me.__BuildControl__control6()
        __ctrl.Add(row2)
        Dim row3 As TableRow = Me.__BuildControl__control9()
        __ctrl.Add(row3)
        Dim row4 As TableRow = Me.__BuildControl__control12()
        __ctrl.Add(row4)
        Dim row5 As TableRow = Me.__BuildControl__control15()
        __ctrl.Add(row5)
        Dim row6 As TableRow = Me.__BuildControl__control58()
        __ctrl.Add(row6)
        Dim row7 As TableRow = Me.__BuildControl__control61()
        __ctrl.Add(row7)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlTable1() As Table
        Dim ctrl As New Table()
        Me.Table1 = ctrl
        ' The main table is tied to the page so template-relative lookups inside it resolve
        ' against the page.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.CssClass = "tabMain"
        ' Fixed 980-pixel width; the main table doesn't stretch with the browser window.
        ctrl.Width = New Unit(980, UnitType.Pixel)
        Me.__BuildControl__control2(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim mainTable As Table = Me.__BuildControlTable1()
        ' The main table is the only control in the content template apart from whitespace
        ' literals.
        parser.AddParsedSubObject(mainTable)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As faktury_aspx)
        ' The master must be set before the content templates are added and before the page's
        ' PreInit, because the master is loaded from this path.
        __ctrl.MasterPageFile = "~/Main.Master"
        ' The culture hook runs before any content is built, so culture-dependent output such as
        ' Convert.ToString in the binding handlers uses the culture chosen there.
        Me.InitializeCulture()
        ' The key must equal a ContentPlaceHolder ID in Main.Master. If it doesn't match, the
        ' master can't place the content and the request fails.
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        ' A single line break placed directly in the page; the visible output comes from the
        ' master with the content above.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        ' The base class must initialize first; the control tree is built on top of its state.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        ' Attaches the shared list built in the constructor, so edits to the page or master file
        ' invalidate this page.
        Me.AddWrappedFileDependencies(faktury_aspx.__fileDependencies)
        ' Turns on request validation. Reading form or query values that look like markup, for
        ' example "<b>" typed into the number box, then throws an HttpRequestValidationException.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns the same fixed value on every call; it is this page type's reported hash.
        Return -1500116501
    End Function

    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Only forwards to the base class, which runs the page lifecycle. Because the class
        ' implements IRequiresSessionState, session state is available while the request runs.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
