' Builds the control tree of an administration page that lists user-activity events and lets an
' administrator set e-mail addresses for event notifications. FrameworkInitialize calls
' __BuildControlTree, which sets the master page and registers __BuildControlContent2 as the
' template for the "AdminContent" placeholder. When the master page instantiates that template, it
' starts a chain of builder methods. Each one creates a control, stores it in a field of the base
' page, applies the theme skin, sets properties and attaches children. Static fields hold the
' string resource and file dependencies; the first constructor fills them and later instances
' reuse them. Paging and sorting of the event grid go to handlers on the base page, and two
' collapsible extenders open and close the configuration and filter panels in the browser.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports AjaxControlToolkit

Namespace ASP
    ''' <summary>
    ''' Page class that runs for ~/Admin/zdarzenia.aspx; it takes its behaviour from the base page
    ''' and adds only the declared layout. Implementing IRequiresSessionState makes ASP.NET give the
    ''' request read-write session state, so the base code can read and write Session.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_zdarzenia_aspx
        Inherits Global.torravan.zdarzenia
        Implements Global.System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Set to True by the first constructor. It guards the one-time fill of the two shared
        ''' fields below, so later instances skip reading the resource and building the dependency
        ''' list.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Shared string resource handle, read once and handed to every instance in
        ''' FrameworkInitialize through SetStringResourcePointer.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the page and master file paths, built once and attached to each instance
        ''' in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets the virtual path first, then fills the shared fields only while __initialized is
        ''' False, so only the first instance pays for that work. The script timeout is set by every
        ''' construction, not only the first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Application-relative path of the markup this class represents; ~ stands for the
            ' application root.
            Me.AppRelativeVirtualPath = "~/Admin/zdarzenia.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' dependencies(1) declares two slots, indexes 0 and 1: one for the page markup and
                ' one for its master page, so both files are tracked as dependencies.
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/zdarzenia.aspx"
                dependencies(1) = "~/Admin/Site1.Master"
                ' The wrapped form is stored rather than the raw array, and each instance passes
                ' it to AddWrappedFileDependencies in FrameworkInitialize.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 comes to about 347 days (30000000
            ' / 86400). It applies to the request this page serves.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Gives typed access to the profile of the current request. CType throws
        ''' InvalidCastException if Context.Profile is some other type; a Nothing profile comes back
        ''' as Nothing.
        ''' </summary>
        Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False turns off the automatic by-name wiring of Page_Load-style methods. The
        ''' base page's handlers therefore run only if they are attached with Handles or AddHandler,
        ''' as is done for gvZdarzenia below.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns the application object typed as _global_asax, so its members can be reached
        ''' without a cast. The cast throws InvalidCastException if the running application object
        ''' is of another type.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Every builder follows one pattern: create the control, store it in the same-named field
        ''' of the base page so base code can reach it, and apply the style sheet skin before
        ''' setting properties so the explicit values below override skin values. Then set the ID.
        ''' This cell is the empty cell of the top spacer row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell1() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Called by __BuildControlTableRow1 with that row's Cells collection, so the single cell
        ''' is created and attached in one step.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell1()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Top spacer row of the layout, fixed at 15 pixels high. Its only content is the empty
        ''' TableCell1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow1"
            __ctrl.Height = New Unit(15.0R, UnitType.Pixel)
            Me.__BuildControl__control3(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Page heading cell. The literal, with its line breaks and tabs, is the cell's only child
        ''' and renders with the text16b class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell2() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell2"
            __ctrl.CssClass = "text16b"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "     Zdarzenia" & vbCrLf & "        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell2()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Second row of the table; it holds only the heading cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow2() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow2"
            Me.__BuildControl__control4(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Introduction cell. Its literal contains HTML, including a &lt;br /&gt; tag, and
        ''' LiteralControl writes that to the response as it stands, without encoding.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell3() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell3"
            __ctrl.CssClass = "text11"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & "To okno zawiera informacje o zdarzeniach, wynikających z aktywności użytkowników podczas korzystania z systemu.<br />" & vbCrLf & vbTab & "Tutaj możesz również skonfigurować powiadamianie o wystąpieniu wybranych rodzajów zdarzeń na podane adresy e-mail." & vbCrLf & "    " & vbTab))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell3()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Third row, holding the introduction.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow3() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow3"
            Me.__BuildControl__control5(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Empty cell for the second 15-pixel spacer row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell4() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell4 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell4"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell4()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Spacer between the introduction and the notification section, the same height as
        ''' TableRow1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow4() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow4 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow4"
            __ctrl.Height = New Unit(15.0R, UnitType.Pixel)
            Me.__BuildControl__control6(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Heading cell of the notification configuration section. The style is set as a raw
        ''' attribute through IAttributeAccessor instead of Font properties, so it renders exactly
        ''' as written in the style attribute.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Konfiguracja powiadamiania o zdarzeniach"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Row for the configuration heading. __BuildControl__control2 adds it fifth, even though
        ''' its control ID carries no number.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow"
            Me.__BuildControl__control7(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Cell with the note that a notification is sent only to a valid e-mail address. It gets
        ''' no field and no ID, so code can reach it only through the table's Rows and Cells
        ''' collections.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            __ctrl.ApplyStyleSheetSkin(Me)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Aby powiadomienie o wystapieniu zdarzenia zostało wysłane, należy podać prawidłowy adres e-mail. Jeżeli nie podasz adresu e-mail lub będzie on nieprawidłowy, powiadomienie nie zostanie wysłane."))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the note cell as the only cell of its row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControl__control10()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Row for the note. It has no ID and no field, so it is positioned only by its place in
        ''' the row list (sixth).
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            __ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control9(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Makes pFiltrNumeruH collapsible in the browser. The extender finds its partners by ID
        ''' string, so TargetControlID, ExpandControlID, CollapseControlID, TextLabelID and
        ''' ImageControlID must match the IDs set in the builders below; renaming any of them breaks
        ''' the toggle. Collapsed starts the panel closed, and SuppressPostBack keeps clicks on the
        ''' client. Using the same header for expand and collapse makes it a single toggle. The
        ''' label switches between CollapsedText and ExpandedText, and the image between the two GIF
        ''' files.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcpeFiltrNumeruH() As CollapsiblePanelExtender
            Dim __ctrl As CollapsiblePanelExtender = New CollapsiblePanelExtender()
            Me.cpeFiltrNumeruH = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cpeFiltrNumeruH"
            __ctrl.Collapsed = True
            __ctrl.SuppressPostBack = True
            __ctrl.ExpandControlID = "pNFiltrNumeruH"
            __ctrl.CollapseControlID = "pNFiltrNumeruH"
            __ctrl.TargetControlID = "pFiltrNumeruH"
            __ctrl.CollapsedText = "Pokaż konfigurację"
            __ctrl.TextLabelID = "Label1"
            __ctrl.ExpandedText = "Ukryj konfigurację"
            __ctrl.ImageControlID = "Image1"
            __ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
            __ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Arrow image inside the configuration header. cpeFiltrNumeruH changes its source through
        ''' ImageControlID as the panel opens and closes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As WebControls.Image
            Dim __ctrl As WebControls.Image = New WebControls.Image()
            Me.Image1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image1"
            __ctrl.ImageUrl = "~/Obrazki/zwin.gif"
            Return __ctrl
        End Function

        ''' <summary>
        ''' cpeFiltrNumeruH writes this label's text through TextLabelID; the empty Text here is the
        ''' starting value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As WebControls.Label
            Dim __ctrl As WebControls.Label = New WebControls.Label()
            Me.Label1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label1"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Clickable header of the configuration section. The children are added in the order
        ''' whitespace, Image1, space, Label1, whitespace, and that is the order in which they
        ''' render. Clicking the header toggles pFiltrNumeruH through the extender.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpNFiltrNumeruH() As WebControls.Panel
            Dim __ctrl As WebControls.Panel = New WebControls.Panel()
            Me.pNFiltrNumeruH = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "pNFiltrNumeruH"
            __ctrl.CssClass = "pNaglowek"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim __image As WebControls.Image = Me.__BuildControlImage1()
            __parser.AddParsedSubObject(__image)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
            Dim __label As WebControls.Label = Me.__BuildControlLabel1()
            __parser.AddParsedSubObject(__label)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "GridPager"
        End Sub

        ''' <summary>
        ''' Read-only column that shows the event name from the NAZWA_ZDARZENIA field of each bound
        ''' row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "NAZWA_ZDARZENIA"
            __ctrl.HeaderText = "Zdarzenie"
            __ctrl.SortExpression = "NAZWA_ZDARZENIA"
            Return __ctrl
        End Function

        ''' <summary>
        ''' E-mail text box for each row of the ItemTemplate. Setting TemplateControl = Me makes the
        ''' page the owning template control, and the DataBinding handler attached below is a page
        ''' method. Each row gets its own instance. Because GridViewRow is a naming container, the
        ''' repeated ID tbEmail stays unique per row and can be found with
        ''' row.FindControl("tbEmail").
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As WebControls.TextBox
            Dim __ctrl As WebControls.TextBox = New WebControls.TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "tbEmail"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the text box from the row being bound. Page.Eval reads ADRES_EMAIL from the
        ''' current data item on the page's data-binding stack, which is the row's item while the
        ''' grid binds. Convert.ToString turns a database null (DBNull) into an empty string, so a
        ''' row without an address shows an empty box. This runs only when DataBind reaches the
        ''' grid.
        ''' </summary>
        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As WebControls.TextBox = CType(sender, WebControls.TextBox)
            Dim Container As IDataItemContainer = CType(dataBindingExpressionBuilderTarget.BindingContainer, IDataItemContainer)
            dataBindingExpressionBuilderTarget.Text = Convert.ToString(Me.Eval("ADRES_EMAIL"), Global.System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Template body, run once for each data row. It adds whitespace, a new tbEmail box and
        ''' more whitespace to the row's cell container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __textBox As WebControls.TextBox = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(__textBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        ''' <summary>
        ''' Column holding the editable e-mail box. Passing Nothing as the second argument of
        ''' CompiledBindableTemplateBuilder means no two-way values are extracted. Entered addresses
        ''' are therefore not collected automatically and have to be read from each row's tbEmail.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As TemplateField
            Dim __ctrl As TemplateField = New TemplateField()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16), Nothing)
            __ctrl.HeaderText = "E-mail"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Sets the column order: event name at index 0, e-mail at index 1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As DataControlFieldCollection)
            Dim __field1 As BoundField = Me.__BuildControl__control14()
            __ctrl.Add(__field1)
            Dim __field2 As TemplateField = Me.__BuildControl__control15()
            __ctrl.Add(__field2)
        End Sub

        ''' <summary>
        ''' Grid of event definitions with an e-mail box in each row. DataKeyNames makes the grid
        ''' keep ID_DEFINICJI_ZDARZENIA for every bound row in DataKeys, so a row can be matched to
        ''' its definition by index; for example, DataKeys(2).Value is the key of the third row.
        ''' Columns are declared rather than generated. Paging and sorting are off, so all bound
        ''' rows appear in one list.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgvDefinicjeZdarzen() As GridView
            Dim __ctrl As GridView = New GridView()
            Me.gvDefinicjeZdarzen = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "gvDefinicjeZdarzen"
            __ctrl.GridLines = GridLines.None
            __ctrl.CssClass = "Grid0b"
            __ctrl.HeaderStyle.BackColor = Global.System.Drawing.Color.Gainsboro
            __ctrl.AutoGenerateColumns = False
            __ctrl.AllowSorting = False
            __ctrl.AllowPaging = False
            ' keyNames(0) declares a single slot, index 0, so the grid keys its rows on one field
            ' only.
            Dim keyNames(0) As String
            keyNames(0) = "ID_DEFINICJI_ZDARZENIA"
            __ctrl.DataKeyNames = keyNames
            Me.__BuildControl__control12(__ctrl.PagerStyle)
            Me.__BuildControl__control13(__ctrl.Columns)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Save button under the definitions grid. No click handler is attached to it in this tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbZapisz() As WebControls.Button
            Dim __ctrl As WebControls.Button = New WebControls.Button()
            Me.bZapisz = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "bZapisz"
            __ctrl.Text = "Zapisz"
            __ctrl.CssClass = "but1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Status label under the save button, empty at first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllInfo() As WebControls.Label
            Dim __ctrl As WebControls.Label = New WebControls.Label()
            Me.lInfo = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lInfo"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Collapsible body of the configuration section: the grid, the save button and lInfo, in
        ''' that order. Its ID must stay pFiltrNumeruH, because cpeFiltrNumeruH finds it by that
        ''' string.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpFiltrNumeruH() As WebControls.Panel
            Dim __ctrl As WebControls.Panel = New WebControls.Panel()
            Me.pFiltrNumeruH = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "pFiltrNumeruH"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "    "))
            Dim __grid As GridView = Me.__BuildControlgvDefinicjeZdarzen()
            __parser.AddParsedSubObject(__grid)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
            Dim __button As WebControls.Button = Me.__BuildControlbZapisz()
            __parser.AddParsedSubObject(__button)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim __label As WebControls.Label = Me.__BuildControllInfo()
            __parser.AddParsedSubObject(__label)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Cell holding the whole configuration block. The extender is added before the header and
        ''' panel it refers to. All three sit in the same cell, so the ID lookups resolve within one
        ''' naming container. The literal puts a &lt;br/&gt; between header and body.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell10() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell10 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell10"
            Dim __extender As CollapsiblePanelExtender = Me.__BuildControlcpeFiltrNumeruH()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__extender)
            Dim __header As WebControls.Panel = Me.__BuildControlpNFiltrNumeruH()
            __parser.AddParsedSubObject(__header)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <br/>" & vbCrLf & "    "))
            Dim __panel As WebControls.Panel = Me.__BuildControlpFiltrNumeruH()
            __parser.AddParsedSubObject(__panel)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell10()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Seventh row of the table, holding the configuration block.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow10() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow10 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow10"
            Me.__BuildControl__control11(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Empty cell of TableRow11. That row has no height set, so its size comes from the table's
        ''' padding and styles.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell11() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell11 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell11"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell11()
            __ctrl.Add(__cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow11() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow11 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow11"
            Me.__BuildControl__control18(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Heading cell of the event list, styled through a raw style attribute in the same way as
        ''' TableCell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell5() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell5 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell5"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Lista zdarzeń"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell5()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Row for the event list heading. It is added ninth, after the configuration block,
        ''' whatever its number suggests.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow5() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow5 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow5"
            Me.__BuildControl__control19(__ctrl.Cells)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell6() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell6 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell6"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell6()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Five-pixel spacer between the list heading and the filters.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow6() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow6 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow6"
            __ctrl.Height = New Unit(5.0R, UnitType.Pixel)
            Me.__BuildControl__control20(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Second collapsible extender, built like cpeFiltrNumeruH but for the filter panel. It
        ''' targets pFiltrNumeru, toggles on pNFiltrNumeru, and writes to Label2 and Image2. The two
        ''' extenders differ only in IDs and texts, so both sections start closed and open on the
        ''' client independently.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcpeFiltrNumeru() As CollapsiblePanelExtender
            Dim __ctrl As CollapsiblePanelExtender = New CollapsiblePanelExtender()
            Me.cpeFiltrNumeru = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cpeFiltrNumeru"
            __ctrl.Collapsed = True
            __ctrl.SuppressPostBack = True
            __ctrl.ExpandControlID = "pNFiltrNumeru"
            __ctrl.CollapseControlID = "pNFiltrNumeru"
            __ctrl.TargetControlID = "pFiltrNumeru"
            __ctrl.CollapsedText = "Pokaż filtry"
            __ctrl.TextLabelID = "Label2"
            __ctrl.ExpandedText = "Ukryj filtry"
            __ctrl.ImageControlID = "Image2"
            __ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
            __ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Arrow image of the filter header; cpeFiltrNumeru changes its source.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As WebControls.Image
            Dim __ctrl As WebControls.Image = New WebControls.Image()
            Me.Image2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image2"
            __ctrl.ImageUrl = "~/Obrazki/zwin.gif"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Text label of the filter header; cpeFiltrNumeru fills its text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel2() As WebControls.Label
            Dim __ctrl As WebControls.Label = New WebControls.Label()
            Me.Label2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label2"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Clickable filter header, built in the same order as pNFiltrNumeruH.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpNFiltrNumeru() As WebControls.Panel
            Dim __ctrl As WebControls.Panel = New WebControls.Panel()
            Me.pNFiltrNumeru = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "pNFiltrNumeru"
            __ctrl.CssClass = "pNaglowek"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __image As WebControls.Image = Me.__BuildControlImage2()
            __parser.AddParsedSubObject(__image)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            "))
            Dim __label As WebControls.Label = Me.__BuildControlLabel2()
            __parser.AddParsedSubObject(__label)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' First filter choice. Its value, UZYTKOWNIK, equals the DataField of the user column in
        ''' gvZdarzenia.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Użytkownik"
            __ctrl.Value = "UZYTKOWNIK"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Second filter choice. Its value, ID_SESJI, equals the DataField of the session column in
        ''' gvZdarzenia.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Nr Sesji"
            __ctrl.Value = "ID_SESJI"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the two choices in order. A DropDownList with no explicit selection reports index
        ''' 0, so UZYTKOWNIK is the selected value until the user picks another.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As ListItemCollection)
            Dim __item1 As ListItem = Me.__BuildControl__control25()
            __ctrl.Add(__item1)
            Dim __item2 As ListItem = Me.__BuildControl__control26()
            __ctrl.Add(__item2)
        End Sub

        ''' <summary>
        ''' Drop-down that chooses the field matched against tbNumerZam. AutoPostBack is not set, so
        ''' a change reaches the server only with the next postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldlFiltrZam() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.dlFiltrZam = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "dlFiltrZam"
            __ctrl.CssClass = "ddlist1"
            Me.__BuildControl__control24(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Free-text value for the field chosen in dlFiltrZam, 150 pixels wide.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltbNumerZam() As WebControls.TextBox
            Dim __ctrl As WebControls.TextBox = New WebControls.TextBox()
            Me.tbNumerZam = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "tbNumerZam"
            __ctrl.Width = New Unit(150.0R, UnitType.Pixel)
            __ctrl.CssClass = "textBoxText"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Start-date box. calendar1 fills it in the yyyy.MM.dd format; the user can also type into
        ''' it freely. Enabled is set to True explicitly.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltbData1() As WebControls.TextBox
            Dim __ctrl As WebControls.TextBox = New WebControls.TextBox()
            Me.tbData1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "tbData1"
            __ctrl.Width = New Unit(75.0R, UnitType.Pixel)
            __ctrl.CssClass = "textBoxText"
            __ctrl.Enabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Calendar icon beside tbData1. calendar1 opens when it is clicked, through PopupButtonID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlimgOd() As WebControls.Image
            Dim __ctrl As WebControls.Image = New WebControls.Image()
            Me.imgOd = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgOd"
            __ctrl.CssClass = "ibtn"
            __ctrl.ImageUrl = "~/Obrazki/Calendar.png"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Popup calendar tied to tbData1 by ID. A chosen day is written into the box as a
        ''' four-digit year, a two-digit month and a two-digit day joined by dots. calendar2 uses
        ''' the same format, so both boxes hold text of the same shape.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcalendar1() As CalendarExtender
            Dim __ctrl As CalendarExtender = New CalendarExtender()
            Me.calendar1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "calendar1"
            __ctrl.TargetControlID = "tbData1"
            __ctrl.Format = "yyyy.MM.dd"
            __ctrl.PopupButtonID = "imgOd"
            Return __ctrl
        End Function

        ''' <summary>
        ''' End-date box, paired with calendar2, with the same width and style as tbData1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltbData2() As WebControls.TextBox
            Dim __ctrl As WebControls.TextBox = New WebControls.TextBox()
            Me.tbData2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "tbData2"
            __ctrl.Width = New Unit(75.0R, UnitType.Pixel)
            __ctrl.CssClass = "textBoxText"
            __ctrl.Enabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Calendar icon for the end date; calendar2 opens on it through PopupButtonID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlimgDo() As WebControls.Image
            Dim __ctrl As WebControls.Image = New WebControls.Image()
            Me.imgDo = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgDo"
            __ctrl.CssClass = "ibtn"
            __ctrl.ImageUrl = "~/Obrazki/Calendar.png"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Popup calendar for tbData2, in the same format as calendar1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcalendar2() As CalendarExtender
            Dim __ctrl As CalendarExtender = New CalendarExtender()
            Me.calendar2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "calendar2"
            __ctrl.TargetControlID = "tbData2"
            __ctrl.Format = "yyyy.MM.dd"
            __ctrl.PopupButtonID = "imgDo"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Event-type drop-down. No items are added to it in this tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldlStatus() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.dlStatus = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "dlStatus"
            __ctrl.CssClass = "ddlist1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Button that applies the filters. No click handler is attached to it in this tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbFiltruj() As WebControls.Button
            Dim __ctrl As WebControls.Button = New WebControls.Button()
            Me.bFiltruj = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "bFiltruj"
            __ctrl.Text = "Filtruj"
            __ctrl.CssClass = "but1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Button that clears the filters. No click handler is attached to it in this tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbResetuj() As WebControls.Button
            Dim __ctrl As WebControls.Button = New WebControls.Button()
            Me.bResetuj = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "bResetuj"
            __ctrl.Text = "Czyść filtry"
            __ctrl.CssClass = "but1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Message label in the filter panel, styled with the error class and empty at first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllInfoFiltr() As WebControls.Label
            Dim __ctrl As WebControls.Label = New WebControls.Label()
            Me.lInfoFiltr = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lInfoFiltr"
            __ctrl.Text = ""
            __ctrl.CssClass = "error"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden input in the filter panel; its Value is posted back with the form on each
        ''' postback. As an HTML control it gets no skin, and its type attribute is set through
        ''' IAttributeAccessor.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlstan() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.stan = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "stan"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Body of the filter panel: field chooser and value, date range with calendars, event
        ''' type, then the filter, reset, message and hidden input. The literals between children
        ''' carry the captions and &lt;br/&gt; tags, so the order of the AddParsedSubObject calls is
        ''' the visible layout. The ID pFiltrNumeru must match cpeFiltrNumeru's TargetControlID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpFiltrNumeru() As WebControls.Panel
            Dim __ctrl As WebControls.Panel = New WebControls.Panel()
            Me.pFiltrNumeru = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "pFiltrNumeru"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __filterList As DropDownList = Me.__BuildControldlFiltrZam()
            __parser.AddParsedSubObject(__filterList)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __numberBox As WebControls.TextBox = Me.__BuildControltbNumerZam()
            __parser.AddParsedSubObject(__numberBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br/><br/>" & vbCrLf & "            Data od: "))
            Dim __dateFromBox As WebControls.TextBox = Me.__BuildControltbData1()
            __parser.AddParsedSubObject(__dateFromBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __dateFromImage As WebControls.Image = Me.__BuildControlimgOd()
            __parser.AddParsedSubObject(__dateFromImage)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __dateFromCalendar As CalendarExtender = Me.__BuildControlcalendar1()
            __parser.AddParsedSubObject(__dateFromCalendar)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            &nbsp;do:  "))
            Dim __dateToBox As WebControls.TextBox = Me.__BuildControltbData2()
            __parser.AddParsedSubObject(__dateToBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __dateToImage As WebControls.Image = Me.__BuildControlimgDo()
            __parser.AddParsedSubObject(__dateToImage)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __dateToCalendar As CalendarExtender = Me.__BuildControlcalendar2()
            __parser.AddParsedSubObject(__dateToCalendar)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            &nbsp;" & vbCrLf & "            Zdarzenie : " & vbCrLf & "            "))
            Dim __statusList As DropDownList = Me.__BuildControldlStatus()
            __parser.AddParsedSubObject(__statusList)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br/><br/>" & vbCrLf & "         "))
            Dim __filterButton As WebControls.Button = Me.__BuildControlbFiltruj()
            __parser.AddParsedSubObject(__filterButton)
            __parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "         "))
            Dim __resetButton As WebControls.Button = Me.__BuildControlbResetuj()
            __parser.AddParsedSubObject(__resetButton)
            __parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "         "))
            Dim __infoLabel As WebControls.Label = Me.__BuildControllInfoFiltr()
            __parser.AddParsedSubObject(__infoLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            Dim __state As HtmlInputHidden = Me.__BuildControlstan()
            __parser.AddParsedSubObject(__state)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Cell of the filter block, with no ID and no field. Like TableCell10, it holds the
        ''' extender, the header, a &lt;br/&gt; and the panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            __ctrl.ApplyStyleSheetSkin(Me)
            Dim __extender As CollapsiblePanelExtender = Me.__BuildControlcpeFiltrNumeru()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__extender)
            Dim __header As WebControls.Panel = Me.__BuildControlpNFiltrNumeru()
            __parser.AddParsedSubObject(__header)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br/>" & vbCrLf & "        "))
            Dim __panel As WebControls.Panel = Me.__BuildControlpFiltrNumeru()
            __parser.AddParsedSubObject(__panel)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControl__control23()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Eleventh row of the table, holding the filter block.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            __ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control22(__ctrl.Cells)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            __ctrl.ApplyStyleSheetSkin(Me)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControl__control29()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Ten-pixel spacer between the filters and the event grid. Neither it nor its cell has an
        ''' ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Height = New Unit(10.0R, UnitType.Pixel)
            Me.__BuildControl__control28(__ctrl.Cells)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "GridPager"
        End Sub

        ''' <summary>
        ''' Time column bound to CZAS. Its SortExpression equals the field name, so
        ''' gvZdarzenia_Sorting receives "CZAS" in e.SortExpression when the header is clicked. It
        ''' keeps the grid's default alignment, unlike the other six columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "CZAS"
            __ctrl.HeaderText = "Czas"
            __ctrl.SortExpression = "CZAS"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Each item style in this group left-aligns the data cells of one column; header cells
        ''' keep their own style.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Session-number column. As in every column of this grid, DataField and SortExpression are
        ''' the same name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "ID_SESJI"
            __ctrl.HeaderText = "Nr sesji"
            __ctrl.SortExpression = "ID_SESJI"
            Me.__BuildControl__control37(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Basket-number column, bound to ID_KOSZYKA and left-aligned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "ID_KOSZYKA"
            __ctrl.HeaderText = "Nr koszyka"
            __ctrl.SortExpression = "ID_KOSZYKA"
            Me.__BuildControl__control39(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Column bound to ID_MAGAZYNU, left-aligned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "ID_MAGAZYNU"
            __ctrl.HeaderText = "Id magazynu"
            __ctrl.SortExpression = "ID_MAGAZYNU"
            Me.__BuildControl__control41(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Event-name column, bound to the same field as the first column of the definitions grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "NAZWA_ZDARZENIA"
            __ctrl.HeaderText = "Nazwa zdarzenia"
            __ctrl.SortExpression = "NAZWA_ZDARZENIA"
            Me.__BuildControl__control43(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Column bound to INDEKS_KATALOGOWY, left-aligned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "INDEKS_KATALOGOWY"
            __ctrl.HeaderText = "Indeks kat."
            __ctrl.SortExpression = "INDEKS_KATALOGOWY"
            Me.__BuildControl__control45(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' User column. Its field name matches the UZYTKOWNIK filter value in dlFiltrZam.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As BoundField
            Dim __ctrl As BoundField = New BoundField()
            __ctrl.DataField = "UZYTKOWNIK"
            __ctrl.HeaderText = "Użytkownik"
            __ctrl.SortExpression = "UZYTKOWNIK"
            Me.__BuildControl__control47(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Sets the seven columns in display order. Column indexes follow this order, with CZAS at
        ''' 0 and UZYTKOWNIK at 6.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As DataControlFieldCollection)
            Dim __timeField As BoundField = Me.__BuildControl__control35()
            __ctrl.Add(__timeField)
            Dim __sessionField As BoundField = Me.__BuildControl__control36()
            __ctrl.Add(__sessionField)
            Dim __basketField As BoundField = Me.__BuildControl__control38()
            __ctrl.Add(__basketField)
            Dim __warehouseField As BoundField = Me.__BuildControl__control40()
            __ctrl.Add(__warehouseField)
            Dim __eventField As BoundField = Me.__BuildControl__control42()
            __ctrl.Add(__eventField)
            Dim __indexField As BoundField = Me.__BuildControl__control44()
            __ctrl.Add(__indexField)
            Dim __userField As BoundField = Me.__BuildControl__control46()
            __ctrl.Add(__userField)
        End Sub

        ''' <summary>
        ''' Event list grid. With paging and sorting on and no data source control, GridView raises
        ''' PageIndexChanging and Sorting for the page to handle and throws an HttpException if
        ''' either has no handler, which is why both are attached here. The grid does not change its
        ''' own page index or order, so the handlers must do that and rebind.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgvZdarzenia() As GridView
            Dim __ctrl As GridView = New GridView()
            Me.gvZdarzenia = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "gvZdarzenia"
            __ctrl.GridLines = GridLines.None
            __ctrl.AlternatingRowStyle.BackColor = Global.System.Drawing.Color.Gainsboro
            __ctrl.HeaderStyle.BackColor = Global.System.Drawing.Color.Gainsboro
            __ctrl.CssClass = "Grid0b"
            __ctrl.AutoGenerateColumns = False
            __ctrl.AllowSorting = True
            __ctrl.AllowPaging = True
            Me.__BuildControl__control33(__ctrl.PagerStyle)
            Me.__BuildControl__control34(__ctrl.Columns)
            ' Calling RemoveHandler before AddHandler keeps exactly one subscription per handler.
            ' On a newly created grid the removal finds nothing and has no effect.
            RemoveHandler __ctrl.PageIndexChanging, AddressOf Me.gvZdarzenia_PageIndexChanging
            AddHandler __ctrl.PageIndexChanging, AddressOf Me.gvZdarzenia_PageIndexChanging
            RemoveHandler __ctrl.Sorting, AddressOf Me.gvZdarzenia_Sorting
            AddHandler __ctrl.Sorting, AddressOf Me.gvZdarzenia_Sorting
            Return __ctrl
        End Function

        ''' <summary>
        ''' Cell holding only the event grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            __ctrl.ApplyStyleSheetSkin(Me)
            Dim __grid As GridView = Me.__BuildControlgvZdarzenia()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__grid)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControl__control32()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Thirteenth row of the table, holding the event grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            __ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control31(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Label under the grid, empty at first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllIlosc() As WebControls.Label
            Dim __ctrl As WebControls.Label = New WebControls.Label()
            Me.lIlosc = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lIlosc"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Cell holding lIlosc, in the fourteenth row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell9() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell9 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell9"
            Dim __label As WebControls.Label = Me.__BuildControllIlosc()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__label)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell9()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Fourteenth row, holding lIlosc.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow8() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow8 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow8"
            Me.__BuildControl__control48(__ctrl.Cells)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell8() As WebControls.TableCell
            Dim __ctrl As WebControls.TableCell = New WebControls.TableCell()
            Me.TableCell8 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell8"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As TableCellCollection)
            Dim __cell As WebControls.TableCell = Me.__BuildControlTableCell8()
            __ctrl.Add(__cell)
        End Sub

        ''' <summary>
        ''' Bottom spacer row, 20 pixels high, with the empty TableCell8.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow9() As WebControls.TableRow
            Dim __ctrl As WebControls.TableRow = New WebControls.TableRow()
            Me.TableRow9 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow9"
            __ctrl.Height = New Unit(20.0R, UnitType.Pixel)
            Me.__BuildControl__control49(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the fifteen rows in render order: spacer, heading, introduction, spacer,
        ''' configuration heading, note, configuration block, empty row, list heading, spacer,
        ''' filter block, spacer, event grid, lIlosc row, bottom spacer. The variable numbers follow
        ''' this order, not the control IDs; for example, __row9 holds TableRow5. Reordering these
        ''' calls reorders the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
            Dim __row1 As WebControls.TableRow = Me.__BuildControlTableRow1()
            __ctrl.Add(__row1)
            Dim __row2 As WebControls.TableRow = Me.__BuildControlTableRow2()
            __ctrl.Add(__row2)
            Dim __row3 As WebControls.TableRow = Me.__BuildControlTableRow3()
            __ctrl.Add(__row3)
            Dim __row4 As WebControls.TableRow = Me.__BuildControlTableRow4()
            __ctrl.Add(__row4)
            Dim __row5 As WebControls.TableRow = Me.__BuildControlTableRow()
            __ctrl.Add(__row5)
            Dim __row6 As WebControls.TableRow = Me.__BuildControl__control8()
            __ctrl.Add(__row6)
            Dim __row7 As WebControls.TableRow = Me.__BuildControlTableRow10()
            __ctrl.Add(__row7)
            Dim __row8 As WebControls.TableRow = Me.__BuildControlTableRow11()
            __ctrl.Add(__row8)
            Dim __row9 As WebControls.TableRow = Me.__BuildControlTableRow5()
            __ctrl.Add(__row9)
            Dim __row10 As WebControls.TableRow = Me.__BuildControlTableRow6()
            __ctrl.Add(__row10)
            Dim __row11 As WebControls.TableRow = Me.__BuildControl__control21()
            __ctrl.Add(__row11)
            Dim __row12 As WebControls.TableRow = Me.__BuildControl__control27()
            __ctrl.Add(__row12)
            Dim __row13 As WebControls.TableRow = Me.__BuildControl__control30()
            __ctrl.Add(__row13)
            Dim __row14 As WebControls.TableRow = Me.__BuildControlTableRow8()
            __ctrl.Add(__row14)
            Dim __row15 As WebControls.TableRow = Me.__BuildControlTableRow9()
            __ctrl.Add(__row15)
        End Sub

        ''' <summary>
        ''' Outer layout table: 980 pixels wide, centred, with no border, no cell spacing and 3
        ''' pixels of padding per cell. Setting TemplateControl links it to this page, as is also
        ''' done for tbEmail.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTable1() As WebControls.Table
            Dim __ctrl As WebControls.Table = New WebControls.Table()
            Me.Table1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Table1"
            __ctrl.CssClass = "tabMain"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.Width = New Unit(980.0R, UnitType.Pixel)
            __ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            __ctrl.CellSpacing = 0
            __ctrl.CellPadding = 3
            Me.__BuildControl__control2(__ctrl.Rows)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Body of the "AdminContent" template: whitespace, Table1, whitespace. It runs when the
        ''' master page instantiates the content, which happens when the master is applied to the
        ''' page. Until then, the fields it assigns, such as gvZdarzenia and bZapisz, are still
        ''' Nothing.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim __table As WebControls.Table = Me.__BuildControlTable1()
            __parser.AddParsedSubObject(__table)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets MasterPageFile and Title, runs InitializeCulture before any child control exists,
        ''' then registers the content template under "AdminContent". That key must match a
        ''' ContentPlaceHolder ID in Site1.Master, or the page fails when the master is applied.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_zdarzenia_aspx)
            __ctrl.MasterPageFile = "~/Admin/Site1.Master"
            __ctrl.Title = "Torravan - zdarzenia"
            Me.InitializeCulture()
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs for each instance before its controls exist. The order is: the base setup, then the
        ''' shared string resource, then the control tree, then the shared dependencies. The shared
        ''' values are always present here, because the constructor fills them before the framework
        ''' calls this method.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        ''' <summary>
        ''' Returns the same fixed integer for every instance of this page type. The framework uses
        ''' a page type's hash when it builds and checks view state.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1006555104
        End Function

        ''' <summary>
        ''' Runs the full page lifecycle through the base class for the given context, adding
        ''' nothing before or after it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
