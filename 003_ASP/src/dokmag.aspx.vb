' Builds the control tree that torravan.dokmag works with and wires it into the master page.
' During FrameworkInitialize, the page sets its master file and registers a builder for the
' "ContentDane" placeholder. That builder creates a 980-pixel table of seven rows: spacer,
' heading, spacer, a filter cell, a GridView, an info label and a count label. Each builder stores
' its new control in the matching field declared on the base type before configuring it, so the
' code-behind reaches every named control directly. The grid's paging and sorting events go to
' handlers on that base type. File dependencies are wrapped once into a shared field and attached
' on every request.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Imports System.Xml.Serialization

Namespace ASP
''' <summary>
''' Page class for the dispatch-note list. It inherits the code-behind type torravan.dokmag and builds
''' the control tree that type works with. IRequiresSessionState gives it read/write session access.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class dokmag_aspx
    Inherits torravan.dokmag
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by all instances of the page. The first constructor run sets it to True, so the
    ''' dependency array is built and wrapped only once.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the result of GetWrappedFileDependencies for the .aspx and its master.
    ''' FrameworkInitialize passes it to AddWrappedFileDependencies on each request.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Sets the page's own app-relative path. "~/" URLs on this page resolve against it.
        Me.AppRelativeVirtualPath = "~/dokmag.aspx"
        If Not __initialized Then
            ' In Visual Basic, dependencies(1) declares two slots, index 0 and index 1, one per
            ' file listed below.
            Dim dependencies(1) As String
            dependencies(0) = "~/dokmag.aspx"
            dependencies(1) = "~/Main.Master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Exposes the request's profile as the typed DefaultProfile. CType throws InvalidCastException
    ''' if Context.Profile is of an incompatible type.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False turns off name-based auto wiring of page events such as Page_Load. Handlers
    ''' must be attached explicitly, as the grid builder below does with AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base property with one typed as _global_asax. The cast throws if the running
    ''' application instance is of another type.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Empty cell that fills the 10-pixel spacer row built by __BuildControl__control3.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control5()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control4(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Heading label. Assigning the field before any property is set means the base type's lZamtxt
    ''' always refers to the control that is actually in the tree.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllZamtxt() As Label
        Dim ctrl As New Label()
        lZamtxt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lZamtxt"
        ctrl.Text = "Lista złożonych przez Ciebie zamówień"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text11b"
        Dim label As Label = __BuildControllZamtxt()
        ' Adding through IParserAccessor puts the label into the cell's Controls collection the
        ' same way markup parsing would. The cell therefore renders the label instead of its own
        ' Text.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(label)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control8()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control7(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control11()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control10(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Collapsible behaviour for the filter panel pFiltrNumeru. Collapsed = False starts it open.
    ''' SuppressPostBack = True keeps the toggling on the client, so expanding or collapsing does
    ''' not post the page back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcpeFiltrNumeru() As AjaxControlToolkit.CollapsiblePanelExtender
        Dim ctrl As New AjaxControlToolkit.CollapsiblePanelExtender()
        cpeFiltrNumeru = ctrl
        DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
        DirectCast(ctrl, Control).ID = "cpeFiltrNumeru"
        ctrl.Collapsed = False
        ctrl.SuppressPostBack = True
        ' Using the same control for ExpandControlID and CollapseControlID makes a click on the
        ' header panel toggle the panel in both directions.
        ctrl.ExpandControlID = "pNFiltrNumeru"
        ctrl.CollapseControlID = "pNFiltrNumeru"
        ' All IDs on this extender are plain strings resolved by control ID. Renaming
        ' pFiltrNumeru, pNFiltrNumeru, Label2 or Image2 requires changing these strings too.
        DirectCast(ctrl, ExtenderControl).TargetControlID = "pFiltrNumeru"
        ctrl.CollapsedText = "Pokaż filtry"
        ' Label2 receives CollapsedText or ExpandedText as the panel changes state, which is why
        ' Label2 itself is built with empty text.
        ctrl.TextLabelID = "Label2"
        ctrl.ExpandedText = "Ukryj filtry"
        ctrl.ImageControlID = "Image2"
        ' The extender swaps Image2's source between these two images. Image2 starts on zwin.gif,
        ' the ExpandedImage, to match Collapsed = False.
        ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As Image
        Dim ctrl As New Image()
        Image2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image2"
        ' Must match the extender's initial state. If Collapsed were set to True, this would need
        ' to be the CollapsedImage instead.
        ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel2() As Label
        Dim ctrl As New Label()
        Label2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Clickable header for the filter section. Its children are whitespace literals, Image2 and
    ''' Label2, in that order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlpNFiltrNumeru() As Panel
        Dim ctrl As New Panel()
        pNFiltrNumeru = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pNFiltrNumeru"
        ctrl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim image As Image = __BuildControlImage2()
        parser.AddParsedSubObject(image)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            "))
        Dim label As Label = __BuildControlLabel2()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Free-text box for the number filter, 150 pixels wide. Nothing here restricts its input.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbNumerZam() As TextBox
        Dim ctrl As New TextBox()
        tbNumerZam = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbNumerZam"
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        ctrl.CssClass = "textBoxText"
        Return ctrl
    End Function

    ''' <summary>
    ''' Start-date box. calendar1 writes the chosen date into it as text in calendar1's Format.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbData1() As TextBox
        Dim ctrl As New TextBox()
        tbData1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbData1"
        ctrl.Width = New Unit(75.0R, UnitType.Pixel)
        ctrl.CssClass = "textBoxText"
        ctrl.Enabled = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Calendar icon that calendar1 uses as its popup button.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlimgOd() As Image
        Dim ctrl As New Image()
        imgOd = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgOd"
        ctrl.CssClass = "ibtn"
        ctrl.ImageUrl = "~/Obrazki/Calendar.png"
        Return ctrl
    End Function

    ''' <summary>
    ''' Attaches a date-picker popup to tbData1, opened from imgOd.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcalendar1() As AjaxControlToolkit.CalendarExtender
        Dim ctrl As New AjaxControlToolkit.CalendarExtender()
        calendar1 = ctrl
        DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
        DirectCast(ctrl, Control).ID = "calendar1"
        DirectCast(ctrl, ExtenderControl).TargetControlID = "tbData1"
        ' Dates are written as a four-digit year, two-digit month and two-digit day separated by
        ' dots. Any code that parses tbData1 must accept this pattern.
        ctrl.Format = "yyyy.MM.dd"
        ctrl.PopupButtonID = "imgOd"
        Return ctrl
    End Function

    ''' <summary>
    ''' End-date box, paired with calendar2 the same way tbData1 is paired with calendar1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltbData2() As TextBox
        Dim ctrl As New TextBox()
        tbData2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbData2"
        ctrl.Width = New Unit(75.0R, UnitType.Pixel)
        ctrl.CssClass = "textBoxText"
        ctrl.Enabled = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgDo() As Image
        Dim ctrl As New Image()
        imgDo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDo"
        ctrl.CssClass = "ibtn"
        ctrl.ImageUrl = "~/Obrazki/Calendar.png"
        Return ctrl
    End Function

    ''' <summary>
    ''' Mirror of calendar1 for the end date: targets tbData2, opened from imgDo, same format.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcalendar2() As AjaxControlToolkit.CalendarExtender
        Dim ctrl As New AjaxControlToolkit.CalendarExtender()
        calendar2 = ctrl
        DirectCast(ctrl, Control).ApplyStyleSheetSkin(Me)
        DirectCast(ctrl, Control).ID = "calendar2"
        DirectCast(ctrl, ExtenderControl).TargetControlID = "tbData2"
        ctrl.Format = "yyyy.MM.dd"
        ctrl.PopupButtonID = "imgDo"
        Return ctrl
    End Function

    ''' <summary>
    ''' Filter button. Unlike the grid's events, no Click handler is attached in this file.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbFiltruj() As Button
        Dim ctrl As New Button()
        bFiltruj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bFiltruj"
        ctrl.Text = "Filtruj"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Reset button. No Click handler is attached here either.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbResetuj() As Button
        Dim ctrl As New Button()
        bResetuj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bResetuj"
        ctrl.Text = "Czyść filtry"
        ctrl.CssClass = "but1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden input whose value round-trips with each postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlstan() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        stan = ctrl
        ' Set through IAttributeAccessor so the rendered element carries type="hidden" as an
        ' ordinary attribute.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "stan"
        Return ctrl
    End Function

    ''' <summary>
    ''' Collapsible body of the filter section. Children are added in render order, with literals
    ''' carrying the raw HTML and labels between the controls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlpFiltrNumeru() As Panel
        Dim ctrl As New Panel()
        pFiltrNumeru = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pFiltrNumeru"
        Dim parser As IParserAccessor = ctrl
        ' Literal text is emitted as-is, including the <br/> tags in later literals, so it must
        ' remain valid HTML.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Numer WZ:  " & vbCrLf & "            "))
        Dim numberBox As TextBox = __BuildControltbNumerZam()
        parser.AddParsedSubObject(numberBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br/><br/>" & vbCrLf & "            Data od: "))
        Dim dateFromBox As TextBox = __BuildControltbData1()
        parser.AddParsedSubObject(dateFromBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateFromImage As Image = __BuildControlimgOd()
        parser.AddParsedSubObject(dateFromImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        ' Each calendar extender sits after both its target box and its popup image in the same
        ' panel.
        Dim dateFromCalendar As AjaxControlToolkit.CalendarExtender = __BuildControlcalendar1()
        parser.AddParsedSubObject(dateFromCalendar)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            &nbsp;do:  "))
        Dim dateToBox As TextBox = __BuildControltbData2()
        parser.AddParsedSubObject(dateToBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateToImage As Image = __BuildControlimgDo()
        parser.AddParsedSubObject(dateToImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateToCalendar As AjaxControlToolkit.CalendarExtender = __BuildControlcalendar2()
        parser.AddParsedSubObject(dateToCalendar)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br/><br/>" & vbCrLf & "         "))
        Dim filterButton As Button = __BuildControlbFiltruj()
        parser.AddParsedSubObject(filterButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "         "))
        Dim resetButton As Button = __BuildControlbResetuj()
        parser.AddParsedSubObject(resetButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "         "))
        Dim stateField As HtmlInputHidden = __BuildControlstan()
        parser.AddParsedSubObject(stateField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Error label with CSS class "error", empty until set. It is added to the outer cell rather
    ''' than to pFiltrNumeru, so it stays visible when the filter panel is collapsed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllBladDaty() As Label
        Dim ctrl As New Label()
        lBladDaty = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lBladDaty"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    ''' <summary>
    ''' Filter cell. Its children in order are: the extender, the header panel, a break, the filter
    ''' panel, a break and the error label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim extender As AjaxControlToolkit.CollapsiblePanelExtender = __BuildControlcpeFiltrNumeru()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(extender)
        Dim headerPanel As Panel = __BuildControlpNFiltrNumeru()
        parser.AddParsedSubObject(headerPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<br/>" & vbCrLf & "        "))
        Dim filterPanel As Panel = __BuildControlpFiltrNumeru()
        parser.AddParsedSubObject(filterPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <br />" & vbCrLf & "        "))
        Dim errorLabel As Label = __BuildControllBladDaty()
        parser.AddParsedSubObject(errorLabel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control14()
        __ctrl.Add(cell)
    End Sub

    ''' <summary>
    ''' Fourth row, holding the filter cell. Its 10-pixel height is only a minimum, so the row grows
    ''' to fit the filters.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        __BuildControl__control13(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Pager row styling. Paging is enabled on the grid below.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "GridPager"
    End Sub

    ''' <summary>
    ''' Hidden column for the record ID. Row keys come from DataKeyNames on the grid, not from this
    ''' column, so hiding it does not affect DataKeys.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_DOK_MAGAZYNOWEGO"
        field.HeaderText = "ID_DOK_MAGAZYNOWEGO"
        field.SortExpression = "ID_DOK_MAGAZYNOWEGO"
        field.Visible = False
        Return field
    End Function

    ''' <summary>
    ''' Link shown in the Numer column. CommandName "Podglad" bubbles up to the GridView as a row
    ''' command with that name.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As LinkButton
        Dim ctrl As New LinkButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbNumer"
        ctrl.CommandName = "Podglad"
        ctrl.ToolTip = "Zawartość dokumentu"
        ' Runs each time the link is data-bound, once per grid row, to fill its text.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
        Return ctrl
    End Function

    ''' <summary>
    ''' Me.Eval reads "NUMER" from the item currently on the page's data-binding stack, which is the
    ''' row's data item while the grid binds. Convert.ToString turns DBNull or Nothing into an empty
    ''' string. Eval throws if called outside data binding.
    ''' </summary>
    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As LinkButton = CType(sender, LinkButton)
        Dim Container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        target.Text = Convert.ToString(Me.Eval("NUMER"), Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Template instantiation for the Numer column. It runs once per data row and fills that row's
    ''' container with whitespace, the link and whitespace.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim link As LinkButton = __BuildControl__control23()
        parser.AddParsedSubObject(link)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Sortable column. A header click raises Sorting with SortExpression "NUMER".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As TemplateField
        Dim field As New TemplateField()
        ' The second argument, Nothing, means no extraction method, so this template supplies no
        ' two-way bound values.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control22), Nothing)
        field.HeaderText = "Numer"
        field.SortExpression = "NUMER"
        Return field
    End Function

    ''' <summary>
    ''' Preview icon. It uses the same CommandName "Podglad" as lbNumer, so both controls in a row
    ''' raise the same row command.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bPodglad"
        ctrl.CommandName = "Podglad"
        ctrl.ImageUrl = "~/Obrazki/info.gif"
        ctrl.ToolTip = "Zawartość zamówienia"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim button As ImageButton = __BuildControl__control26()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' Icon column with an empty header and no SortExpression, so its header is not a sort link.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25), Nothing)
        field.HeaderText = ""
        Return field
    End Function

    ''' <summary>
    ''' Date column. With no DataFormatString set, values use the default string conversion of
    ''' whatever type the data source supplies.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As BoundField
        Dim field As New BoundField()
        field.DataField = "DATA"
        field.HeaderText = "Data"
        field.SortExpression = "DATA"
        Return field
    End Function

    ''' <summary>
    ''' Right-aligns the net-value cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As BoundField
        Dim field As New BoundField()
        field.DataField = "WARTOSC_NETTO"
        field.HeaderText = "Wartość netto"
        field.SortExpression = "WARTOSC_NETTO"
        __BuildControl__control29(field.ItemStyle)
        Return field
    End Function

    ''' <summary>
    ''' Right-aligns the gross-value cells.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
        __ctrl.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BoundField
        Dim field As New BoundField()
        field.DataField = "WARTOSC_BRUTTO"
        field.HeaderText = "Wartość brutto"
        field.SortExpression = "WARTOSC_BRUTTO"
        __BuildControl__control31(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As BoundField
        Dim field As New BoundField()
        field.DataField = "NR_FAKTURY"
        field.HeaderText = "Nr faktury"
        field.SortExpression = "NR_FAKTURY"
        Return field
    End Function

    ''' <summary>
    ''' Hidden column with no header text. Its SortExpression can only be used from code, because a
    ''' hidden column renders no header to click.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As BoundField
        Dim field As New BoundField()
        field.DataField = "DATA_N"
        field.SortExpression = "DATA_N"
        field.Visible = False
        Return field
    End Function

    ''' <summary>
    ''' Column order fixes cell positions in each row. Hidden fields still occupy a cell slot, so
    ''' Cells(0) is the ID, Cells(1) is Numer, Cells(3) is DATA and Cells(7) is DATA_N. Code that
    ''' reads cells by index depends on this order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DataControlFieldCollection)
        Dim idField As BoundField = __BuildControl__control20()
        __ctrl.Add(idField)
        Dim numberField As TemplateField = __BuildControl__control21()
        __ctrl.Add(numberField)
        Dim previewField As TemplateField = __BuildControl__control24()
        __ctrl.Add(previewField)
        Dim dateField As BoundField = __BuildControl__control27()
        __ctrl.Add(dateField)
        Dim netField As BoundField = __BuildControl__control28()
        __ctrl.Add(netField)
        Dim grossField As BoundField = __BuildControl__control30()
        __ctrl.Add(grossField)
        Dim invoiceField As BoundField = __BuildControl__control32()
        __ctrl.Add(invoiceField)
        Dim sortDateField As BoundField = __BuildControl__control33()
        __ctrl.Add(sortDateField)
    End Sub

    ''' <summary>
    ''' Results grid. It has no DataSourceID, so data must be assigned from code. With paging and
    ''' sorting on, PageIndexChanging and Sorting must be handled, or GridView throws when they
    ''' fire.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlgvDokmag() As GridView
        Dim ctrl As New GridView()
        gvDokmag = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "gvDokmag"
        ctrl.GridLines = GridLines.None
        ctrl.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        ctrl.CssClass = "Grid0"
        ctrl.AllowPaging = True
        ctrl.AllowSorting = True
        ctrl.AutoGenerateColumns = False
        ' Single-element key array. DataKeys for each row then hold only ID_DOK_MAGAZYNOWEGO.
        Dim keys(0) As String
        keys(0) = "ID_DOK_MAGAZYNOWEGO"
        ctrl.DataKeyNames = keys
        __BuildControl__control18(ctrl.PagerStyle)
        __BuildControl__control19(ctrl.Columns)
        ' Removing before adding ensures that a repeated build on the same instance never leaves a
        ' handler subscribed twice.
        RemoveHandler ctrl.PageIndexChanging, AddressOf Me.gvDokmag_PageIndexChanging
        AddHandler ctrl.PageIndexChanging, AddressOf Me.gvDokmag_PageIndexChanging
        RemoveHandler ctrl.Sorting, AddressOf Me.gvDokmag_Sorting
        AddHandler ctrl.Sorting, AddressOf Me.gvDokmag_Sorting
        Return ctrl
    End Function

    ''' <summary>
    ''' Cell hosting the grid, fifth row of the table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim grid As GridView = __BuildControlgvDokmag()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(grid)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control17()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control16(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Info label, empty until the code-behind sets it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllInfo() As Label
        Dim ctrl As New Label()
        lInfo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim label As Label = __BuildControllInfo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(label)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control36()
        __ctrl.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control35(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Count label. It shows only the value that follows the literal prefix added in
    ''' __BuildControl__control39.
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

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  Wybranych WZ: "))
        Dim label As Label = __BuildControllCount()
        parser.AddParsedSubObject(label)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control39()
        __ctrl.Add(cell)
    End Sub

    ''' <summary>
    ''' Last row, 20 pixels minimum, holding the count.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(20.0R, UnitType.Pixel)
        __BuildControl__control38(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Rows are added in display order: spacer, heading, spacer, filters, grid, info, count.
    ''' Reordering these calls reorders the rendered table.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control3()
        __ctrl.Add(row1)
        Dim row2 As TableRow = __BuildControl__control6()
        __ctrl.Add(row2)
        Dim row3 As TableRow = __BuildControl__control9()
        __ctrl.Add(row3)
        Dim row4 As TableRow = __BuildControl__control12()
        __ctrl.Add(row4)
        Dim row5 As TableRow = __BuildControl__control15()
        __ctrl.Add(row5)
        Dim row6 As TableRow = __BuildControl__control34()
        __ctrl.Add(row6)
        Dim row7 As TableRow = __BuildControl__control37()
        __ctrl.Add(row7)
    End Sub

    ''' <summary>
    ''' Outer layout table, 980 pixels wide with CSS class tabMain. All visible content of this page
    ''' lives inside it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlTable1() As Table
        Dim ctrl As New Table()
        Table1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.CssClass = "tabMain"
        ctrl.Width = New Unit(980.0R, UnitType.Pixel)
        __BuildControl__control2(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Instantiated into the master's content container. It wraps Table1 in whitespace literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim table As Table = __BuildControlTable1()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the master file and registers the content builder keyed by "ContentDane". The master
    ''' must contain a ContentPlaceHolder with that ID, or the page fails when the master is
    ''' applied.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As dokmag_aspx)
        __ctrl.MasterPageFile = "~/Main.Master"
        ' InitializeCulture runs before any controls exist, so culture-dependent conversions
        ' during the build, such as Unit values, use the request's culture.
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Order matters. The base is initialized first, then the control tree and master content are
    ''' set up, then the shared dependencies are attached. Request validation comes last, so later
    ''' reads of form, query string and cookie values are checked.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Fixed per page type. The page framework mixes this value into view-state validation, so
    ''' changing it rejects view state from pages rendered before the change.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -235539661
    End Function

    ''' <summary>
    ''' Delegates directly to the base page's request pipeline.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
