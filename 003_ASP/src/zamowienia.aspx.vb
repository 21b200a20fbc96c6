' Builds the control tree for the page at ~/zamowienia.aspx inside the ~/Main.Master layout: a
' 980-pixel table with a caption, a collapsible filter panel, a pageable and sortable GridView and
' two message labels. FrameworkInitialize drives the whole build by calling BuildControlTree,
' which sets the master page and the pl-PL culture and registers BuildContentDane as the template
' for the master's ContentDane placeholder. That template nests the row, cell and control
' builders; each builder returns a fresh control and stores the named ones in fields inherited
' from torravan.zamowienia, so the base page can reach them. The grid's PageIndexChanging and
' Sorting events are wired to handlers inherited from that base page, and per-row labels and links
' fill themselves through DataBinding handlers that read the current data item. The file
' dependency list is computed once and kept in shared fields, so every later instance reuses it.
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web.Profile
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit
Imports torravan

Namespace ASP
''' <summary>
''' Page class served for the request. It inherits its fields and event handlers from
''' torravan.zamowienia, and IRequiresSessionState gives its code read-write access to session state
''' for the whole request.
''' </summary>
<CompilerGlobalScope()>
Public Class zamowienia_aspx
Inherits torravan.zamowienia
Implements IRequiresSessionState

    ''' <summary>
    ''' Shared across every instance in the application domain. It flips to True after the first
    ''' constructor has built the dependency list, so later constructors skip that work.
    ''' </summary>
    Private Shared initialized As Boolean
    ''' <summary>
    ''' Wrapped list of the files this page's build depends on, filled once by the first constructor
    ''' and handed to AddWrappedFileDependencies on each FrameworkInitialize.
    ''' </summary>
    Private Shared fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' The app-relative path must be set before the dependency list and master page are
        ' resolved, because relative paths such as "~/Obrazki/..." are resolved against it.
        Me.AppRelativeVirtualPath = "~/zamowienia.aspx"
        ' Only the first instance builds the list. Any later instance reuses the shared value, so
        ' a change to the page or its master is tracked through this single list.
        If Not initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/zamowienia.aspx"
            dependencies(1) = "~/Main.Master"
            ' Both the page file and Main.Master are listed, so an edit to either one invalidates
            ' the built page.
            fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            initialized = True
        End If
        ' ScriptTimeout is in seconds, so 30000000 allows a request to run about 347 days. It is
        ' assigned on every construction, not only the first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' CType throws InvalidCastException if the context's profile is not a DefaultProfile, and
    ''' passes Nothing through when there is no profile.
    ''' </summary>
    Protected ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Me.Context.Profile, DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False turns off automatic wiring of Page_Load-style methods by name, so page
    ''' events reach handlers only through explicit Handles or AddHandler in code.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As _global_asax
        Get
            ' Same cast rule for the application instance, which must be of type _global_asax.
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function BuildSpacerRow1Cell() As TableCell
        Dim cell As TableCell = New TableCell()
        ' ApplyStyleSheetSkin runs before any property is set here, and every builder keeps that
        ' order: theme skin values are applied first and the explicit assignments below override
        ' them.
        cell.ApplyStyleSheetSkin(Me)
        Dim result As TableCell = cell
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildSpacerRow1Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildSpacerRow1Cell()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildSpacerRow1() As TableRow
        Dim row As TableRow = New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Dim target As TableRow = row
        ' The 10-pixel height gives this empty row its vertical gap. The same value is used for
        ' the second spacer row and the filter row.
        Dim height As Unit = New Unit(10.0R, UnitType.Pixel)
        target.Height = height
        BuildSpacerRow1Cells(row.Cells)
        Dim result As TableRow = row
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildLZamtxt() As Label
        Dim lbl As Label = New Label()
        ' Stored in the inherited field before configuration, so base-page code can change this
        ' caption at run time through lZamtxt.
        lZamtxt = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lZamtxt"
        lbl.Text = "Lista złożonych przez Ciebie zamówień"
        Dim result As Label = lbl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildTitleCell() As TableCell
        Dim cell As TableCell = New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "text11b"
        Dim title As Label = BuildLZamtxt()
        ' AddParsedSubObject appends the child to the cell's Controls in call order, so the order
        ' of these calls is the rendered order.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(title)
        Dim result As TableCell = cell
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildTitleRowCells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildTitleCell()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildTitleRow() As TableRow
        Dim row As TableRow = New TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildTitleRowCells(row.Cells)
        Dim result As TableRow = row
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildSpacerRow2Cell() As TableCell
        Dim cell As TableCell = New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim result As TableCell = cell
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildSpacerRow2Cells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildSpacerRow2Cell()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildSpacerRow2() As TableRow
        Dim row As TableRow = New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Dim target As TableRow = row
        Dim height As Unit = New Unit(10.0R, UnitType.Pixel)
        target.Height = height
        BuildSpacerRow2Cells(row.Cells)
        Dim result As TableRow = row
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCpeFiltrNumeru() As CollapsiblePanelExtender
        Dim extender As CollapsiblePanelExtender = New CollapsiblePanelExtender()
        cpeFiltrNumeru = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "cpeFiltrNumeru"
        ' Collapsed=False makes the filter panel start open, which matches Image2 starting with
        ' the "zwin.gif" image set as ExpandedImage below.
        extender.Collapsed = False
        ' With SuppressPostBack the header toggles the panel only in the browser, and no round
        ' trip to the server happens on click.
        extender.SuppressPostBack = True
        ' The same header panel serves as both the expand and the collapse trigger, so each click
        ' toggles the state. These IDs are matched by name to controls in the same naming
        ' container, so renaming pNFiltrNumeru or pFiltrNumeru means changing these strings too.
        extender.ExpandControlID = "pNFiltrNumeru"
        extender.CollapseControlID = "pNFiltrNumeru"
        extender.TargetControlID = "pFiltrNumeru"
        extender.CollapsedText = "Pokaż filtry"
        ' The extender writes CollapsedText or ExpandedText into Label2 according to the state.
        ' Label2 itself starts with empty text and relies on this for its caption.
        extender.TextLabelID = "Label2"
        extender.ExpandedText = "Ukryj filtry"
        ' Image2's source is swapped between CollapsedImage and ExpandedImage as the panel
        ' toggles.
        extender.ImageControlID = "Image2"
        extender.CollapsedImage = "~/Obrazki/rozwin.gif"
        extender.ExpandedImage = "~/Obrazki/zwin.gif"
        Dim result As CollapsiblePanelExtender = extender
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildImage2() As Image
        Dim img As Image = New Image()
        ' Starts on the expanded-state image so the first render agrees with Collapsed=False
        ' before any script runs.
        Image2 = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image2"
        img.ImageUrl = "~/Obrazki/zwin.gif"
        Dim result As Image = img
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildLabel2() As Label
        Dim lbl As Label = New Label()
        Label2 = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        lbl.Text = ""
        Dim result As Label = lbl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildPNFiltrNumeru() As Panel
        Dim pnl As Panel = New Panel()
        pNFiltrNumeru = pnl
        pnl.ApplyStyleSheetSkin(Me)
        pnl.ID = "pNFiltrNumeru"
        pnl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = pnl
        ' Literal controls carry the markup whitespace between child controls, so the rendered
        ' HTML keeps the same spacing as the page source.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim img As Image = BuildImage2()
        parser.AddParsedSubObject(img)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            "))
        Dim lbl As Label = BuildLabel2()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim result As Panel = pnl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildTbNumerZam() As TextBox
        Dim tb As TextBox = New TextBox()
        tbNumerZam = tb
        tb.ApplyStyleSheetSkin(Me)
        tb.ID = "tbNumerZam"
        Dim target As TextBox = tb
        ' Fixed 150-pixel width for the number box. The two date boxes get 75 pixels, enough for a
        ' ten-character date in the calendar format.
        Dim width As Unit = New Unit(150.0R, UnitType.Pixel)
        target.Width = width
        tb.CssClass = "textBoxText"
        Dim result As TextBox = tb
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildTbData1() As TextBox
        Dim tb As TextBox = New TextBox()
        tbData1 = tb
        tb.ApplyStyleSheetSkin(Me)
        tb.ID = "tbData1"
        Dim target As TextBox = tb
        Dim width As Unit = New Unit(75.0R, UnitType.Pixel)
        target.Width = width
        tb.CssClass = "textBoxText"
        ' Enabled is set explicitly. A disabled TextBox would not post its value back, and the
        ' calendar extender writes into this box.
        tb.Enabled = True
        Dim result As TextBox = tb
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildImgOd() As Image
        Dim img As Image = New Image()
        imgOd = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "imgOd"
        img.CssClass = "ibtn"
        img.ImageUrl = "~/Obrazki/Calendar.png"
        Dim result As Image = img
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCalendar1() As CalendarExtender
        Dim extender As CalendarExtender = New CalendarExtender()
        calendar1 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "calendar1"
        extender.TargetControlID = "tbData1"
        ' Picked dates are written as a four-digit year, two-digit month and two-digit day
        ' separated by dots, so any code parsing tbData1 has to accept that shape under the pl-PL
        ' culture.
        extender.Format = "yyyy.MM.dd"
        ' The calendar pops up when the imgOd image is clicked; imgOd is a plain Image, so it
        ' causes no postback.
        extender.PopupButtonID = "imgOd"
        Dim result As CalendarExtender = extender
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildTbData2() As TextBox
        Dim tb As TextBox = New TextBox()
        tbData2 = tb
        tb.ApplyStyleSheetSkin(Me)
        tb.ID = "tbData2"
        Dim target As TextBox = tb
        Dim width As Unit = New Unit(75.0R, UnitType.Pixel)
        target.Width = width
        tb.CssClass = "textBoxText"
        tb.Enabled = True
        Dim result As TextBox = tb
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildImgDo() As Image
        Dim img As Image = New Image()
        imgDo = img
        img.ApplyStyleSheetSkin(Me)
        img.ID = "imgDo"
        img.CssClass = "ibtn"
        img.ImageUrl = "~/Obrazki/Calendar.png"
        Dim result As Image = img
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCalendar2() As CalendarExtender
        Dim extender As CalendarExtender = New CalendarExtender()
        calendar2 = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "calendar2"
        extender.TargetControlID = "tbData2"
        extender.Format = "yyyy.MM.dd"
        extender.PopupButtonID = "imgDo"
        Dim result As CalendarExtender = extender
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildBFiltruj() As Button
        Dim btn As Button = New Button()
        bFiltruj = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bFiltruj"
        btn.Text = "Filtruj"
        btn.CssClass = "but1"
        Dim result As Button = btn
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildBResetuj() As Button
        Dim btn As Button = New Button()
        bResetuj = btn
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bResetuj"
        btn.Text = "Czyść filtry"
        btn.CssClass = "but1"
        Dim result As Button = btn
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildStan() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        stan = hidden
        ' The type attribute is set through IAttributeAccessor, so the control renders as an input
        ' of type hidden whose value travels with each form post.
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "stan"
        Dim result As HtmlInputHidden = hidden
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildPFiltrNumeru() As Panel
        Dim pnl As Panel = New Panel()
        pFiltrNumeru = pnl
        pnl.ApplyStyleSheetSkin(Me)
        pnl.ID = "pFiltrNumeru"
        Dim parser As IParserAccessor = pnl
        ' The visible filter captions are literal markup, not controls, so server code cannot
        ' change them.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Numer zamówienia:  " & vbCrLf & "            "))
        Dim numberBox As TextBox = BuildTbNumerZam()
        parser.AddParsedSubObject(numberBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br/><br/>" & vbCrLf & "            Data od: "))
        Dim dateFromBox As TextBox = BuildTbData1()
        parser.AddParsedSubObject(dateFromBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateFromImage As Image = BuildImgOd()
        parser.AddParsedSubObject(dateFromImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateFromCalendar As CalendarExtender = BuildCalendar1()
        ' The calendar extender renders no visible markup of its own. It is placed next to its
        ' text box and image because it targets them by ID.
        parser.AddParsedSubObject(dateFromCalendar)
        ' &nbsp; keeps "do:" from wrapping away from the first date box.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            &nbsp;do:  "))
        Dim dateToBox As TextBox = BuildTbData2()
        parser.AddParsedSubObject(dateToBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateToImage As Image = BuildImgDo()
        parser.AddParsedSubObject(dateToImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim dateToCalendar As CalendarExtender = BuildCalendar2()
        parser.AddParsedSubObject(dateToCalendar)
        ' Line breaks separate the date inputs from the two buttons below them.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br/><br/>" & vbCrLf & "         "))
        Dim filterButton As Button = BuildBFiltruj()
        parser.AddParsedSubObject(filterButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "         "))
        Dim resetButton As Button = BuildBResetuj()
        parser.AddParsedSubObject(resetButton)
        parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "         "))
        ' The hidden field sits inside the collapsible panel, but hiding that panel on the client
        ' does not stop its value from being posted.
        Dim stateField As HtmlInputHidden = BuildStan()
        parser.AddParsedSubObject(stateField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim result As Panel = pnl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildLBladDaty() As Label
        Dim lbl As Label = New Label()
        lBladDaty = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lBladDaty"
        lbl.Text = ""
        ' Starts empty, so nothing shows until code sets Text. The "error" CSS class gives it its
        ' look whenever it does.
        lbl.CssClass = "error"
        Dim result As Label = lbl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildFilterCell() As TableCell
        Dim cell As TableCell = New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        ' The extender is added before the panels it controls. That works because it looks up its
        ' target, trigger, label and image by ID only later in the page life cycle, after all
        ' siblings exist.
        Dim extender As CollapsiblePanelExtender = BuildCpeFiltrNumeru()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(extender)
        Dim header As Panel = BuildPNFiltrNumeru()
        parser.AddParsedSubObject(header)
        ' Only the header panel stays visible when the filter panel is collapsed.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<br/>" & vbCrLf & "        "))
        Dim filters As Panel = BuildPFiltrNumeru()
        parser.AddParsedSubObject(filters)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <br />" & vbCrLf & "        "))
        Dim dateError As Label = BuildLBladDaty()
        parser.AddParsedSubObject(dateError)
        Dim result As TableCell = cell
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildFilterRowCells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildFilterCell()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildFilterRow() As TableRow
        Dim row As TableRow = New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Dim target As TableRow = row
        ' An HTML row height acts as a minimum, so this row still grows to fit the filter panel
        ' and the error label.
        Dim height As Unit = New Unit(10.0R, UnitType.Pixel)
        target.Height = height
        BuildFilterRowCells(row.Cells)
        Dim result As TableRow = row
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildPagerStyle(ByVal style As TableItemStyle)
        ' The GridPager class styles the row that holds the page number links, which appear
        ' because paging is enabled on the grid.
        style.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildIdColumn() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "ID_ZAMOWIENIA_MAG"
        field.HeaderText = "ID_ZAMOWIENIA_MAG"
        field.SortExpression = "ID_ZAMOWIENIA_MAG"
        ' A column with Visible=False renders no cell. The row's ID is read through DataKeys
        ' instead, since ID_ZAMOWIENIA_MAG is also listed in DataKeyNames.
        field.Visible = False
        Dim result As BoundField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildLbNumer() As LinkButton
        Dim link As LinkButton = New LinkButton()
        ' TemplateControl points at the page so that "~/" URLs and Eval calls inside the template
        ' resolve against this page.
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "lbNumer"
        ' lbNumer, lbNumerMag and bPodglad all raise the same "Podglad" command through the grid's
        ' row-command event, so a handler cannot tell them apart by command name alone.
        link.CommandName = "Podglad"
        link.ToolTip = "Zawartość zamówienia"
        ' A new link is built for each grid row, and its text is filled when that row is
        ' data-bound.
        AddHandler link.DataBinding, AddressOf Me.__DataBinding__control23
        Dim result As LinkButton = link
        Return result
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As LinkButton = CType(sender, LinkButton)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Me.Eval reads NUMER from the data item of the row being bound. Convert.ToString turns a
        ' DBNull or Nothing value into an empty string and formats other values with the current
        ' culture, pl-PL.
        target.Text = Convert.ToString(Me.Eval("NUMER"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildLNumer() As Label
        Dim lbl As Label = New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lNumer"
        AddHandler lbl.DataBinding, AddressOf Me.__DataBinding__control24
        Dim result As Label = lbl
        Return result
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Same NUMER value as the link in the same cell. Both controls render unless other code
        ' hides one of them.
        target.Text = Convert.ToString(Me.Eval("NUMER"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub BuildNumerTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim link As LinkButton = BuildLbNumer()
        parser.AddParsedSubObject(link)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim lbl As Label = BuildLNumer()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildNumerColumn() As TemplateField
        Dim field As TemplateField = New TemplateField()
        ' Passing Nothing as the extraction method means no two-way bound values are read back
        ' from this template.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildNumerTemplate), Nothing)
        field.HeaderText = "Numer"
        field.SortExpression = "NUMER"
        Dim result As TemplateField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildLbNumerMag() As LinkButton
        Dim link As LinkButton = New LinkButton()
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "lbNumerMag"
        link.CommandName = "Podglad"
        link.ToolTip = "Zawartość zamówienia"
        AddHandler link.DataBinding, AddressOf Me.__DataBinding__control27
        Dim result As LinkButton = link
        Return result
    End Function

    Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As LinkButton = CType(sender, LinkButton)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Same binding as lbNumer but reads the NUMER_MAG field of the row.
        target.Text = Convert.ToString(Me.Eval("NUMER_MAG"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildLNumerMag() As Label
        Dim lbl As Label = New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lNumerMag"
        AddHandler lbl.DataBinding, AddressOf Me.__DataBinding__control28
        Dim result As Label = lbl
        Return result
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Label = CType(sender, Label)
        Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
        ' Mirrors the lbNumerMag link with a plain label of the same value.
        target.Text = Convert.ToString(Me.Eval("NUMER_MAG"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub BuildNumerMagTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim link As LinkButton = BuildLbNumerMag()
        parser.AddParsedSubObject(link)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
        Dim lbl As Label = BuildLNumerMag()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildNumerMagColumn() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildNumerMagTemplate), Nothing)
        field.HeaderText = "Nr systemowy"
        field.SortExpression = "NUMER_MAG"
        ' This template column is hidden, so the NUMER_MAG link and label build only if code makes
        ' the column visible.
        field.Visible = False
        Dim result As TemplateField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildBPodglad() As ImageButton
        Dim btn As ImageButton = New ImageButton()
        btn.TemplateControl = Me
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "bPodglad"
        ' Third control that raises "Podglad", this time as an image button with a fixed info icon
        ' instead of bound text.
        btn.CommandName = "Podglad"
        btn.ImageUrl = "~/Obrazki/info.gif"
        btn.ToolTip = "Zawartość zamówienia"
        Dim result As ImageButton = btn
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildPodgladTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim btn As ImageButton = BuildBPodglad()
        parser.AddParsedSubObject(btn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildPodgladColumn() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildPodgladTemplate), Nothing)
        ' No header text and no SortExpression, so this column's header is not a sort link.
        field.HeaderText = ""
        Dim result As TemplateField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildDataColumn() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "DATA"
        field.HeaderText = "Data"
        ' A BoundField without DataFormatString shows the value's default string under pl-PL, and
        ' HTML-encodes it.
        field.SortExpression = "DATA"
        Dim result As BoundField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildNettoItemStyle(ByVal style As TableItemStyle)
        ' Amounts are right-aligned so digits line up across rows. Under pl-PL a decimal 1234.5
        ' renders as "1234,5".
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildNettoColumn() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "WARTOSC_NETTO"
        field.HeaderText = "Wartość netto"
        field.SortExpression = "WARTOSC_NETTO"
        ' The style builder fills ItemStyle on the existing field instead of creating a new style,
        ' so its settings stay with this column.
        BuildNettoItemStyle(field.ItemStyle)
        Dim result As BoundField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildBruttoItemStyle(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildBruttoColumn() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "WARTOSC_BRUTTO"
        field.HeaderText = "Wartość brutto"
        field.SortExpression = "WARTOSC_BRUTTO"
        BuildBruttoItemStyle(field.ItemStyle)
        Dim result As BoundField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildStanColumn() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "STAN_REALIZ"
        field.HeaderText = "Stan realizacji"
        field.SortExpression = "STAN_REALIZ"
        Dim result As BoundField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildUzytkownikColumn() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "UZYTKOWNIK"
        field.HeaderText = "Zamówił"
        field.SortExpression = "UZYTKOWNIK"
        Dim result As BoundField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildDataNColumn() As BoundField
        Dim field As BoundField = New BoundField()
        field.DataField = "DATA_N"
        field.SortExpression = "DATA_N"
        ' Hidden and without header text, but it keeps a SortExpression, so it renders no cell
        ' while still being a sortable field by name.
        field.Visible = False
        Dim result As BoundField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildIbKopiuj() As ImageButton
        Dim btn As ImageButton = New ImageButton()
        btn.TemplateControl = Me
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "ibKopiuj"
        btn.ImageUrl = "~/Obrazki/dodajk.gif"
        ' "Kopiuj" is the only command of this column. Like "Podglad", it is raised through the
        ' grid's row-command event with the row's index as the argument.
        btn.CommandName = "Kopiuj"
        btn.CssClass = "cursorHand"
        btn.ToolTip = "Kopiuj zamówienie do koszyka"
        Dim result As ImageButton = btn
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildKopiujTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim btn As ImageButton = BuildIbKopiuj()
        parser.AddParsedSubObject(btn)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildKopiujColumn() As TemplateField
        Dim field As TemplateField = New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildKopiujTemplate), Nothing)
        Dim result As TemplateField = field
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildGridColumns(ByVal columns As DataControlFieldCollection)
        Dim idColumn As BoundField = BuildIdColumn()
        columns.Add(idColumn)
        Dim numerColumn As TemplateField = BuildNumerColumn()
        columns.Add(numerColumn)
        Dim numerMagColumn As TemplateField = BuildNumerMagColumn()
        columns.Add(numerMagColumn)
        Dim podgladColumn As TemplateField = BuildPodgladColumn()
        columns.Add(podgladColumn)
        Dim dataColumn As BoundField = BuildDataColumn()
        columns.Add(dataColumn)
        Dim nettoColumn As BoundField = BuildNettoColumn()
        columns.Add(nettoColumn)
        Dim bruttoColumn As BoundField = BuildBruttoColumn()
        columns.Add(bruttoColumn)
        Dim stanColumn As BoundField = BuildStanColumn()
        columns.Add(stanColumn)
        Dim uzytkownikColumn As BoundField = BuildUzytkownikColumn()
        columns.Add(uzytkownikColumn)
        Dim dataNColumn As BoundField = BuildDataNColumn()
        columns.Add(dataNColumn)
        Dim kopiujColumn As TemplateField = BuildKopiujColumn()
        columns.Add(kopiujColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildGvZamowienia() As GridView
        Dim grid As GridView = New GridView()
        gvZamowienia = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvZamowienia"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.CssClass = "Grid0"
        grid.AllowPaging = True
        ' With paging and sorting on and no data source control, the grid throws if
        ' PageIndexChanging or Sorting is raised without a handler, hence the two subscriptions
        ' below.
        grid.AllowSorting = True
        grid.AutoGenerateColumns = False
        Dim target As GridView = grid
        Dim keys(1) As String
        ' Two keys per row: DataKeys(i).Values(0) is ID_ZAMOWIENIA_MAG and Values(1) is
        ' STAN_REALIZ. They are kept in control state, so they are available on postback even
        ' though the ID column is hidden.
        keys(0) = "ID_ZAMOWIENIA_MAG"
        keys(1) = "STAN_REALIZ"
        target.DataKeyNames = keys
        BuildPagerStyle(grid.PagerStyle)
        BuildGridColumns(grid.Columns)
        ' Removing before adding keeps exactly one subscription to the inherited handler, whatever
        ' handlers the new grid already has.
        RemoveHandler grid.PageIndexChanging, AddressOf Me.gvZamowienia_PageIndexChanging
        AddHandler grid.PageIndexChanging, AddressOf Me.gvZamowienia_PageIndexChanging
        RemoveHandler grid.Sorting, AddressOf Me.gvZamowienia_Sorting
        AddHandler grid.Sorting, AddressOf Me.gvZamowienia_Sorting
        Dim result As GridView = grid
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildGridCell() As TableCell
        Dim cell As TableCell = New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim grid As GridView = BuildGvZamowienia()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(grid)
        Dim result As TableCell = cell
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildGridRowCells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildGridCell()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildGridRow() As TableRow
        Dim row As TableRow = New TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildGridRowCells(row.Cells)
        Dim result As TableRow = row
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildLInfo() As Label
        Dim lbl As Label = New Label()
        lInfo = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lInfo"
        lbl.Text = ""
        Dim result As Label = lbl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildInfoCell() As TableCell
        Dim cell As TableCell = New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim info As Label = BuildLInfo()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(info)
        Dim result As TableCell = cell
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildInfoRowCells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildInfoCell()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildInfoRow() As TableRow
        Dim row As TableRow = New TableRow()
        row.ApplyStyleSheetSkin(Me)
        BuildInfoRowCells(row.Cells)
        Dim result As TableRow = row
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildLCount() As Label
        Dim lbl As Label = New Label()
        lCount = lbl
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lCount"
        lbl.Text = ""
        Dim result As Label = lbl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCountCell() As TableCell
        Dim cell As TableCell = New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = cell
        ' The caption is fixed literal text. Only the number after it, in lCount, can change.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  Wybranych zamówień: "))
        Dim count As Label = BuildLCount()
        parser.AddParsedSubObject(count)
        Dim result As TableCell = cell
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCountRowCells(ByVal cells As TableCellCollection)
        Dim cell As TableCell = BuildCountCell()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildCountRow() As TableRow
        Dim row As TableRow = New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Dim target As TableRow = row
        ' This row is given 20 pixels, twice the spacer height.
        Dim height As Unit = New Unit(20.0R, UnitType.Pixel)
        target.Height = height
        BuildCountRowCells(row.Cells)
        Dim result As TableRow = row
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildTableRows(ByVal rows As TableRowCollection)
        Dim spacerRow1 As TableRow = BuildSpacerRow1()
        rows.Add(spacerRow1)
        Dim titleRow As TableRow = BuildTitleRow()
        rows.Add(titleRow)
        Dim spacerRow2 As TableRow = BuildSpacerRow2()
        rows.Add(spacerRow2)
        Dim filterRow As TableRow = BuildFilterRow()
        rows.Add(filterRow)
        Dim gridRow As TableRow = BuildGridRow()
        rows.Add(gridRow)
        Dim infoRow As TableRow = BuildInfoRow()
        rows.Add(infoRow)
        Dim countRow As TableRow = BuildCountRow()
        rows.Add(countRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildTable1() As Table
        Dim tbl As Table = New Table()
        Table1 = tbl
        tbl.TemplateControl = Me
        tbl.ApplyStyleSheetSkin(Me)
        tbl.ID = "Table1"
        tbl.CssClass = "tabMain"
        Dim target As Table = tbl
        ' Fixed 980-pixel width, which also bounds the grid width inside it.
        Dim width As Unit = New Unit(980.0R, UnitType.Pixel)
        target.Width = width
        BuildTableRows(tbl.Rows)
        Dim result As Table = tbl
        Return result
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildContentDane(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' Runs when the master page instantiates the ContentDane placeholder, so the fields
        ' assigned by the nested builders exist only after that point.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim tbl As Table = BuildTable1()
        parser.AddParsedSubObject(tbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub BuildControlTree(ByVal root As zamowienia_aspx)
        ' The master page must be set here, before the page's controls are initialized, which is
        ' why it is done while the tree is built.
        root.MasterPageFile = "~/Main.Master"
        ' Setting Culture changes the thread's culture at once, so every Convert.ToString and
        ' BoundField format that follows uses pl-PL conventions.
        root.Culture = "pl-PL"
        ' Called after Culture is set, so an override of InitializeCulture in the base page can
        ' still replace pl-PL.
        Me.InitializeCulture()
        ' "ContentDane" must match a ContentPlaceHolder ID in Main.Master, or the framework fails
        ' when it merges the content.
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContentDane)))
        Dim parser As IParserAccessor = root
        ' Only whitespace sits at page level. Anything visible has to go through the ContentDane
        ' template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base initialization runs first, then the tree is built on top of it.
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
        ' Registers the shared dependency list with the current build, so an edit to either listed
        ' file invalidates it.
        Me.AddWrappedFileDependencies(fileDependencies)
        ' Turns on request validation: reading Form, QueryString or Cookies later throws
        ' HttpRequestValidationException when a value looks like markup or script.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed value the framework mixes into view-state validation for this page type. Changing
        ' it makes view state already held by clients fail validation.
        Return -1620942529
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Hands the request straight to the base implementation, which runs the whole page life
        ' cycle.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
