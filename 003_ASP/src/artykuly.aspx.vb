' Builds the server control tree for the page at ~/Admin/artykuly.aspx and puts it into the
' AdminContent region of the Site1.Master master page. The region holds a progress box (Table2)
' and a 980-pixel layout table (Table3). Table3 has a left panel of filters, a checkbox TreeView
' and action buttons, and a right panel with the sortable gvArtykuly grid, a row of pager links
' and a save button. FrameworkInitialize drives the build: it sets the shared string resource,
' then calls __BuildControlTree, which registers __BuildControlContent1 as the content template.
' Each nested builder creates one control, stores it in the matching inherited field where one
' exists, and returns it to its parent. Shared fields are filled once by the first instance, and
' __RenderContent1 replaces the content region's own rendering, interleaving resource text and
' inline script with the two tables.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page class for ~/Admin/artykuly.aspx. Fields such as gvArtykuly, dlMagazyny and Image1 are
    ''' assigned but not declared here, so they are inherited from torravan.Artykuly and this class
    ''' only fills them. Implementing the marker interface IRequiresSessionState makes ASP.NET load
    ''' read-write session state before the page runs.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_artykuly_aspx
        Inherits torravan.Artykuly
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Becomes True once the first instance has filled the two shared fields below. Because the
        ''' fields are Shared, the resource read and dependency wrapping in the constructor happen
        ''' once per application domain, not once per request.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Handle to the page's string resource. It is read by ReadStringResource in the
        ''' constructor and passed to SetStringResourcePointer in FrameworkInitialize. Every
        ''' resource-based literal and every WriteUTF8ResourceString call in __RenderContent1 reads
        ''' from it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two virtual paths listed in the constructor. It is passed to
        ''' AddWrappedFileDependencies on every request in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Each new instance first records its own virtual path. While __initialized is still False
        ''' it also fills the shared resource and dependency fields. Later instances skip that block
        ''' and go straight to setting the script timeout.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Identifies which file this page class belongs to. The framework derives the template
            ' source directory ~/Admin from it, and relative URLs inside this page are resolved
            ' against that directory.
            Me.AppRelativeVirtualPath = "~/Admin/artykuly.aspx"
            If Not admin_artykuly_aspx.__initialized Then
                admin_artykuly_aspx.__stringResource = Me.ReadStringResource()
                ' In Visual Basic New String(1) {} declares an upper bound of 1, which gives two
                ' slots, exactly the two paths written next. A third dependency would need the
                ' bound raised to 2, or the assignment would throw IndexOutOfRangeException.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/Admin/artykuly.aspx"
                ' The master page is a dependency because __BuildControlTree sets MasterPageFile
                ' to this same path. If either file moves, both strings have to change together.
                dependencies(1) = "~/Admin/Site1.Master"
                ' Wraps the path array once into the form that AddWrappedFileDependencies expects.
                ' The result is cached in the shared field and is not rebuilt on later requests.
                admin_artykuly_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set only after both shared fields have been assigned. From then on
                ' every constructor call bypasses the whole block.
                admin_artykuly_aspx.__initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 / 86400 ≈ 347 days. Long
            ' postbacks, such as those behind the showProgress buttons, are therefore not cut
            ' short by the request timeout. This assignment sits outside the once-only block, so
            ' it runs for every instance.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Typed view of the current request's profile. CType throws InvalidCastException if the
        ''' configured profile object is not a DefaultProfile.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False switches off automatic wiring of Page_Load and similar handlers by their
        ''' names. Page events must be attached explicitly, for example with Handles clauses in
        ''' torravan.Artykuly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Typed access to the running application object. The cast succeeds only when the
        ''' HttpApplication serving the request is of type _global_asax; otherwise CType throws.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Creates the loading image shown inside the progress box. The Image1 field assigned here
        ''' is read twice in __RenderContent1 for its ClientID. The assignment must therefore stay,
        ''' and this builder must run before rendering.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As WebControls.Image
            Dim ctrl As WebControls.Image = New WebControls.Image()
            Me.Image1 = ctrl
            ' ApplyStyleSheetSkin runs before any property is set, so the explicit ID and ImageUrl
            ' below override values from a stylesheet-theme skin. Every builder in this class
            ' keeps the same order: skin first, then explicit values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image1"
            ' The ~ prefix resolves from the application root, so the image path does not depend
            ' on the page sitting in the Admin folder.
            ctrl.ImageUrl = "~/Obrazki/loading.gif"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the single centred cell of the progress box, which has a one-pixel border. It
        ''' holds a literal text with a line break, then Image1 inside a span, then the closing
        ''' span.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.VerticalAlign = VerticalAlign.Middle
            ctrl.HorizontalAlign = HorizontalAlign.Center
            ctrl.BorderWidth = New Unit(1, UnitType.Pixel)
            Dim parser As IParserAccessor = ctrl
            ' AddParsedSubObject appends children in call order. This literal, Image1 and the next
            ' literal therefore render as one fragment, with the image element between the opening
            ' and closing span tags.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Przetwarzanie danych <br />" & vbCrLf & "        <span>" & vbCrLf & "         "))
            parser.AddParsedSubObject(Me.__BuildControlImage1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </span>" & vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Collection helpers like this one receive the parent's own Cells collection and add the
        ''' built child to it. The tree is thus assembled top-down, with each parent handing its
        ''' collection to the next builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control5())
        End Sub

        ''' <summary>
        ''' Creates the only row of Table2, which carries the progress cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control4(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
            __ctrl.Add(Me.__BuildControl__control3())
        End Sub

        ''' <summary>
        ''' Builds the progress box: 300 by 160 pixels, CSS class uprogress3, one row with one cell.
        ''' It becomes the first child of the content container, and __RenderContent1 relies on that
        ''' when it renders Controls(0).
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTable2() As Table
            Dim ctrl As Table = New Table()
            Me.Table2 = ctrl
            ' Setting TemplateControl to this page ties the table to this template for URL
            ' resolution. Only the top-level tables and the controls inside grid templates receive
            ' it explicitly in this class.
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table2"
            ctrl.Width = New Unit(300, UnitType.Pixel)
            ctrl.Height = New Unit(160, UnitType.Pixel)
            ctrl.CssClass = "uprogress3"
            ' Rows are added only after the table's own properties are set. The finished table
            ' returns to __BuildControlContent1 with its whole subtree in place.
            Me.__BuildControl__control2(ctrl.Rows)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty cell spanning both columns of Table3. Its row sets a height of 15 pixels, so it
        ''' serves purely as vertical spacing.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control9())
        End Sub

        ''' <summary>
        ''' First row of Table3: a 15-pixel spacer above the heading.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(15, UnitType.Pixel)
            Me.__BuildControl__control8(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Heading cell with class text16b, spanning two columns. The heading is a literal with no
        ''' ID, so no field points to it from code.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            ctrl.CssClass = "text16b"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Podłączanie i obsługa artykułów          " & vbCrLf & vbTab & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control12())
        End Sub

        ''' <summary>
        ''' Second row of Table3, holding the heading.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control11(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Intro cell with class text11, spanning both columns. Its content is taken from the
        ''' shared string resource rather than written out here. That only works because
        ''' FrameworkInitialize sets the resource pointer before it builds the tree.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            ctrl.CssClass = "text11"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1435, 788, False))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control15())
        End Sub

        ''' <summary>
        ''' Third row of Table3, carrying the resource-based intro text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control14(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Message label placed above the main area. It starts with empty text, so nothing shows
        ''' until code assigns it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllBledneCeny() As Label
            Dim ctrl As Label = New Label()
            Me.lBledneCeny = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lBledneCeny"
            ctrl.Text = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Places lBledneCeny in front of a named anchor alBledneCeny. A URL ending in
        ''' #alBledneCeny makes the browser scroll to this message. The same label-plus-anchor
        ''' pattern repeats for linfoKat, lDlCeny, lInfoZmianaCen, lSynchro and lError.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            Dim child As Label = Me.__BuildControllBledneCeny()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <a name=""alBledneCeny""></a>" & vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control17())
        End Sub

        ''' <summary>
        ''' Unlike the unnamed rows, this row gets an ID and a base-class field, TableRow1. Code can
        ''' therefore reach the whole message row directly, for example through its Visible
        ''' property.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As TableRow
            Dim ctrl As TableRow = New TableRow()
            Me.TableRow1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow1"
            Me.__BuildControl__control16(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control20())
        End Sub

        ''' <summary>
        ''' Fifth row of Table3: another 15-pixel spacer before the two-column main row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(15, UnitType.Pixel)
            Me.__BuildControl__control19(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Section title "Filtrowanie" with class tytul, the first row of the left-hand panel table
        ''' built in control25.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "tytul"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Filtrowanie"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control28())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control27(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty cell. Its row, control29, is 5 pixels high, which leaves a small gap under the
        ''' section title.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control31())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(5, UnitType.Pixel)
            Me.__BuildControl__control30(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Fixed caption shown above dlMagazyny. It has a field, Label1, so its text can still be
        ''' changed from code.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As Label
            Dim ctrl As Label = New Label()
            Me.Label1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Wybór magazynu:"
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption cell with class text11b. The same bold caption class is used for every caption
        ''' cell of the left panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11b"
            Dim child As Label = Me.__BuildControlLabel1()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control34())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control33(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Drop-down with AutoPostBack, so choosing an entry posts the form immediately. No items
        ''' are added in this builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldlMagazyny() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.dlMagazyny = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlMagazyny"
            ctrl.AutoPostBack = True
            ctrl.CssClass = "ddlist1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Wraps dlMagazyny in its own cell, which becomes the only cell of row control35.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As DropDownList = Me.__BuildControldlMagazyny()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control37())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control36(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty cell of a 5-pixel spacer row that separates the dlMagazyny block from the search
        ''' caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control40())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(5, UnitType.Pixel)
            Me.__BuildControl__control39(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption "Wyszukaj według:" placed above dlSzukajPo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllSzukajPo() As Label
            Dim ctrl As Label = New Label()
            Me.lSzukajPo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lSzukajPo"
            ctrl.Text = "Wyszukaj według:"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11b"
            Dim child As Label = Me.__BuildControllSzukajPo()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control43())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control42(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Unlike dlMagazyny and dlPokaz, this list has no AutoPostBack. A new choice reaches the
        ''' server only with the next postback, such as a click on bWyszukaj. No items are added in
        ''' this builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldlSzukajPo() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.dlSzukajPo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlSzukajPo"
            ctrl.CssClass = "ddlist1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As DropDownList = Me.__BuildControldlSzukajPo()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control46())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control45(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Search text box, 135 pixels wide. MaxLength 50 becomes the input's maxlength attribute
        ''' and is checked only by the browser, so a posted value can still be longer than 50
        ''' characters.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltbWyszukaj() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.tbWyszukaj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbWyszukaj"
            ctrl.CssClass = "textBoxText"
            ctrl.MaxLength = 50
            ctrl.Width = New Unit(135, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Search button with an empty OnClientClick. Unlike the action buttons it does not call
        ''' showProgress(), so the progress box is not shown before its postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbWyszukaj() As Button
            Dim ctrl As Button = New Button()
            Me.bWyszukaj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bWyszukaj"
            ctrl.Text = "Szukaj"
            ctrl.CssClass = "but1"
            ctrl.OnClientClick = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Panel wrapping the search box and button. DefaultButton refers to bWyszukaj by its ID
        ''' string, so pressing Enter inside tbWyszukaj submits through that button. If the button's
        ''' ID changes without this string, Panel throws when it renders.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpanel1() As Panel
            Dim ctrl As Panel = New Panel()
            Me.panel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "panel1"
            ctrl.DefaultButton = "bWyszukaj"
            Dim parser As IParserAccessor = ctrl
            ' Whitespace literals around the two controls only affect the markup layout. The
            ' &nbsp; written after tbWyszukaj keeps a visible gap between the box and the button.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    "))
            parser.AddParsedSubObject(Me.__BuildControltbWyszukaj())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab & vbTab & "    "))
            parser.AddParsedSubObject(Me.__BuildControlbWyszukaj())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbTab & vbTab & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Panel = Me.__BuildControlpanel1()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control49())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control48(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' First dlPokaz entry. The seven entries built here and in the following functions are
        ''' added in the order listed in control51. SelectedValue returns their codes W, N, Z, F,
        ''' NF, P or D, not the display text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Wszystko"
            item.Value = "W"
            ' Selected = True makes W the initial choice when the page is first rendered. On
            ' postbacks the posted selection replaces it.
            item.Selected = True
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Tylko nie zaznaczone"
            item.Value = "N"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Tylko zaznaczone"
            item.Value = "Z"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Tylko ze zdjęciami"
            item.Value = "F"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Tylko bez zdjęć"
            ' NF is the only two-letter code in this list. Code comparing SelectedValue has to
            ' match the whole string, because a test for "N" would not match it.
            item.Value = "NF"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Tylko promocje"
            ' Item P in dlPokaz. The per-row dlPW list also has an item P, but the two lists are
            ' separate controls.
            item.Value = "P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Tylko zawsze dostępne"
            item.Value = "D"
            Return item
        End Function

        ''' <summary>
        ''' Adds the seven entries in display order. That order also fixes SelectedIndex: 0 for W, 1
        ''' for N, and so on up to 6 for D.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As ListItemCollection)
            __ctrl.Add(Me.__BuildControl__control52())
            __ctrl.Add(Me.__BuildControl__control53())
            __ctrl.Add(Me.__BuildControl__control54())
            __ctrl.Add(Me.__BuildControl__control55())
            __ctrl.Add(Me.__BuildControl__control56())
            __ctrl.Add(Me.__BuildControl__control57())
            __ctrl.Add(Me.__BuildControl__control58())
        End Sub

        ''' <summary>
        ''' Filter list that posts back on change. It is the only drop-down in the left panel whose
        ''' items are fixed in this class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldlPokaz() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.dlPokaz = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlPokaz"
            ctrl.AutoPostBack = True
            ctrl.CssClass = "ddlist1"
            Me.__BuildControl__control51(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Named cell holding the literal "Pokaż" and dlPokaz. Its field TableCell1, together with
        ''' the named row TableRow2, lets code reach this block directly.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell1() As TableCell
            Dim ctrl As TableCell = New TableCell()
            Me.TableCell1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell1"
            Dim parser As IParserAccessor = ctrl
            ' The &nbsp; entity keeps "Pokaż" and the drop-down apart even though the markup puts
            ' them on separate source lines.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    Pokaż &nbsp;" & vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControldlPokaz())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControlTableCell1())
        End Sub

        ''' <summary>
        ''' Ninth row of the left panel. It carries an ID and a field, so it is one of the three
        ''' named rows inserted by control25.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow2() As TableRow
            Dim ctrl As TableRow = New TableRow()
            Me.TableRow2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow2"
            Me.__BuildControl__control50(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Checkbox that posts back as soon as it is toggled. AutoPostBack relies on client script,
        ''' so with script disabled the change reaches the server only with another submit.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcbLinki() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.cbLinki = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbLinki"
            ctrl.Text = "Pokaż linki do artykułów"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As CheckBox = Me.__BuildControlcbLinki()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control60(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control61())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control60(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control64())
        End Sub

        ''' <summary>
        ''' A 10-pixel spacer row that separates cbLinki from the tree below it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(10, UnitType.Pixel)
            Me.__BuildControl__control63(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' TreeView that shows lines between nodes and wraps long node text. ShowCheckBoxes All
        ''' puts a checkbox on every node, root, parent and leaf alike. PopulateNodesFromClient
        ''' False means child nodes are never fetched through client callbacks, so every node has to
        ''' exist on the server. No nodes are created in this builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltvKategorie() As TreeView
            Dim ctrl As TreeView = New TreeView()
            Me.tvKategorie = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tvKategorie"
            ctrl.ShowLines = True
            ctrl.PopulateNodesFromClient = False
            ' NodeWrap lets long node text break onto further lines instead of widening the left
            ' column, which control23 fixes at 280 pixels.
            ctrl.NodeWrap = True
            ctrl.ShowCheckBoxes = TreeNodeTypes.All
            ' The selected node and ordinary nodes get separate CSS classes, selnode and node.
            ' These classes come from the site's style sheet, not from a skin.
            ctrl.SelectedNodeStyle.CssClass = "selnode"
            ctrl.NodeStyle.CssClass = "node"
            Return ctrl
        End Function

        ''' <summary>
        ''' Cell with class cellKat: a bold heading literal and a line break, followed by
        ''' tvKategorie.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "cellKat"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <b>Kategorie artykułów</b><br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControltvKategorie())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control67())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control66(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control70())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(10, UnitType.Pixel)
            Me.__BuildControl__control69(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Second section title, "Operacje", using the same tytul class as "Filtrowanie".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "tytul"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Operacje"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control73())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control72(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control76())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(5, UnitType.Pixel)
            Me.__BuildControl__control75(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for the two category buttons built in control82.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11b"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Podłącz/odłącz wybrane kategorie"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control79())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control78(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' First category button. OnClientClick runs showProgress() in the browser before the form
        ''' is submitted. The script does not return false, so the postback still goes ahead and the
        ''' progress box stays visible while the server works.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtvkat() As Button
            Dim ctrl As Button = New Button()
            Me.btvkat = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btvkat"
            ctrl.Text = "Podłącz"
            ctrl.CssClass = "but1"
            ctrl.ToolTip = "Podłącz do sklepu artykuły z zaznaczonych kategorii"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        ''' <summary>
        ''' Second category button. It is configured like btvkat apart from its text and tooltip,
        ''' and also runs showProgress() before posting back.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtvkat2() As Button
            Dim ctrl As Button = New Button()
            Me.btvkat2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btvkat2"
            ctrl.Text = "Odłącz"
            ctrl.CssClass = "but1"
            ctrl.ToolTip = "Odłącz ze sklepu artykuły z zaznaczonych kategorii"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        ''' <summary>
        ''' Both category buttons share one cell, separated by a literal that contains a
        ''' non-breaking space.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Button = Me.__BuildControlbtvkat()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                    &nbsp;" & vbCrLf & "    " & vbTab & "            "))
            parser.AddParsedSubObject(Me.__BuildControlbtvkat2())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control82())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control81(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for the pair of buttons in control88, which act on the item chosen in
        ''' dlMagazyny, according to their tooltips.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11b"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Podłącz/odłącz wybrany magazyn"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control85())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control84(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Button that shows the progress box before posting back. Its tooltip and caption are
        ''' fixed here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbDodajMagazyn() As Button
            Dim ctrl As Button = New Button()
            Me.bDodajMagazyn = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bDodajMagazyn"
            ctrl.Text = "Podłącz"
            ctrl.ToolTip = "Podłącz wszystkie artykuły z magazynu"
            ctrl.CssClass = "but1"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        ''' <summary>
        ''' Counterpart of bDodajMagazyn with the opposite caption. It also runs showProgress()
        ''' first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbUsunMagazyn() As Button
            Dim ctrl As Button = New Button()
            Me.bUsunMagazyn = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bUsunMagazyn"
            ctrl.Text = "Odłącz"
            ctrl.ToolTip = "Odłącz wszystkie artykuły z magazynu"
            ctrl.CssClass = "but1"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Button = Me.__BuildControlbDodajMagazyn()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControlbUsunMagazyn())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control87(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control88())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control87(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty message label for the operations section, followed by the anchor alinfoKat in the
        ''' same cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllinfoKat() As Label
            Dim ctrl As Label = New Label()
            Me.linfoKat = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "linfoKat"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Label = Me.__BuildControllinfoKat()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <a name=""alinfoKat""></a>" & vbCrLf & vbTab & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control91())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control90(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control94())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control92() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(10, UnitType.Pixel)
            Me.__BuildControl__control93(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11b"
            Dim parser As IParserAccessor = ctrl
            ' Caption for the default-price block, which consists of the named rows TableRow7 and
            ' TableRow8.
            parser.AddParsedSubObject(New LiteralControl("Ustawienia cen domyślnych"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control96(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control97())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control96(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Checkbox with no caption of its own and AutoPostBack enabled. Label18, added right after
        ''' it in the same cell, supplies any visible text and starts empty.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcbCenyDom() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.cbCenyDom = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbCenyDom"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel18() As Label
            Dim ctrl As Label = New Label()
            Me.Label18 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label18"
            ctrl.Text = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Named cell holding cbCenyDom and Label18. With its field TableCell12 and the named row
        ''' TableRow7, code can reach this block directly.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell12() As TableCell
            Dim ctrl As TableCell = New TableCell()
            Me.TableCell12 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell12"
            Dim child As CheckBox = Me.__BuildControlcbCenyDom()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.__BuildControlLabel18())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControlTableCell12())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow7() As TableRow
            Dim ctrl As TableRow = New TableRow()
            Me.TableRow7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow7"
            Me.__BuildControl__control98(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty label placed above dlCeny, separated from it by a line-break literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel13() As Label
            Dim ctrl As Label = New Label()
            Me.Label13 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label13"
            ctrl.Text = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Drop-down that posts back on change. No items are added in this builder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldlCeny() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.dlCeny = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlCeny"
            ctrl.AutoPostBack = True
            ctrl.CssClass = "ddlist1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Named cell: Label13, a &lt;br /&gt; literal, then dlCeny. Like TableRow8 around it, it
        ''' has a field, so code can change or hide the block.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell14() As TableCell
            Dim ctrl As TableCell = New TableCell()
            Me.TableCell14 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell14"
            Dim child As Label = Me.__BuildControlLabel13()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    <br />" & vbCrLf & "               "))
            parser.AddParsedSubObject(Me.__BuildControldlCeny())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control99(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControlTableCell14())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow8() As TableRow
            Dim ctrl As TableRow = New TableRow()
            Me.TableRow8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow8"
            Me.__BuildControl__control99(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty label for messages about dlCeny, followed by the anchor alDlCeny.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllDlCeny() As Label
            Dim ctrl As Label = New Label()
            Me.lDlCeny = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lDlCeny"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Label = Me.__BuildControllDlCeny()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <a name=""alDlCeny""></a>" & vbCrLf & vbTab & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control101(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control102())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control101(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control104(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control105())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(10, UnitType.Pixel)
            Me.__BuildControl__control104(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for the group price change, which has one button in the next row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11b"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Grupowa zmiana poziomu cen"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control107(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control108())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control107(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Button whose tooltip ties it to the checked tree nodes and to the default-price settings
        ''' above. It runs showProgress() before posting back.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbZmianaCen() As Button
            Dim ctrl As Button = New Button()
            Me.bZmianaCen = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bZmianaCen"
            ctrl.Text = "Zmień dla kat."
            ctrl.ToolTip = "Dla zaznaczonych kategorii zmień poziom cen na zgodny z ustawieniami wybranymi w ustawieniach cen domyślnych."
            ctrl.CssClass = "but1"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control111() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Button = Me.__BuildControlbZmianaCen()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control110(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control111())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control110(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty label for the outcome of bZmianaCen, followed by the anchor alInfoZmianaCen.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllInfoZmianaCen() As Label
            Dim ctrl As Label = New Label()
            Me.lInfoZmianaCen = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lInfoZmianaCen"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Label = Me.__BuildControllInfoZmianaCen()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <a name=""alInfoZmianaCen""></a>" & vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control113(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control114())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control113(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control116(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control117())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(10, UnitType.Pixel)
            Me.__BuildControl__control116(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The &lt;br /&gt; inside this caption literal splits it over two visual lines.
        ''' LiteralControl writes its text without HTML encoding, so the tag reaches the browser as
        ''' markup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control120() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "text11b"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Podłączanie artykułów wg oznaczeń<br />w programie WF-Mag"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control119(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control120())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control119(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Button with no OnClientClick, so, like bWyszukaj, it posts back without the progress
        ''' box. In the tooltip, doubled quotes inside the Visual Basic string produce single
        ''' quotation marks in the rendered text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbSynch() As Button
            Dim ctrl As Button = New Button()
            Me.bSynch = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bSynch"
            ctrl.Text = "Synchronizuj"
            ctrl.ToolTip = "Artykuły oznaczone w programie WF-Mag jako ""Artykuł aktywny w systemach zewnętrznych"" zostaną podłączone do sklepu. Jednocześnie odłączone zostaną artykuły, które były podłączone dotychczas."
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control123() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Button = Me.__BuildControlbSynch()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control122(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control123())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control122(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty label for messages from bSynch, followed by the anchor alSynchro.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllSynchro() As Label
            Dim ctrl As Label = New Label()
            Me.lSynchro = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lSynchro"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Label = Me.__BuildControllSynchro()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   <a name=""alSynchro""></a>" & vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control125(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control126())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control124() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control125(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Adds the 33 rows of the left panel from top to bottom, so moving a call here moves that
        ''' row on the page. The named rows TableRow2, TableRow7 and TableRow8 keep their fields
        ''' wherever they are placed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As TableRowCollection)
            __ctrl.Add(Me.__BuildControl__control26())
            __ctrl.Add(Me.__BuildControl__control29())
            __ctrl.Add(Me.__BuildControl__control32())
            __ctrl.Add(Me.__BuildControl__control35())
            __ctrl.Add(Me.__BuildControl__control38())
            __ctrl.Add(Me.__BuildControl__control41())
            __ctrl.Add(Me.__BuildControl__control44())
            __ctrl.Add(Me.__BuildControl__control47())
            __ctrl.Add(Me.__BuildControlTableRow2())
            __ctrl.Add(Me.__BuildControl__control59())
            __ctrl.Add(Me.__BuildControl__control62())
            __ctrl.Add(Me.__BuildControl__control65())
            __ctrl.Add(Me.__BuildControl__control68())
            __ctrl.Add(Me.__BuildControl__control71())
            __ctrl.Add(Me.__BuildControl__control74())
            __ctrl.Add(Me.__BuildControl__control77())
            __ctrl.Add(Me.__BuildControl__control80())
            __ctrl.Add(Me.__BuildControl__control83())
            __ctrl.Add(Me.__BuildControl__control86())
            __ctrl.Add(Me.__BuildControl__control89())
            __ctrl.Add(Me.__BuildControl__control92())
            __ctrl.Add(Me.__BuildControl__control95())
            __ctrl.Add(Me.__BuildControlTableRow7())
            __ctrl.Add(Me.__BuildControlTableRow8())
            __ctrl.Add(Me.__BuildControl__control100())
            __ctrl.Add(Me.__BuildControl__control103())
            __ctrl.Add(Me.__BuildControl__control106())
            __ctrl.Add(Me.__BuildControl__control109())
            __ctrl.Add(Me.__BuildControl__control112())
            __ctrl.Add(Me.__BuildControl__control115())
            __ctrl.Add(Me.__BuildControl__control118())
            __ctrl.Add(Me.__BuildControl__control121())
            __ctrl.Add(Me.__BuildControl__control124())
        End Sub

        ''' <summary>
        ''' Unnamed inner table for the left panel. It has no field, so code reaches its contents
        ''' only through the named controls inside it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As Table
            Dim ctrl As Table = New Table()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control25(ctrl.Rows)
            Return ctrl
        End Function

        ''' <summary>
        ''' Left column of the main row: 280 pixels wide and top-aligned, so a short panel does not
        ''' centre itself against the taller grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Width = New Unit(280, UnitType.Pixel)
            ctrl.VerticalAlign = VerticalAlign.Top
            Dim child As Table = Me.__BuildControl__control24()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        ''' <summary>
        ''' Label with no Text set at all. It renders empty and is placed in front of the three
        ''' selection buttons.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllInfo() As Label
            Dim ctrl As Label = New Label()
            Me.lInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lInfo"
            Return ctrl
        End Function

        ''' <summary>
        ''' Plain button with no client script, so each click is a full postback without the
        ''' progress box. bOdznacz and bOdwroc below are configured the same way.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbZaznacz() As Button
            Dim ctrl As Button = New Button()
            Me.bZaznacz = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bZaznacz"
            ctrl.Text = "Zaznacz wszystko"
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbOdznacz() As Button
            Dim ctrl As Button = New Button()
            Me.bOdznacz = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bOdznacz"
            ctrl.Text = "Odznacz wszystko"
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbOdwroc() As Button
            Dim ctrl As Button = New Button()
            Me.bOdwroc = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bOdwroc"
            ctrl.Text = "Odwróć zaznaczenie"
            ctrl.CssClass = "but1"
            Return ctrl
        End Function

        ''' <summary>
        ''' First cell of the right panel: lInfo, then the three selection buttons separated by
        ''' non-breaking spaces.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim child As Label = Me.__BuildControllInfo()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.__BuildControlbZaznacz())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab))
            parser.AddParsedSubObject(Me.__BuildControlbOdznacz())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab))
            parser.AddParsedSubObject(Me.__BuildControlbOdwroc())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control131(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control132())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control131(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty cell of a 10-pixel spacer row between the selection buttons and the grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control135() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control134(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control135())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control133() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(10, UnitType.Pixel)
            Me.__BuildControl__control134(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Sets the pager CSS class. With AllowPaging False on gvArtykuly the grid's own pager row
        ''' is not rendered, so this class only takes effect if paging is switched on.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control139(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "GridPager"
        End Sub

        ''' <summary>
        ''' Per-row checkbox with ID RowLevelCheckBox. Each GridViewRow is a naming container, so
        ''' every row gets its own instance under the same ID, and code finds it with
        ''' row.FindControl("RowLevelCheckBox").
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control143() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RowLevelCheckBox"
            Return ctrl
        End Function

        ''' <summary>
        ''' Template build method for the item template of column 0. The grid calls it once per data
        ''' row with that row's cell as __ctrl, and each call adds fresh whitespace literals and a
        ''' new checkbox.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control142(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control143())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' First grid column. CompiledBindableTemplateBuilder receives Nothing as its extraction
        ''' method, so no two-way Bind values are collected from this template on update.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control141() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = CType(New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control142), Nothing), ITemplate)
            Return field
        End Function

        ''' <summary>
        ''' Bound column for NAZWA. Its SortExpression equals the field name, so the Sorting event
        ''' receives "NAZWA" when the header is clicked.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control144() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "NAZWA"
            field.HeaderText = "Nazwa"
            field.SortExpression = "NAZWA"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control145() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "NAZWA2"
            field.HeaderText = "Nazwa cd."
            field.SortExpression = "NAZWA2"
            Return field
        End Function

        ''' <summary>
        ''' Label lNazwaArt, whose text is filled during data binding by __DataBinding__control148
        ''' rather than set here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control148() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lNazwaArt"
            ' The handler is attached to each label instance the template creates. Every row's
            ' label therefore raises its own DataBinding, and sender identifies that row's label.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control148
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs while a grid row binds. Me.Eval reads NAZWA from the data item currently being
        ''' bound, and Convert.ToString formats it with the current culture. A DBNull value becomes
        ''' an empty string. Eval throws if this runs outside a data-binding pass.
        ''' </summary>
        Public Sub __DataBinding__control148(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = System.Convert.ToString(Me.Eval("NAZWA"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control149() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label3"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control149
            Return ctrl
        End Function

        ''' <summary>
        ''' Same pattern as the NAZWA handler, but for NAZWA2 into Label3. In control147 the two
        ''' labels are added with no literal between them, so their texts run together on the page.
        ''' </summary>
        Public Sub __DataBinding__control149(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            target.Text = System.Convert.ToString(Me.Eval("NAZWA2"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Link text box, 300 pixels wide, created in every row of the hidden column 3. Nothing in
        ''' this class assigns its Text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control150() As TextBox
            Dim ctrl As TextBox = New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbLink"
            ctrl.Width = New Unit(300, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Template build method for column 3: lNazwaArt and Label3 side by side, a &lt;br /&gt;
        ''' literal, then tbLink underneath.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control147(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control148())
            parser.AddParsedSubObject(Me.__BuildControl__control149())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control150())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Column 3 is hidden (Visible False), so its cells are not rendered to the browser. It
        ''' still uses NAZWA as SortExpression, the same value as column 1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control146() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = CType(New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control147), Nothing), ITemplate)
            field.SortExpression = "NAZWA"
            field.HeaderText = "Nazwa"
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Bound column for INDEKS_KATALOGOWY. The same field is also the tenth data key, so its
        ''' value is available through DataKeys as well as through the cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control151() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "INDEKS_KATALOGOWY"
            field.HeaderText = "Indeks kat."
            field.SortExpression = "INDEKS_KATALOGOWY"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control152() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "INDEKS_HANDLOWY"
            field.HeaderText = "Indeks handl."
            field.SortExpression = "INDEKS_HANDLOWY"
            Return field
        End Function

        ''' <summary>
        ''' Header image for column 6, with a tooltip. Its ImageUrl is rooted with ~, so it resolves
        ''' the same way in every row header.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control155() As WebControls.Image
            Dim ctrl As WebControls.Image = New WebControls.Image()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ToolTip = "Nowość"
            ctrl.ImageUrl = "~/Obrazki/new.gif"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control154(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control155())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Per-row checkbox cbNowosc. Its Checked value is not bound in the template. CZY_NOWOSC
        ''' and NOWOSC_DO can be read per row through DataKeys.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control157() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbNowosc"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control156(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control157())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Column 6. The header comes from a plain CompiledTemplateBuilder, because headers are not
        ''' data-bound. The item template is bindable but has no extraction method.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control153() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control154)), ITemplate)
            field.ItemTemplate = CType(New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control156), Nothing), ITemplate)
            field.HeaderImageUrl = "~/Obrazki/new.gif"
            Return field
        End Function

        ''' <summary>
        ''' Header label for column 7, showing "P/W" with a longer tooltip.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control160() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "P/W"
            ctrl.ToolTip = "Promocja/Wyprzedaż"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control159(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control160())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' First entry of the per-row dlPW list. No item is marked Selected, so each new list shows
        ''' P until code picks another entry.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control164() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "P"
            item.Value = "P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control165() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "W"
            item.Value = "W"
            Return item
        End Function

        ''' <summary>
        ''' Adds P then W. These two values are the whole list, and SelectedValue of any row's dlPW
        ''' is one of them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control163(ByVal __ctrl As ListItemCollection)
            __ctrl.Add(Me.__BuildControl__control164())
            __ctrl.Add(Me.__BuildControl__control165())
        End Sub

        ''' <summary>
        ''' Per-row drop-down dlPW, created fresh by the template for each row. It has no
        ''' AutoPostBack, so changes arrive only with a later submit such as bZapisz.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control162() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlPW"
            Me.__BuildControl__control163(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control161(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control162())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control158() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control159)), ITemplate)
            field.ItemTemplate = CType(New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control161), Nothing), ITemplate)
            Return field
        End Function

        ''' <summary>
        ''' Bound column for JEST_ZDJECIE, rendered as text with the header Foto.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control166() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "JEST_ZDJECIE"
            field.HeaderText = "Foto"
            field.SortExpression = "JEST_ZDJECIE"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control169() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label5"
            ctrl.Text = "Dost."
            ctrl.ToolTip = "Zawsze dostępny"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control168(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control169())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        ''' <summary>
        ''' Per-row checkbox cbDostepny. It is unbound, and the matching value ZAWSZE_DOSTEPNY is
        ''' one of the grid's data keys.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control171() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbDostepny"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control170(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control171())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control167() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control168)), ITemplate)
            field.ItemTemplate = CType(New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control170), Nothing), ITemplate)
            Return field
        End Function

        ''' <summary>
        ''' Per-row drop-down PoziomCeny with no items. It renders empty unless code adds entries to
        ''' each row's instance after the template creates it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control174() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PoziomCeny"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control173(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControl__control174())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control172() As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = CType(New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control173), Nothing), ITemplate)
            field.HeaderText = "Wybór ceny"
            Return field
        End Function

        ''' <summary>
        ''' Hidden bound column for CZY_NOWOSC with an empty header. It has a SortExpression, but
        ''' its header is not rendered, so users cannot click it to sort.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control175() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "CZY_NOWOSC"
            field.HeaderText = ""
            field.SortExpression = "CZY_NOWOSC"
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' Adds the twelve columns, and their order is what row.Cells(i) depends on. 0 is
        ''' RowLevelCheckBox, 1 NAZWA, 2 NAZWA2, 3 the hidden name/tbLink template, 4
        ''' INDEKS_KATALOGOWY, 5 INDEKS_HANDLOWY, 6 cbNowosc, 7 dlPW, 8 JEST_ZDJECIE, 9 cbDostepny,
        ''' 10 PoziomCeny and 11 the hidden CZY_NOWOSC.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control140(ByVal __ctrl As DataControlFieldCollection)
            __ctrl.Add(Me.__BuildControl__control141())
            __ctrl.Add(Me.__BuildControl__control144())
            __ctrl.Add(Me.__BuildControl__control145())
            __ctrl.Add(Me.__BuildControl__control146())
            __ctrl.Add(Me.__BuildControl__control151())
            __ctrl.Add(Me.__BuildControl__control152())
            __ctrl.Add(Me.__BuildControl__control153())
            __ctrl.Add(Me.__BuildControl__control158())
            __ctrl.Add(Me.__BuildControl__control166())
            __ctrl.Add(Me.__BuildControl__control167())
            __ctrl.Add(Me.__BuildControl__control172())
            __ctrl.Add(Me.__BuildControl__control175())
        End Sub

        ''' <summary>
        ''' Builds the grid: no grid lines, alternating rows and header in Gainsboro, sorting on,
        ''' paging off. Because AutoGenerateColumns is False, only the twelve fields added through
        ''' control140 appear.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgvArtykuly() As GridView
            Dim ctrl As GridView = New GridView()
            Me.gvArtykuly = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "gvArtykuly"
            ctrl.GridLines = GridLines.None
            ctrl.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
            ctrl.CssClass = "Grid"
            ctrl.AllowPaging = False
            ctrl.AllowSorting = True
            ctrl.AutoGenerateColumns = False
            ' Upper bound 9 gives ten key names. Each must exist in the bound data, or binding
            ' throws. The grid keeps these values per row across postbacks in DataKeys, so values
            ' such as ID_CENY_SKLEP or RODZAJ_PROMOCJI can be read after a postback without
            ' binding again.
            Dim keyNames As String() = New String(9) {}
            keyNames(0) = "ID_ARTYKULU"
            keyNames(1) = "ID_ARTYKULU_SKLEP"
            keyNames(2) = "ID_CENY_SKLEP"
            keyNames(3) = "ID_CENY_DOM"
            keyNames(4) = "CZY_NOWOSC"
            keyNames(5) = "NOWOSC_DO"
            keyNames(6) = "CZY_PROMOCJA"
            keyNames(7) = "RODZAJ_PROMOCJI"
            keyNames(8) = "ZAWSZE_DOSTEPNY"
            keyNames(9) = "INDEKS_KATALOGOWY"
            ctrl.DataKeyNames = keyNames
            Me.__BuildControl__control139(ctrl.PagerStyle)
            Me.__BuildControl__control140(ctrl.Columns)
            ' Removing the handler before adding it leaves exactly one Sorting subscription, even
            ' if this builder runs again on the same instance. RemoveHandler for a handler that is
            ' not attached does nothing.
            RemoveHandler ctrl.Sorting, AddressOf Me.gvArtykuly_Sorting
            AddHandler ctrl.Sorting, AddressOf Me.gvArtykuly_Sorting
            Return ctrl
        End Function

        ''' <summary>
        ''' Error label with CSS class error. It sits right after the grid in the same cell and
        ''' starts empty.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllError() As Label
            Dim ctrl As Label = New Label()
            Me.lError = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lError"
            ctrl.Text = ""
            ctrl.CssClass = "error"
            Return ctrl
        End Function

        ''' <summary>
        ''' Top-aligned cell holding the grid, lError and the anchor alError, in that order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control138() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.VerticalAlign = VerticalAlign.Top
            Dim child As GridView = Me.__BuildControlgvArtykuly()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.__BuildControllError())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <a name=""alError""></a>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control137(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control138())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control136() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control137(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control178() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control177(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control178())
        End Sub

        ''' <summary>
        ''' A 5-pixel spacer row between the grid block and the pager row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control176() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(5, UnitType.Pixel)
            Me.__BuildControl__control177(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Leading "..." link with CommandName WczesniejszeStrony. A LinkButton raises Command with
        ''' its CommandName on click, so one handler can tell this link apart from lb1 to lb10
        ''' (ZmianaStrony) and lb11 (DalszeStrony).
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllb0() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb0 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb0"
            ctrl.CommandName = "WczesniejszeStrony"
            ' Like the other pager links, it calls showProgress() before posting back, so the
            ' progress box covers the wait for the next set of rows.
            ctrl.OnClientClick = "showProgress();"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("..."))
            Return ctrl
        End Function

        ''' <summary>
        ''' Label with two spaces as its text, written after lb0. Each pager link is followed by
        ''' such a label, and each label has a field, so code can change its text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLab0() As Label
            Dim ctrl As Label = New Label()
            Me.Lab0 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab0"
            ctrl.Text = "  "
            Return ctrl
        End Function

        ''' <summary>
        ''' lb1 to lb10 share CommandName ZmianaStrony and are given no text. A LinkButton without
        ''' text renders as an empty anchor, so these links show nothing until code sets their Text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllb1() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb1"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        ''' <summary>
        ''' The field and ID are spelled lab1 in lowercase, unlike Lab0 and Lab2 to Lab10. Visual
        ''' Basic names ignore case, but the rendered client id uses the exact string "lab1".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllab1() As Label
            Dim ctrl As Label = New Label()
            Me.lab1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lab1"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb2() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb2"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab2() As Label
            Dim ctrl As Label = New Label()
            Me.Lab2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab2"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb3() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb3"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab3() As Label
            Dim ctrl As Label = New Label()
            Me.Lab3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab3"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb4() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb4"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab4() As Label
            Dim ctrl As Label = New Label()
            Me.Lab4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab4"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb5() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb5"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab5() As Label
            Dim ctrl As Label = New Label()
            Me.Lab5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab5"
            ctrl.Text = "  "
            Return ctrl
        End Function

        ''' <summary>
        ''' lb6, configured like lb1 to lb5. Any code that loops over the ten middle links has to
        ''' cover lb1 through lb10.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllb6() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb6"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab6() As Label
            Dim ctrl As Label = New Label()
            Me.Lab6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab6"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb7() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb7"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab7() As Label
            Dim ctrl As Label = New Label()
            Me.Lab7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab7"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb8() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb8"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab8() As Label
            Dim ctrl As Label = New Label()
            Me.Lab8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab8"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb9() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb9"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab9() As Label
            Dim ctrl As Label = New Label()
            Me.Lab9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab9"
            ctrl.Text = "  "
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllb10() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb10"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLab10() As Label
            Dim ctrl As Label = New Label()
            Me.Lab10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab10"
            ctrl.Text = "  "
            Return ctrl
        End Function

        ''' <summary>
        ''' Trailing "..." link with CommandName DalszeStrony, the counterpart of lb0 at the other
        ''' end of the pager.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllb11() As LinkButton
            Dim ctrl As LinkButton = New LinkButton()
            Me.lb11 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb11"
            ctrl.CommandName = "DalszeStrony"
            ctrl.OnClientClick = "showProgress();"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("..."))
            Return ctrl
        End Function

        ''' <summary>
        ''' Pager cell spanning two columns. It interleaves 12 links and 11 labels as lb0, Lab0,
        ''' lb1, lab1, and so on up to lb10, Lab10, then lb11, with a non-breaking-space literal
        ''' after every label.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltcPager() As TableCell
            Dim ctrl As TableCell = New TableCell()
            Me.tcPager = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            ctrl.ID = "tcPager"
            Dim child As LinkButton = Me.__BuildControllb0()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.__BuildControlLab0())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb1())
            parser.AddParsedSubObject(Me.__BuildControllab1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb2())
            parser.AddParsedSubObject(Me.__BuildControlLab2())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb3())
            parser.AddParsedSubObject(Me.__BuildControlLab3())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb4())
            parser.AddParsedSubObject(Me.__BuildControlLab4())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb5())
            parser.AddParsedSubObject(Me.__BuildControlLab5())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb6())
            parser.AddParsedSubObject(Me.__BuildControlLab6())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb7())
            parser.AddParsedSubObject(Me.__BuildControlLab7())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb8())
            parser.AddParsedSubObject(Me.__BuildControlLab8())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb9())
            parser.AddParsedSubObject(Me.__BuildControlLab9())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb10())
            parser.AddParsedSubObject(Me.__BuildControlLab10())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControllb11())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control180(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControltcPager())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control179() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control180(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Empty label written after the literal "Wybranych artykułów:". Code is expected to set it
        ''' to a count.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllCount() As Label
            Dim ctrl As Label = New Label()
            Me.lCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lCount"
            ctrl.Text = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control183() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = ctrl
            ' Fixed prefix literal. Only lCount, which follows it, can change at run time.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Wybranych artykułów: "))
            parser.AddParsedSubObject(Me.__BuildControllCount())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control182(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control183())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control181() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control182(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Save button that runs showProgress() before posting back, like the pager links and the
        ''' operation buttons.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbZapisz() As Button
            Dim ctrl As Button = New Button()
            Me.bZapisz = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bZapisz"
            ctrl.Text = "Zapisz zmiany"
            ctrl.CssClass = "but1"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        ''' <summary>
        ''' Right-aligned cell spanning two columns, holding only bZapisz.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control186() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            ctrl.HorizontalAlign = HorizontalAlign.Right
            Dim child As Button = Me.__BuildControlbZapisz()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control185(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control186())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control184() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control185(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Right panel rows from top to bottom: selection buttons, 10-pixel spacer, grid with
        ''' lError, 5-pixel spacer, pager, count, save button.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control129(ByVal __ctrl As TableRowCollection)
            __ctrl.Add(Me.__BuildControl__control130())
            __ctrl.Add(Me.__BuildControl__control133())
            __ctrl.Add(Me.__BuildControl__control136())
            __ctrl.Add(Me.__BuildControl__control176())
            __ctrl.Add(Me.__BuildControl__control179())
            __ctrl.Add(Me.__BuildControl__control181())
            __ctrl.Add(Me.__BuildControl__control184())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As Table
            Dim ctrl As Table = New Table()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control129(ctrl.Rows)
            Return ctrl
        End Function

        ''' <summary>
        ''' Right column of the main row: 700 pixels wide and top-aligned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Width = New Unit(700, UnitType.Pixel)
            ctrl.VerticalAlign = VerticalAlign.Top
            Dim child As Table = Me.__BuildControl__control128()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(child)
            Return ctrl
        End Function

        ''' <summary>
        ''' Adds the left and right columns. Their widths, 280 + 700, give 980 pixels, the width set
        ''' on Table3. The browser adds Table3's CellSpacing of 3 between and around the cells.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control23())
            __ctrl.Add(Me.__BuildControl__control127())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control22(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control189() As TableCell
            Dim ctrl As TableCell = New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control188(ByVal __ctrl As TableCellCollection)
            __ctrl.Add(Me.__BuildControl__control189())
        End Sub

        ''' <summary>
        ''' Last row of Table3: a 20-pixel spacer spanning both columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control187() As TableRow
            Dim ctrl As TableRow = New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(20, UnitType.Pixel)
            Me.__BuildControl__control188(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The seven rows of Table3 in order: 15-pixel spacer, heading, intro text, TableRow1 with
        ''' lBledneCeny, 15-pixel spacer, the main two-column row, and the 20-pixel spacer.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As TableRowCollection)
            __ctrl.Add(Me.__BuildControl__control7())
            __ctrl.Add(Me.__BuildControl__control10())
            __ctrl.Add(Me.__BuildControl__control13())
            __ctrl.Add(Me.__BuildControlTableRow1())
            __ctrl.Add(Me.__BuildControl__control18())
            __ctrl.Add(Me.__BuildControl__control21())
            __ctrl.Add(Me.__BuildControl__control187())
        End Sub

        ''' <summary>
        ''' Main layout table: 980 pixels wide, centred, no border, cell spacing 3, cell padding 0,
        ''' CSS class tabMain. It becomes the second child of the content container, which
        ''' __RenderContent1 renders as Controls(1).
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTable3() As Table
            Dim ctrl As Table = New Table()
            Me.Table3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table3"
            ctrl.CssClass = "tabMain"
            ctrl.HorizontalAlign = HorizontalAlign.Center
            ctrl.Width = New Unit(980, UnitType.Pixel)
            ctrl.BorderWidth = New Unit(0, UnitType.Pixel)
            ctrl.CellSpacing = 3
            ctrl.CellPadding = 0
            Me.__BuildControl__control6(ctrl.Rows)
            Return ctrl
        End Function

        ''' <summary>
        ''' Template build method for the AdminContent region. It adds Table2 and then Table3 to the
        ''' container and hands the container's rendering to __RenderContent1. That child order
        ''' fixes Controls(0) and Controls(1) in the renderer, so inserting another child first
        ''' would make the renderer output the wrong controls.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim child As Table = Me.__BuildControlTable2()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(child)
            parser.AddParsedSubObject(Me.__BuildControlTable3())
            ' With a render delegate set, the container no longer renders its children by itself;
            ' only what __RenderContent1 writes reaches the output. A child added here but not
            ' rendered there would be silently dropped.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent1))
        End Sub

        ''' <summary>
        ''' Writes the region in this order: resource text, Image1.ClientID inside inline script,
        ''' more script, the client id again, resource text, Table2, resource text, Table3, and two
        ''' line breaks. WriteUTF8ResourceString copies a slice of the shared string resource
        ''' straight to the writer, so the static markup around the tables is not spelled out in
        ''' this class.
        ''' </summary>
        Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 2223, 1400, True)
            ' The ClientID carries the naming-container prefixes added by the master page and
            ' content region. The script needs it, rather than the plain ID "Image1", to find the
            ' element in the document.
            __w.Write(Me.Image1.ClientID)
            ' Script fragment. The leading quote and parenthesis close the argument opened just
            ' before the id, then it makes img visible. When divL exists, it shows divL as an
            ' absolutely positioned block and starts a timer. In Visual Basic the doubled quote in
            ' setTimeout(""document... becomes a single quote in the output.
            __w.Write("');" & vbCrLf & "img.style.visibility = 'visible';" & vbCrLf & vbCrLf & "if( divL != null )" & vbCrLf & "    {" & vbCrLf & "        divL.style.display = 'block';    " & vbCrLf & "        divL.style.visibility = 'visible';" & vbCrLf & "        divL.style.position='absolute';" & vbCrLf & "        setTimeout(""document.getElementById('")
            ' The id is written a second time, for the element lookup inside the timer's code
            ' string.
            __w.Write(Me.Image1.ClientID)
            Me.WriteUTF8ResourceString(__w, 3623, 369, True)
            ' Controls(0) is Table2, the progress box, because __BuildControlContent1 added it
            ' first.
            parameterContainer.Controls(0).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 3992, 380, True)
            ' Controls(1) is Table3, the whole visible layout, added second in
            ' __BuildControlContent1.
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf)
        End Sub

        ''' <summary>
        ''' Sets the master page and title, runs InitializeCulture so culture settings apply before
        ''' any content is built, and registers __BuildControlContent1 under the key AdminContent.
        ''' That key must equal the ID of a ContentPlaceHolder in Site1.Master, otherwise the master
        ''' page raises an error at run time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_artykuly_aspx)
            ' Setting MasterPageFile here, during FrameworkInitialize, is early enough, because
            ' the framework accepts changes to it only up to PreInit.
            __ctrl.MasterPageFile = "~/Admin/Site1.Master"
            __ctrl.Title = "Torravan - podłączanie  i obsługa artykułów"
            Me.InitializeCulture()
            ' CompiledTemplateBuilder defers the work. __BuildControlContent1 does not run now but
            ' when the master page instantiates the template inside its placeholder.
            Me.AddContentTemplate("AdminContent", CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)), ITemplate))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters here. The base initialisation runs first, then the string resource pointer
        ''' is set, then the tree is built, and finally the file dependencies are attached to the
        ''' response.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must come before __BuildControlTree, because control15 calls
            ' CreateResourceBasedLiteralControl while the tree is built, and __RenderContent1
            ' later reads the same resource.
            Me.SetStringResourcePointer(admin_artykuly_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the page file and master file as file dependencies of the response, so any
            ' cached copy of this output is tied to those two files.
            Me.AddWrappedFileDependencies(admin_artykuly_aspx.__fileDependencies)
        End Sub

        ''' <summary>
        ''' Fixed hash that identifies this page type to the framework. It is used when checking
        ''' posted view state, so changing it makes view state from pages rendered before the change
        ''' fail that check.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1017396057
        End Function

        ''' <summary>
        ''' Only forwards to the base class. The full page life cycle, including FrameworkInitialize
        ''' above and the handlers in torravan.Artykuly, runs inside MyBase.ProcessRequest.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
