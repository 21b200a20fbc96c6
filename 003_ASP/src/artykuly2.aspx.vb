Imports torravan
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Globalization

Namespace ASP
    ''' <summary>
    ''' Page class for ~/Admin/artykuly2.aspx that builds the markup's controls on top of Artykuly2.
    ''' IRequiresSessionState gives the page read and write access to session state.
    ''' </summary>
    Public Class admin_artykuly2_aspx
        Inherits torravan.Artykuly2
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' These shared fields live once per application domain. The first constructor call fills
        ''' them, and later instances reuse the dependency list.
        ''' </summary>
        Private Shared initialized As Boolean
        Private Shared fileDependencies As Object

        ''' <summary>
        ''' ASP.NET creates a new page instance for each request, so this constructor runs every
        ''' time. The virtual path is set first so the page knows its own location,
        ''' ~/Admin/artykuly2.aspx, which is also the first entry of the dependency list built
        ''' below.
        ''' </summary>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Admin/artykuly2.aspx"
            ' Only the first instance in the application domain enters this block. Every later
            ' instance skips it and reuses the shared fileDependencies value, so the dependency
            ' list is wrapped once rather than on every request.
            If Not initialized Then
                ' The array has two elements, indexes 0 and 1. Adding a third file means declaring
                ' dependencies(2).
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/artykuly2.aspx"
                dependencies(1) = "~/Admin/Site1.Master"
                ' A change to either the page markup or Site1.Master marks the compiled page as
                ' stale.
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set only after fileDependencies has been assigned. Within one call
                ' sequence, an instance that sees True therefore finds the wrapped list already in
                ' place.
                initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 is about 347 days (30000000 / 86400). It is
            ' set in the constructor, which runs for every request to this page.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Casts the request profile to DefaultProfile. A profile of another type throws
        ''' InvalidCastException here.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                ' The cast runs on every read and nothing is cached in this class, so each access
                ' reflects the profile attached to the current request's context.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False turns off name-based wiring of page events such as Page_Load. Every
        ''' handler must be attached explicitly, either with AddHandler as in this class or with a
        ''' Handles clause.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Casts the running application to _global_asax. Any other application type throws
        ''' InvalidCastException here.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Each builder stores the new control in the base-class field first, so the code-behind
        ''' reaches it by name. The skin is applied before explicit settings, so the values set
        ''' below take precedence.
        ''' </summary>
        Private Function BuildControlImage1() As WebControls.Image
            ' No width or height is set, so Image1 renders at the natural size of the GIF unless
            ' the skin or a CSS class changes it.
            Dim ctrl As New WebControls.Image()
            Image1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image1"
            ' The app-relative URL is resolved when the control renders. hideProgress later writes
            ' '../Obrazki/loading.gif' back into src, which names the same file because the page
            ' sits one folder down, in ~/Admin.
            ctrl.ImageUrl = "~/Obrazki/loading.gif"
            Return ctrl
        End Function

        ''' <summary>
        ''' The progress cell gets no ID and no page field, so code-behind cannot reach it by name.
        ''' It only frames the loading text and Image1, centred horizontally and vertically inside
        ''' Table2.
        ''' </summary>
        Private Function BuildControlProgressCell() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.VerticalAlign = VerticalAlign.Middle
            ctrl.HorizontalAlign = HorizontalAlign.Center
            ' The 1-pixel border is drawn around this cell, not around Table2 as a whole.
            ctrl.BorderWidth = New Unit(1.0, UnitType.Pixel)
            Dim parser As IParserAccessor = ctrl
            ' The opening <span> is written in this literal and closed in the literal after the
            ' image, so Image1 renders inside the span. Each literal is raw markup, so editing one
            ' half without the other leaves unbalanced HTML.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Przetwarzanie danych <br />" & vbCrLf & "        <span>" & vbCrLf & "         "))
            ' Calling the builder here also stores the image in the Image1 field. RenderContent2
            ' later reads Image1.ClientID from that field when it writes the script, so the image
            ' must be built before rendering starts.
            Dim image As WebControls.Image = BuildControlImage1()
            parser.AddParsedSubObject(image)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </span>" & vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Every Build...Cells and Build...Rows helper in this class works the same way. It builds
        ''' one child with its builder and adds it to the collection it is given, which is the
        ''' parent row's Cells or the parent table's Rows. To add a cell or row, add a builder call
        ''' here in display order.
        ''' </summary>
        Private Sub BuildControlProgressRowCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlProgressCell()
            cells.Add(cell)
        End Sub

        ''' <summary>
        ''' Rows and cells built without an ID, like this one, get no page field. They can be
        ''' reached only through their parent's Rows or Cells collection.
        ''' </summary>
        Private Function BuildControlProgressRow() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            BuildControlProgressRowCells(ctrl.Cells)
            Return ctrl
        End Function

        Private Sub BuildControlProgressTableRows(ByVal rows As TableRowCollection)
            Dim row As TableRow = BuildControlProgressRow()
            rows.Add(row)
        End Sub

        ''' <summary>
        ''' The processing box appears before the main table. showProgress targets its image through
        ''' Image1's ClientID.
        ''' </summary>
        Private Function BuildControlTable2() As Table
            ' Table2 is sized at a fixed 300 by 160 pixels and styled by the class "uprogress3".
            ' Nothing in this class hides or positions it, so where it appears and whether it
            ' shows is left to that CSS class and to code outside these builders.
            Dim ctrl As New Table()
            Table2 = ctrl
            ' TemplateControl is set explicitly only on the tables that sit at the top of a
            ' template: Table2 and Table3 in the content template, and Table112 in the grid's item
            ' template. This ties each of them to this page as the template that owns them.
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table2"
            ctrl.Width = New Unit(300.0, UnitType.Pixel)
            ctrl.Height = New Unit(160.0, UnitType.Pixel)
            ctrl.CssClass = "uprogress3"
            BuildControlProgressTableRows(ctrl.Rows)
            Return ctrl
        End Function

        ''' <summary>
        ''' An empty cell spanning both columns. Together with the 15-pixel height of TableRow111,
        ''' it forms the spacer at the very top of Table3.
        ''' </summary>
        Private Function BuildControlTableCell12() As TableCell
            Dim ctrl As New TableCell()
            TableCell12 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell12"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        Private Sub BuildControlTableRow111Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell12()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow111() As TableRow
            Dim ctrl As New TableRow()
            TableRow111 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow111"
            ctrl.Height = New Unit(15.0, UnitType.Pixel)
            BuildControlTableRow111Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControlTableCell21() As TableCell
            Dim ctrl As New TableCell()
            TableCell21 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell21"
            ctrl.ColumnSpan = 2
            ' "text16b" styles the section heading. The heading text is raw markup inside a
            ' LiteralControl, so it reaches the browser without HTML encoding.
            ctrl.CssClass = "text16b"
            Dim parser As IParserAccessor = ctrl
            ' The tabs and line breaks around the words come from the markup layout. The browser
            ' collapses them to single spaces, so only the heading text is visible.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Obsługa artykułów w drzewku          " & vbCrLf & vbTab & "        "))
            Return ctrl
        End Function

        Private Sub BuildControlTableRow121Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell21()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow121() As TableRow
            Dim ctrl As New TableRow()
            TableRow121 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow121"
            BuildControlTableRow121Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControlTableCell31() As TableCell
            Dim ctrl As New TableCell()
            TableCell31 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell31"
            ctrl.ColumnSpan = 2
            ctrl.CssClass = "text11"
            Dim parser As IParserAccessor = ctrl
            ' The notice is one LiteralControl made of concatenated pieces and written out as raw
            ' HTML. Inside a VB string a doubled quote stands for one, so ""Kategorie"" reaches
            ' the browser as the word in plain quotes. The &nbsp; and &quot; entities pass through
            ' unchanged and are decoded by the browser.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "Ze względu na wydajność aplikacji &nbsp;nie jest możliwe pobieranie wszystkich artykułów z kategorii, " & vbCrLf &
                "            co zawiera artykuły wcześniej dla nich ustawione, na zakładce 8 ""Kategorie"" w edytorze " & vbCrLf &
                "            tekstowym. Możliwe jest jedynie ustawianie kategorii z poziomu kolejnego drzewka, " & vbCrLf &
                "            po wcześniejszym wyszukaniu artykułów do &quot;przepisania&quot; w tabeli, co znacznie zmniejsza " & vbCrLf &
                "            obciążenie serwera. Po za tym, opierając się na wielu ostatnich acz błachych przypadkach " & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & "wiem, że przez przypadek na pewno możecie mi drzewko zepsuć. Tabela daje natomiast możliwość" & vbCrLf &
                vbTab & vbTab & vbTab & "zobaczenia wszystkich artykułów i sprawdzenie, gdzie faktycznie stał REBOK111 z 19 marca" & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & "2009 roku." & vbCrLf & "            "))
            Return ctrl
        End Function

        Private Sub BuildControlTableRow3Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell31()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow3() As TableRow
            Dim ctrl As New TableRow()
            TableRow3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow3"
            BuildControlTableRow3Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Another empty cell spanning both columns. TableRow5 gives it a 15-pixel height, which
        ''' separates the notice from the two-column working area.
        ''' </summary>
        Private Function BuildControlTableCell4() As TableCell
            Dim ctrl As New TableCell()
            TableCell4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell4"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        Private Sub BuildControlTableRow5Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell4()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow5() As TableRow
            Dim ctrl As New TableRow()
            TableRow5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow5"
            ctrl.Height = New Unit(15.0, UnitType.Pixel)
            BuildControlTableRow5Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControlTableCell6() As TableCell
            Dim ctrl As New TableCell()
            TableCell6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell6"
            ' The "tytul" class styles the "Filtrowanie" heading that opens the left column.
            ctrl.CssClass = "tytul"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Filtrowanie"))
            Return ctrl
        End Function

        Private Sub BuildControlTableRow7Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell6()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow7() As TableRow
            Dim ctrl As New TableRow()
            TableRow7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow7"
            BuildControlTableRow7Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' TableCell7 with TableRow8 only adds a 5-pixel gap under the heading. The same empty-cell
        ''' pattern gives a 5-pixel gap in TableRow11 and 10-pixel gaps in TableRow16 and
        ''' TableRow18.
        ''' </summary>
        Private Function BuildControlTableCell7() As TableCell
            Dim ctrl As New TableCell()
            TableCell7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell7"
            Return ctrl
        End Function

        Private Sub BuildControlTableRow8Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell7()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow8() As TableRow
            Dim ctrl As New TableRow()
            TableRow8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow8"
            ctrl.Height = New Unit(5.0, UnitType.Pixel)
            BuildControlTableRow8Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' A Label renders its Text inside a span, so "Wybór magazynu:" appears as plain text
        ''' styled by the enclosing cell's "text11b" class. The text is fixed here, but because the
        ''' label is also stored in the Label1 page field, code-behind can replace it by name.
        ''' </summary>
        Private Function BuildControlLabel1() As Label
            Dim ctrl As New Label()
            Label1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Wybór magazynu:"
            Return ctrl
        End Function

        Private Function BuildControlTableCell8() As TableCell
            Dim ctrl As New TableCell()
            TableCell8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell8"
            ctrl.CssClass = "text11b"
            Dim label As Label = BuildControlLabel1()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(label)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow9Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell8()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow9() As TableRow
            Dim ctrl As New TableRow()
            TableRow9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow9"
            BuildControlTableRow9Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The list is created with no items, so its warehouse entries must be added by code before
        ''' the user can choose one. No SelectedIndexChanged handler is attached here, and automatic
        ''' event wiring is off, so any reaction to the automatic postback must be wired explicitly.
        ''' </summary>
        Private Function BuildControldlMagazyny() As DropDownList
            Dim ctrl As New DropDownList()
            dlMagazyny = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlMagazyny"
            ' Changing the warehouse posts back at once.
            ctrl.AutoPostBack = True
            ctrl.CssClass = "ddlist1"
            Return ctrl
        End Function

        Private Function BuildControlTableCell9() As TableCell
            Dim ctrl As New TableCell()
            TableCell9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell9"
            Dim list As DropDownList = BuildControldlMagazyny()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(list)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow10Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell9()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow10() As TableRow
            Dim ctrl As New TableRow()
            TableRow10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow10"
            BuildControlTableRow10Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControlTableCell10() As TableCell
            Dim ctrl As New TableCell()
            TableCell10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell10"
            Return ctrl
        End Function

        Private Sub BuildControlTableRow11Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell10()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow11() As TableRow
            Dim ctrl As New TableRow()
            TableRow11 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow11"
            ctrl.Height = New Unit(5.0, UnitType.Pixel)
            BuildControlTableRow11Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' lSzukajPo labels the search-field list in the next row. It uses the same bold "text11b"
        ''' cell style as the warehouse label.
        ''' </summary>
        Private Function BuildControllSzukajPo() As Label
            Dim ctrl As New Label()
            lSzukajPo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lSzukajPo"
            ctrl.Text = "Wyszukaj według:"
            Return ctrl
        End Function

        Private Function BuildControlTableCell11() As TableCell
            Dim ctrl As New TableCell()
            TableCell11 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell11"
            ctrl.CssClass = "text11b"
            Dim label As Label = BuildControllSzukajPo()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(label)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow12Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell11()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow12() As TableRow
            Dim ctrl As New TableRow()
            TableRow12 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow12"
            BuildControlTableRow12Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Like dlMagazyny, this list is built with no items, so the search fields it offers must
        ''' be added by code.
        ''' </summary>
        Private Function BuildControldlSzukajPo() As DropDownList
            Dim ctrl As New DropDownList()
            dlSzukajPo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ' This list has no AutoPostBack, so a new search field takes effect only on the next
            ' postback, such as the search button.
            ctrl.ID = "dlSzukajPo"
            ctrl.CssClass = "ddlist1"
            Return ctrl
        End Function

        Private Function BuildControlTableCell1234() As TableCell
            Dim ctrl As New TableCell()
            TableCell1234 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell1234"
            Dim list As DropDownList = BuildControldlSzukajPo()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(list)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow13Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell1234()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow13() As TableRow
            Dim ctrl As New TableRow()
            TableRow13 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow13"
            BuildControlTableRow13Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Text typed here is posted with the form. It is read back on the postback raised by
        ''' bWyszukaj, either by a click or by Enter through panel1.
        ''' </summary>
        Private Function BuildControltbWyszukaj() As TextBox
            Dim ctrl As New TextBox()
            tbWyszukaj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tbWyszukaj"
            ctrl.CssClass = "textBoxText"
            ' MaxLength only limits typing in the browser. Posted text can still be longer than 50
            ' characters.
            ctrl.MaxLength = 50
            ' The 135-pixel box and the "Szukaj" button share one cell of the left column, which
            ' TableCell5 holds to 280 pixels.
            ctrl.Width = New Unit(135.0, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' No Click handler is attached in this builder. The button still posts the form, but
        ''' because automatic event wiring is off, search logic runs only if a handler is wired
        ''' explicitly.
        ''' </summary>
        Private Function BuildControlbWyszukaj() As Button
            Dim ctrl As New Button()
            bWyszukaj = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "bWyszukaj"
            ctrl.Text = "Szukaj"
            ctrl.CssClass = "but1"
            ' Unlike the pager links, the search button runs no showProgress script, so no loading
            ' image appears during a search.
            ctrl.OnClientClick = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' The panel groups the text box and the button, so its DefaultButton applies only while
        ''' focus is inside the panel. Enter pressed elsewhere on the page is not redirected to
        ''' bWyszukaj.
        ''' </summary>
        Private Function BuildControlpanel1() As Panel
            Dim ctrl As New Panel()
            panel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "panel1"
            ' Pressing Enter in the text box submits bWyszukaj. The value must equal the button's
            ' ID, so renaming the button breaks Enter-to-search.
            ctrl.DefaultButton = "bWyszukaj"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "    "))
            Dim textBox As TextBox = BuildControltbWyszukaj()
            parser.AddParsedSubObject(textBox)
            ' The &nbsp; keeps a fixed, non-collapsing space between the text box and the button.
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab & vbTab & "    "))
            Dim button As Button = BuildControlbWyszukaj()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbTab & vbTab & "    "))
            Return ctrl
        End Function

        Private Function BuildControlTableCell13() As TableCell
            Dim ctrl As New TableCell()
            TableCell13 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell13"
            Dim panel As Panel = BuildControlpanel1()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(panel)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow14Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell13()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow14() As TableRow
            Dim ctrl As New TableRow()
            TableRow14 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow14"
            BuildControlTableRow14Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The list posts back the short values W, F, NF, P, D and DP, not the texts. Changing a
        ''' value changes what the server receives for that filter.
        ''' </summary>
        Private Function BuildControlItemAll() As ListItem
            ' Each item builder creates a fresh ListItem. Its Text is shown to the user and its
            ' Value is posted back. Only this first item is marked Selected, so exactly one item
            ' starts selected.
            Dim item As New ListItem()
            item.Text = "Wszystko"
            item.Value = "W"
            ' With "W" preselected, the first load shows the whole list unfiltered.
            item.Selected = True
            Return item
        End Function

        Private Function BuildControlItemWithPhotos() As ListItem
            Dim item As New ListItem()
            item.Text = "Tylko ze zdjęciami"
            item.Value = "F"
            Return item
        End Function

        Private Function BuildControlItemWithoutPhotos() As ListItem
            Dim item As New ListItem()
            item.Text = "Tylko bez zdjęć"
            item.Value = "NF"
            Return item
        End Function

        Private Function BuildControlItemPromotions() As ListItem
            Dim item As New ListItem()
            item.Text = "Tylko promocje"
            item.Value = "P"
            Return item
        End Function

        Private Function BuildControlItemAlwaysAvailable() As ListItem
            Dim item As New ListItem()
            item.Text = "Tylko zawsze dostępne"
            item.Value = "D"
            Return item
        End Function

        Private Function BuildControlItemConnected() As ListItem
            Dim item As New ListItem()
            item.Text = "Tylko podłączone"
            item.Value = "DP"
            Return item
        End Function

        ''' <summary>
        ''' Items are added in this order, so "W" is at index 0 and "DP" at index 5. Code that reads
        ''' SelectedIndex instead of SelectedValue depends on this order staying fixed.
        ''' </summary>
        Private Sub BuildControlDlPokazItems(ByVal items As ListItemCollection)
            Dim itemAll As ListItem = BuildControlItemAll()
            items.Add(itemAll)
            Dim itemWithPhotos As ListItem = BuildControlItemWithPhotos()
            items.Add(itemWithPhotos)
            Dim itemWithoutPhotos As ListItem = BuildControlItemWithoutPhotos()
            items.Add(itemWithoutPhotos)
            Dim itemPromotions As ListItem = BuildControlItemPromotions()
            items.Add(itemPromotions)
            Dim itemAlwaysAvailable As ListItem = BuildControlItemAlwaysAvailable()
            items.Add(itemAlwaysAvailable)
            Dim itemConnected As ListItem = BuildControlItemConnected()
            items.Add(itemConnected)
        End Sub

        ''' <summary>
        ''' On a postback, the list restores the user's choice from the posted form value, so "W" is
        ''' the selection only until the user picks another filter. Like the other lists, it has no
        ''' change handler attached in this builder.
        ''' </summary>
        Private Function BuildControldlPokaz() As DropDownList
            Dim ctrl As New DropDownList()
            dlPokaz = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "dlPokaz"
            ' Picking a filter posts back at once, with no search click needed.
            ctrl.AutoPostBack = True
            ctrl.CssClass = "ddlist1"
            BuildControlDlPokazItems(ctrl.Items)
            Return ctrl
        End Function

        Private Function BuildControlTableCell14() As TableCell
            Dim ctrl As New TableCell()
            TableCell14 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell14"
            Dim parser As IParserAccessor = ctrl
            ' "Pokaż" is raw text written before the list in the same cell, not a Label control,
            ' so code cannot change it by name.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    Pokaż &nbsp;" & vbCrLf & "        "))
            Dim list As DropDownList = BuildControldlPokaz()
            parser.AddParsedSubObject(list)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow15Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell14()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow15() As TableRow
            Dim ctrl As New TableRow()
            TableRow15 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow15"
            BuildControlTableRow15Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControlTableCell15() As TableCell
            Dim ctrl As New TableCell()
            TableCell15 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell15"
            Return ctrl
        End Function

        Private Sub BuildControlTableRow16Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell15()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow16() As TableRow
            Dim ctrl As New TableRow()
            TableRow16 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow16"
            ctrl.Height = New Unit(10.0, UnitType.Pixel)
            BuildControlTableRow16Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The category tree shows checkboxes on every node, roots included. With client script
        ''' off, expanding or collapsing a node needs a round trip.
        ''' </summary>
        Private Function BuildControltvKategorie() As TreeView
            ' The tree is built with no nodes, so they must be added by code. Once added, the
            ' TreeView keeps its nodes across postbacks in view state.
            Dim ctrl As New TreeView()
            tvKategorie = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "tvKategorie"
            ' ShowLines draws the connecting lines between parent and child nodes. NodeWrap lets
            ' long category names wrap inside the narrow left column instead of widening it.
            ctrl.ShowLines = True
            ' With PopulateNodesFromClient False, a node marked for on-demand population is filled
            ' through the TreeNodePopulate event on a full postback, not through a client
            ' callback.
            ctrl.PopulateNodesFromClient = False
            ctrl.NodeWrap = True
            ' TreeNodeTypes.All puts checkboxes on root, parent and leaf nodes alike, so the
            ' check-changed handler can receive a node at any depth.
            ctrl.ShowCheckBoxes = TreeNodeTypes.All
            ' A selected node gets "selnode" through SelectedNodeStyle on top of the "node" class
            ' that NodeStyle gives every node.
            ctrl.SelectedNodeStyle.CssClass = "selnode"
            ctrl.NodeStyle.CssClass = "node"
            ' With EnableClientScript False, nodes are expanded and collapsed on the server, which
            ' is consistent with PopulateNodesFromClient being False.
            ctrl.EnableClientScript = False
            ' Checking a box does not post back by itself. TreeNodeCheckChanged fires on the next
            ' postback from another control, once for each node that changed. Removing first keeps
            ' the handler from attaching twice.
            RemoveHandler ctrl.TreeNodeCheckChanged, AddressOf Me.tvKategorie_onTreeNodeCheckChanged
            AddHandler ctrl.TreeNodeCheckChanged, AddressOf Me.tvKategorie_onTreeNodeCheckChanged
            Return ctrl
        End Function

        Private Function BuildControlTableCell16() As TableCell
            Dim ctrl As New TableCell()
            TableCell16 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell16"
            ctrl.CssClass = "cellKat"
            Dim parser As IParserAccessor = ctrl
            ' The heading is bold raw markup. The tree follows the <br /> in the same cell, which
            ' is styled by "cellKat".
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <b>Kategorie artykułów</b><br />" & vbCrLf & "                    "))
            Dim tree As TreeView = BuildControltvKategorie()
            parser.AddParsedSubObject(tree)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow17Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell16()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow17() As TableRow
            Dim ctrl As New TableRow()
            TableRow17 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow17"
            BuildControlTableRow17Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControlTableCell17() As TableCell
            Dim ctrl As New TableCell()
            TableCell17 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell17"
            Return ctrl
        End Function

        Private Sub BuildControlTableRow18Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell17()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow18() As TableRow
            Dim ctrl As New TableRow()
            TableRow18 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow18"
            ctrl.Height = New Unit(10.0, UnitType.Pixel)
            BuildControlTableRow18Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControllinfoKat() As Label
            Dim ctrl As New Label()
            ' The text starts empty, so the label shows nothing until code sets a category
            ' message.
            linfoKat = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "linfoKat"
            ctrl.Text = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Neither this cell nor its row has an ID. Only the label and the named anchor inside are
        ''' addressed by name.
        ''' </summary>
        Private Function BuildControlInfoKatCell() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim label As Label = BuildControllinfoKat()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(label)
            ' The named anchor lets a URL fragment "#alinfoKat" scroll the page to the category
            ' message.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <a name=""alinfoKat""></a>" & vbCrLf & vbTab & "            "))
            Return ctrl
        End Function

        Private Sub BuildControlInfoKatRowCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlInfoKatCell()
            cells.Add(cell)
        End Sub

        Private Function BuildControlInfoKatRow() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            BuildControlInfoKatRowCells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' An unnamed, empty cell. With the 10-pixel height of its row, it closes the left column
        ''' under the category message.
        ''' </summary>
        Private Function BuildControlSpacerCell() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        Private Sub BuildControlSpacerRowCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlSpacerCell()
            cells.Add(cell)
        End Sub

        Private Function BuildControlSpacerRow() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(10.0, UnitType.Pixel)
            BuildControlSpacerRowCells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The order of rows here is the visual order of the left column, from the "Filtrowanie"
        ''' heading down to the spacer under the category message.
        ''' </summary>
        Private Sub BuildControlTable1Rows(ByVal rows As TableRowCollection)
            Dim row7 As TableRow = BuildControlTableRow7()
            rows.Add(row7)
            Dim row8 As TableRow = BuildControlTableRow8()
            rows.Add(row8)
            Dim row9 As TableRow = BuildControlTableRow9()
            rows.Add(row9)
            Dim row10 As TableRow = BuildControlTableRow10()
            rows.Add(row10)
            Dim row11 As TableRow = BuildControlTableRow11()
            rows.Add(row11)
            Dim row12 As TableRow = BuildControlTableRow12()
            rows.Add(row12)
            Dim row13 As TableRow = BuildControlTableRow13()
            rows.Add(row13)
            Dim row14 As TableRow = BuildControlTableRow14()
            rows.Add(row14)
            Dim row15 As TableRow = BuildControlTableRow15()
            rows.Add(row15)
            Dim row16 As TableRow = BuildControlTableRow16()
            rows.Add(row16)
            Dim row17 As TableRow = BuildControlTableRow17()
            rows.Add(row17)
            Dim row18 As TableRow = BuildControlTableRow18()
            rows.Add(row18)
            Dim infoKatRow As TableRow = BuildControlInfoKatRow()
            rows.Add(infoKatRow)
            Dim spacerRow As TableRow = BuildControlSpacerRow()
            rows.Add(spacerRow)
        End Sub

        ''' <summary>
        ''' Table1 has no width of its own. TableCell5 holds it in a 280-pixel, top-aligned column,
        ''' and it lays out the filters and the tree from top to bottom.
        ''' </summary>
        Private Function BuildControlTable1() As Table
            Dim ctrl As New Table()
            Table1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table1"
            BuildControlTable1Rows(ctrl.Rows)
            Return ctrl
        End Function

        Private Function BuildControlTableCell5() As TableCell
            Dim ctrl As New TableCell()
            TableCell5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell5"
            ctrl.Width = New Unit(280.0, UnitType.Pixel)
            ctrl.VerticalAlign = VerticalAlign.Top
            Dim table As Table = BuildControlTable1()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(table)
            Return ctrl
        End Function

        ''' <summary>
        ''' lTop is built with no text, so it renders as an empty span at the top of the right
        ''' column until code fills it.
        ''' </summary>
        Private Function BuildControllTop() As Label
            Dim ctrl As New Label()
            lTop = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lTop"
            Return ctrl
        End Function

        Private Function BuildControlTableCell23() As TableCell
            Dim ctrl As New TableCell()
            TableCell23 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell23"
            Dim label As Label = BuildControllTop()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(label)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow23Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell23()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow23() As TableRow
            Dim ctrl As New TableRow()
            TableRow23 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow23"
            BuildControlTableRow23Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The "error" class styles the message. Starting from an empty string means no error shows
        ''' on the first load.
        ''' </summary>
        Private Function BuildControllError() As Label
            Dim ctrl As New Label()
            lError = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lError"
            ctrl.Text = ""
            ctrl.CssClass = "error"
            Return ctrl
        End Function

        Private Function BuildControlTableCell24() As TableCell
            Dim ctrl As New TableCell()
            TableCell24 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell24"
            Dim label As Label = BuildControllError()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(label)
            ' The named anchor lets a URL fragment "#alError" scroll the page to the error label.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <a name=""alError""></a>" & vbCrLf & vbTab))
            Return ctrl
        End Function

        Private Sub BuildControlTableRow24Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell24()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow24() As TableRow
            Dim ctrl As New TableRow()
            TableRow24 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow24"
            ' A row height in HTML acts as a minimum, so the 10 pixels reserve space for the error
            ' row and a longer message simply makes the row taller.
            ctrl.Height = New Unit(10.0, UnitType.Pixel)
            BuildControlTableRow24Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Sub BuildControlGridPagerStyle(ByVal style As TableItemStyle)
            style.CssClass = "GridPager"
        End Sub

        ''' <summary>
        ''' Every second data row gets the "rowsColors" class, which gives the grid its striped
        ''' look. The header keeps the background colour set directly on the grid.
        ''' </summary>
        Private Sub BuildControlGridAlternatingRowStyle(ByVal style As TableItemStyle)
            style.CssClass = "rowsColors"
        End Sub

        ''' <summary>
        ''' The column still binds ID_ARTYKULU. Only its rendering is suppressed.
        ''' </summary>
        Private Function BuildControlIdColumn() As BoundField
            Dim field As New BoundField()
            field.DataField = "ID_ARTYKULU"
            field.HeaderText = "ID_ARTYKULU"
            field.SortExpression = "ID_ARTYKULU"
            ' The column is hidden, but the article id is still available per row through
            ' DataKeys, because ID_ARTYKULU is also the first key name.
            field.Visible = False
            Return field
        End Function

        ''' <summary>
        ''' The link has no CommandArgument, so a RowCommand raised by it carries an empty argument.
        ''' The row it came from has to be found through the command source's containing row.
        ''' </summary>
        Private Function BuildControlNameLink() As LinkButton
            Dim ctrl As New LinkButton()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lbNazwa"
            ' A click bubbles to gvArtykuly as a RowCommand with CommandName "Zaznacz". The grid
            ' handler tells actions apart by this exact string.
            ctrl.CommandName = "Zaznacz"
            ctrl.ToolTip = "Zaznacz"
            ' The template builds a new link for every data row, so this AddHandler runs once per
            ' row. Each link's DataBinding then fires when its own row binds.
            AddHandler ctrl.DataBinding, AddressOf NameLinkDataBinding
            Return ctrl
        End Function

        ''' <summary>
        ''' Me.Eval reads the data item of the row being bound, so it is valid only during
        ''' DataBinding. Convert.ToString turns a DBNull NAZWA into an empty string, which leaves an
        ''' empty link.
        ''' </summary>
        Public Sub NameLinkDataBinding(ByVal sender As Object, ByVal e As EventArgs)
            ' The handler is attached only to the link made by BuildControlNameLink, so the cast
            ' to LinkButton holds whenever it runs from that wiring.
            Dim target As LinkButton = CType(sender, LinkButton)
            ' Example: a row whose NAZWA is "ABC 123" produces a link reading "ABC 123".
            ' CurrentCulture, set up by InitializeCulture, matters only when NAZWA holds a value
            ' that is not already a string, such as a number.
            target.Text = Convert.ToString(Me.Eval("NAZWA"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' The cell and its row are unnamed. Only the lbNazwa link inside them carries an ID.
        ''' </summary>
        Private Function BuildControlNameCell() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim link As LinkButton = BuildControlNameLink()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(link)
            Return ctrl
        End Function

        Private Sub BuildControlNameRowCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlNameCell()
            cells.Add(cell)
        End Sub

        Private Function BuildControlNameRow() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            BuildControlNameRowCells(ctrl.Cells)
            Return ctrl
        End Function

        Private Sub BuildControlNameTableRows(ByVal rows As TableRowCollection)
            Dim row As TableRow = BuildControlNameRow()
            rows.Add(row)
        End Sub

        Private Function BuildControlNameTable() As Table
            Dim ctrl As New Table()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' At 100% width, the wrapper table stretches across the grid cell that holds it.
            ctrl.Width = New Unit(100.0, UnitType.Percentage)
            ' Every grid row creates its own copy of this table with ID "Table112". Each row is a
            ' naming container, so the rendered client ids stay unique.
            ctrl.ID = "Table112"
            ' Zero border, spacing and padding keep the wrapper table from adding space around the
            ' link, so the name column lines up with the plain bound columns.
            ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            ctrl.CellSpacing = 0
            ctrl.CellPadding = 0
            BuildControlNameTableRows(ctrl.Rows)
            Return ctrl
        End Function

        ''' <summary>
        ''' This method is called once per data row, with that row's cell as the container. The two
        ''' literals only carry the markup's whitespace around the wrapper table.
        ''' </summary>
        Private Sub BuildControlNameTemplate(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim table As Table = BuildControlNameTable()
            parser.AddParsedSubObject(table)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        Private Function BuildControlNameColumn() As TemplateField
            Dim field As New TemplateField()
            ' The template is instantiated once for every data row. The controls built by
            ' BuildControlNameTemplate are new for each row.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildControlNameTemplate), Nothing)
            field.HeaderText = "Nazwa artykułu"
            ' Sorting this column orders by NAZWA_DLUGA, while the link inside it shows NAZWA. The
            ' visible text and the sort order can therefore disagree.
            field.SortExpression = "NAZWA_DLUGA"
            Return field
        End Function

        ''' <summary>
        ''' NAZWA therefore appears twice in each row: as the link text in the template column and
        ''' as plain text here.
        ''' </summary>
        Private Function BuildControlNazwaColumn() As BoundField
            Dim field As New BoundField()
            field.DataField = "NAZWA"
            field.HeaderText = "Nazwa"
            field.SortExpression = "NAZWA"
            Return field
        End Function

        ''' <summary>
        ''' A null NAZWA2 renders as an empty cell, because no NullDisplayText is set.
        ''' </summary>
        Private Function BuildControlNazwa2Column() As BoundField
            Dim field As New BoundField()
            field.DataField = "NAZWA2"
            field.HeaderText = "Nazwa cd."
            field.SortExpression = "NAZWA2"
            Return field
        End Function

        Private Function BuildControlIndeksKatalogowyColumn() As BoundField
            Dim field As New BoundField()
            field.DataField = "INDEKS_KATALOGOWY"
            field.HeaderText = "Indeks kat."
            field.SortExpression = "INDEKS_KATALOGOWY"
            Return field
        End Function

        Private Function BuildControlIndeksHandlowyColumn() As BoundField
            Dim field As New BoundField()
            field.DataField = "INDEKS_HANDLOWY"
            field.HeaderText = "Indeks handl."
            field.SortExpression = "INDEKS_HANDLOWY"
            Return field
        End Function

        ''' <summary>
        ''' No DataFormatString is set, so the cell shows the stored value of JEST_ZDJECIE converted
        ''' to text, as it is.
        ''' </summary>
        Private Function BuildControlJestZdjecieColumn() As BoundField
            Dim field As New BoundField()
            field.DataField = "JEST_ZDJECIE"
            field.HeaderText = "Foto"
            field.SortExpression = "JEST_ZDJECIE"
            Return field
        End Function

        ''' <summary>
        ''' Columns are added left to right, so index 0 is the hidden ID column. Code that reads a
        ''' row's Cells by index must count that column even though it does not render.
        ''' </summary>
        Private Sub BuildControlGridColumns(ByVal columns As DataControlFieldCollection)
            Dim idColumn As BoundField = BuildControlIdColumn()
            columns.Add(idColumn)
            Dim nameColumn As TemplateField = BuildControlNameColumn()
            columns.Add(nameColumn)
            Dim nazwaColumn As BoundField = BuildControlNazwaColumn()
            columns.Add(nazwaColumn)
            Dim nazwa2Column As BoundField = BuildControlNazwa2Column()
            columns.Add(nazwa2Column)
            Dim indeksKatalogowyColumn As BoundField = BuildControlIndeksKatalogowyColumn()
            columns.Add(indeksKatalogowyColumn)
            Dim indeksHandlowyColumn As BoundField = BuildControlIndeksHandlowyColumn()
            columns.Add(indeksHandlowyColumn)
            Dim jestZdjecieColumn As BoundField = BuildControlJestZdjecieColumn()
            columns.Add(jestZdjecieColumn)
        End Sub

        Private Function BuildControlgvArtykuly() As GridView
            Dim ctrl As New GridView()
            gvArtykuly = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "gvArtykuly"
            ctrl.GridLines = GridLines.None
            ' The header colour is set directly on HeaderStyle after the skin is applied. It is
            ' written as an inline style on the header row, alongside whatever the "Grid" class
            ' sets for the table.
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
            ctrl.CssClass = "Grid"
            ' The grid's own pager is off. Paging goes through the lb0..lb11 links below, so
            ' PagerStyle has no visible effect while AllowPaging stays False.
            ctrl.AllowPaging = False
            ' The grid has no data source control, so a header click raises Sorting and needs a
            ' handler. The grid throws if no handler is attached.
            ctrl.AllowSorting = True
            ' Only the seven columns added below render. Fields of the data that are not columns,
            ' such as CZY_NOWOSC, reach the page only through DataKeys.
            ctrl.AutoGenerateColumns = False
            ' VB sizes arrays by upper bound, so keyNames(6) holds 7 names (indexes 0 to 6).
            ' ID_ARTYKULU is at index 0, so DataKeys(row).Value returns it. The other six are read
            ' by name or index. Every key is kept in view state for each row, so each added name
            ' grows the page's posted state.
            Dim keyNames(6) As String
            keyNames(0) = "ID_ARTYKULU"
            ' Keys 1 to 6 carry per-row values that no column shows. For example, the tree code of
            ' the third row is read back on a postback as DataKeys(2).Values("KOD_TREE"). Each
            ' name must be a field of the bound data, or binding throws.
            keyNames(1) = "CZY_NOWOSC"
            keyNames(2) = "NOWOSC_DO"
            keyNames(3) = "CZY_PROMOCJA"
            keyNames(4) = "RODZAJ_PROMOCJI"
            keyNames(5) = "ZAWSZE_DOSTEPNY"
            keyNames(6) = "KOD_TREE"
            ctrl.DataKeyNames = keyNames
            BuildControlGridPagerStyle(ctrl.PagerStyle)
            BuildControlGridAlternatingRowStyle(ctrl.AlternatingRowStyle)
            BuildControlGridColumns(ctrl.Columns)
            ' Removing the handler before adding it keeps it attached only once, even if this
            ' builder runs more than once for the same page instance.
            RemoveHandler ctrl.Sorting, AddressOf Me.gvArtykuly_Sorting
            ' The handler receives the clicked column's SortExpression. Clicking "Nazwa artykułu",
            ' for example, passes "NAZWA_DLUGA", not "NAZWA".
            AddHandler ctrl.Sorting, AddressOf Me.gvArtykuly_Sorting
            Return ctrl
        End Function

        ''' <summary>
        ''' Top alignment keeps the grid at the top of its cell when the rest of the right column is
        ''' taller.
        ''' </summary>
        Private Function BuildControlTableCell111() As TableCell
            Dim ctrl As New TableCell()
            TableCell111 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell111"
            ctrl.VerticalAlign = VerticalAlign.Top
            Dim grid As GridView = BuildControlgvArtykuly()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(grid)
            Return ctrl
        End Function

        Private Sub BuildControlTableRow25Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell111()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow25() As TableRow
            Dim ctrl As New TableRow()
            TableRow25 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow25"
            BuildControlTableRow25Cells(ctrl.Cells)
            Return ctrl
        End Function

        Private Function BuildControlPagerSpacerCell() As TableCell
            ' An unnamed empty cell. Its row's 5-pixel height separates the grid from the pager
            ' links.
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Return ctrl
        End Function

        Private Sub BuildControlPagerSpacerRowCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlPagerSpacerCell()
            cells.Add(cell)
        End Sub

        Private Function BuildControlPagerSpacerRow() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Height = New Unit(5.0, UnitType.Pixel)
            BuildControlPagerSpacerRowCells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' lb0 is the first control in the pager cell and comes before the numbered links lb1 to
        ''' lb10.
        ''' </summary>
        Private Function BuildControllb0() As LinkButton
            Dim ctrl As New LinkButton()
            lb0 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb0"
            ' lb0 and lb11 carry their own command names, while lb1 to lb10 all share
            ' "ZmianaStrony". The handler must tell those ten apart by the sender or the link
            ' text, not by the command.
            ctrl.CommandName = "WczesniejszeStrony"
            ' showProgress returns nothing, so the postback that follows in the generated click
            ' script still runs after the loading image appears.
            ctrl.OnClientClick = "showProgress();"
            Dim parser As IParserAccessor = ctrl
            ' A LinkButton turns a lone parsed LiteralControl into its Text, so lb0.Text is "..."
            ' and code can read or change it through the Text property.
            parser.AddParsedSubObject(New LiteralControl("..."))
            Return ctrl
        End Function

        Private Function BuildControlLab0() As Label
            Dim ctrl As New Label()
            Lab0 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab0"
            ' The two spaces collapse to a single space in HTML. They only separate neighbouring
            ' page links.
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb1() As LinkButton
            Dim ctrl As New LinkButton()
            lb1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb1"
            ' lb1 to lb10 are built with no text and render as empty anchors until text is
            ' assigned to them.
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControllab1() As Label
            Dim ctrl As New Label()
            lab1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lab1"
            ' Lab0 to Lab10 all hold the same two spaces. Each is a separate, named control, so
            ' code can change the separator after any single link on its own.
            ctrl.Text = "  "
            Return ctrl
        End Function

        ''' <summary>
        ''' lb2 to lb10 repeat lb1's setup exactly. Only the ID and the page field differ, so page
        ''' code can give each link its own text and visibility.
        ''' </summary>
        Private Function BuildControllb2() As LinkButton
            Dim ctrl As New LinkButton()
            lb2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb2"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab2() As Label
            Dim ctrl As New Label()
            Lab2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab2"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb3() As LinkButton
            Dim ctrl As New LinkButton()
            lb3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb3"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab3() As Label
            Dim ctrl As New Label()
            Lab3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab3"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb4() As LinkButton
            Dim ctrl As New LinkButton()
            lb4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb4"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab4() As Label
            Dim ctrl As New Label()
            Lab4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab4"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb5() As LinkButton
            Dim ctrl As New LinkButton()
            lb5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb5"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab5() As Label
            Dim ctrl As New Label()
            Lab5 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab5"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb6() As LinkButton
            Dim ctrl As New LinkButton()
            lb6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb6"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab6() As Label
            Dim ctrl As New Label()
            Lab6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab6"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb7() As LinkButton
            Dim ctrl As New LinkButton()
            lb7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb7"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab7() As Label
            Dim ctrl As New Label()
            Lab7 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab7"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb8() As LinkButton
            Dim ctrl As New LinkButton()
            lb8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb8"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab8() As Label
            Dim ctrl As New Label()
            Lab8 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab8"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb9() As LinkButton
            Dim ctrl As New LinkButton()
            lb9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb9"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab9() As Label
            Dim ctrl As New Label()
            Lab9 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab9"
            ctrl.Text = "  "
            Return ctrl
        End Function

        Private Function BuildControllb10() As LinkButton
            Dim ctrl As New LinkButton()
            lb10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb10"
            ctrl.CommandName = "ZmianaStrony"
            ctrl.OnClientClick = "showProgress();"
            Return ctrl
        End Function

        Private Function BuildControlLab10() As Label
            Dim ctrl As New Label()
            Lab10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Lab10"
            ctrl.Text = "  "
            Return ctrl
        End Function

        ''' <summary>
        ''' lb11 closes the pager after lb10. Its own command name, "DalszeStrony", lets the handler
        ''' tell it apart from the numbered links, and like lb0 it shows "..." through its Text.
        ''' </summary>
        Private Function BuildControllb11() As LinkButton
            Dim ctrl As New LinkButton()
            lb11 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lb11"
            ctrl.CommandName = "DalszeStrony"
            ctrl.OnClientClick = "showProgress();"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("..."))
            Return ctrl
        End Function

        Private Function BuildControltcPager() As TableCell
            ' The same text is reused, but each separator is a separate LiteralControl, because
            ' one control instance can have only one parent.
            Dim separator As String = vbCrLf & "                &nbsp;" & vbCrLf & "                "
            Dim ctrl As New TableCell()
            tcPager = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ColumnSpan = 2
            ctrl.ID = "tcPager"
            Dim link0 As LinkButton = BuildControllb0()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(link0)
            Dim label0 As Label = BuildControlLab0()
            parser.AddParsedSubObject(label0)
            ' A separator follows every link and label pair from lb0 to lb10, and the cell ends
            ' with lb11 alone. That makes 12 links, 11 labels and 11 separator literals in all.
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link1 As LinkButton = BuildControllb1()
            parser.AddParsedSubObject(link1)
            Dim label1Ctrl As Label = BuildControllab1()
            parser.AddParsedSubObject(label1Ctrl)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link2 As LinkButton = BuildControllb2()
            parser.AddParsedSubObject(link2)
            Dim label2 As Label = BuildControlLab2()
            parser.AddParsedSubObject(label2)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link3 As LinkButton = BuildControllb3()
            parser.AddParsedSubObject(link3)
            Dim label3 As Label = BuildControlLab3()
            parser.AddParsedSubObject(label3)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link4 As LinkButton = BuildControllb4()
            parser.AddParsedSubObject(link4)
            Dim label4 As Label = BuildControlLab4()
            parser.AddParsedSubObject(label4)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link5 As LinkButton = BuildControllb5()
            parser.AddParsedSubObject(link5)
            Dim label5 As Label = BuildControlLab5()
            parser.AddParsedSubObject(label5)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link6 As LinkButton = BuildControllb6()
            parser.AddParsedSubObject(link6)
            Dim label6 As Label = BuildControlLab6()
            parser.AddParsedSubObject(label6)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link7 As LinkButton = BuildControllb7()
            parser.AddParsedSubObject(link7)
            Dim label7 As Label = BuildControlLab7()
            parser.AddParsedSubObject(label7)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link8 As LinkButton = BuildControllb8()
            parser.AddParsedSubObject(link8)
            Dim label8 As Label = BuildControlLab8()
            parser.AddParsedSubObject(label8)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link9 As LinkButton = BuildControllb9()
            parser.AddParsedSubObject(link9)
            Dim label9 As Label = BuildControlLab9()
            parser.AddParsedSubObject(label9)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link10 As LinkButton = BuildControllb10()
            parser.AddParsedSubObject(link10)
            Dim label10 As Label = BuildControlLab10()
            parser.AddParsedSubObject(label10)
            parser.AddParsedSubObject(New LiteralControl(separator))
            Dim link11 As LinkButton = BuildControllb11()
            parser.AddParsedSubObject(link11)
            Return ctrl
        End Function

        Private Sub BuildControlPagerRowCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControltcPager()
            cells.Add(cell)
        End Sub

        Private Function BuildControlPagerRow() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            BuildControlPagerRowCells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' lCount starts empty. The literal before it supplies the caption "Wybranych artykułów: ",
        ''' so code only has to write the number.
        ''' </summary>
        Private Function BuildControllCount() As Label
            Dim ctrl As New Label()
            lCount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lCount"
            ctrl.Text = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' The cell and row holding the count have no ID. Only lCount inside them is named.
        ''' </summary>
        Private Function BuildControlCountCell() As TableCell
            Dim ctrl As New TableCell()
            ctrl.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Wybranych artykułów: "))
            Dim label As Label = BuildControllCount()
            parser.AddParsedSubObject(label)
            Return ctrl
        End Function

        Private Sub BuildControlCountRowCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlCountCell()
            cells.Add(cell)
        End Sub

        Private Function BuildControlCountRow() As TableRow
            Dim ctrl As New TableRow()
            ctrl.ApplyStyleSheetSkin(Me)
            BuildControlCountRowCells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' A right-aligned cell that is built empty. Anything shown in it must be added by code.
        ''' </summary>
        Private Function BuildControlTableCell2() As TableCell
            Dim ctrl As New TableCell()
            TableCell2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell2"
            ctrl.ColumnSpan = 2
            ctrl.HorizontalAlign = HorizontalAlign.Right
            Return ctrl
        End Function

        Private Sub BuildControlTableRow1Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell2()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow1() As TableRow
            Dim ctrl As New TableRow()
            TableRow1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow1"
            BuildControlTableRow1Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' Rows are added in display order: top label, error, grid, spacer, pager, selected count,
        ''' then the right-aligned row.
        ''' </summary>
        Private Sub BuildControlTable31Rows(ByVal rows As TableRowCollection)
            Dim row23 As TableRow = BuildControlTableRow23()
            rows.Add(row23)
            Dim row24 As TableRow = BuildControlTableRow24()
            rows.Add(row24)
            Dim row25 As TableRow = BuildControlTableRow25()
            rows.Add(row25)
            Dim pagerSpacerRow As TableRow = BuildControlPagerSpacerRow()
            rows.Add(pagerSpacerRow)
            Dim pagerRow As TableRow = BuildControlPagerRow()
            rows.Add(pagerRow)
            Dim countRow As TableRow = BuildControlCountRow()
            rows.Add(countRow)
            Dim row1 As TableRow = BuildControlTableRow1()
            rows.Add(row1)
        End Sub

        ''' <summary>
        ''' Table31 holds the right column: messages, grid, pager and count. It has no width of its
        ''' own and sits inside TableCell22's 700 pixels.
        ''' </summary>
        Private Function BuildControlTable31() As Table
            Dim ctrl As New Table()
            Table31 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table31"
            BuildControlTable31Rows(ctrl.Rows)
            Return ctrl
        End Function

        Private Function BuildControlTableCell22() As TableCell
            Dim ctrl As New TableCell()
            TableCell22 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell22"
            ctrl.Width = New Unit(700.0, UnitType.Pixel)
            ctrl.VerticalAlign = VerticalAlign.Top
            Dim table As Table = BuildControlTable31()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(table)
            Return ctrl
        End Function

        ''' <summary>
        ''' The left cell (filters and tree) is 280 px and the right cell (grid) is 700 px. 280 +
        ''' 700 = 980, the width of Table3. Other single-cell rows in Table3 use ColumnSpan 2 so
        ''' they span both columns.
        ''' </summary>
        Private Sub BuildControlTableRow6Cells(ByVal cells As TableCellCollection)
            Dim leftCell As TableCell = BuildControlTableCell5()
            cells.Add(leftCell)
            Dim rightCell As TableCell = BuildControlTableCell22()
            cells.Add(rightCell)
        End Sub

        Private Function BuildControlTableRow6() As TableRow
            Dim ctrl As New TableRow()
            TableRow6 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow6"
            BuildControlTableRow6Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' An empty cell in a 20-pixel row, forming the bottom margin of Table3.
        ''' </summary>
        Private Function BuildControlTableCell3() As TableCell
            Dim ctrl As New TableCell()
            TableCell3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableCell3"
            ctrl.ColumnSpan = 2
            Return ctrl
        End Function

        Private Sub BuildControlTableRow2Cells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildControlTableCell3()
            cells.Add(cell)
        End Sub

        Private Function BuildControlTableRow2() As TableRow
            Dim ctrl As New TableRow()
            TableRow2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "TableRow2"
            ctrl.Height = New Unit(20.0, UnitType.Pixel)
            BuildControlTableRow2Cells(ctrl.Cells)
            Return ctrl
        End Function

        ''' <summary>
        ''' The order of rows here is the vertical order on screen. The two-column working area, row
        ''' 6, sits between the notice rows and the bottom spacer row.
        ''' </summary>
        Private Sub BuildControlTable3Rows(ByVal rows As TableRowCollection)
            Dim row111 As TableRow = BuildControlTableRow111()
            rows.Add(row111)
            Dim row121 As TableRow = BuildControlTableRow121()
            rows.Add(row121)
            Dim row3 As TableRow = BuildControlTableRow3()
            rows.Add(row3)
            Dim row5 As TableRow = BuildControlTableRow5()
            rows.Add(row5)
            Dim row6 As TableRow = BuildControlTableRow6()
            rows.Add(row6)
            Dim row2 As TableRow = BuildControlTableRow2()
            rows.Add(row2)
        End Sub

        ''' <summary>
        ''' Table3 is the main layout table. It is centred and 980 pixels wide, CellSpacing 3 puts 3
        ''' pixels between its cells, and CellPadding 0 adds no space inside them.
        ''' </summary>
        Private Function BuildControlTable3() As Table
            Dim ctrl As New Table()
            Table3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Table3"
            ctrl.CssClass = "tabMain"
            ctrl.HorizontalAlign = HorizontalAlign.Center
            ctrl.Width = New Unit(980.0, UnitType.Pixel)
            ctrl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            ctrl.CellSpacing = 3
            ctrl.CellPadding = 0
            BuildControlTable3Rows(ctrl.Rows)
            Return ctrl
        End Function

        ''' <summary>
        ''' The framework calls this method when the master page instantiates the "AdminContent"
        ''' template, passing the content container that receives both tables.
        ''' </summary>
        Private Sub BuildControlContent2(ByVal container As Control)
            ' Building Table2 here also fills Image1, so the field is set before RenderContent2
            ' needs its ClientID.
            Dim progressTable As Table = BuildControlTable2()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(progressTable)
            Dim mainTable As Table = BuildControlTable3()
            parser.AddParsedSubObject(mainTable)
            ' The container renders through RenderContent2 instead of its own child list. That
            ' method renders only Controls(0) and Controls(1), so anything added to this container
            ' later is never drawn. Keep the progress table added first and the main table second.
            container.SetRenderMethodDelegate(New RenderMethod(AddressOf RenderContent2))
        End Sub

        ''' <summary>
        ''' Writes the showProgress and hideProgress script ahead of the two tables, so the pager
        ''' links' OnClientClick can call showProgress. Then it renders the children by index, in
        ''' the order BuildControlContent2 added them.
        ''' </summary>
        Private Sub RenderContent2(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
            ' The script is plain text written straight into the output at the point where the
            ' content renders. View state and control visibility have no effect on it.
            writer.Write(vbCrLf & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & vbCrLf &
                "function showProgress() " & vbCrLf & "{" & vbCrLf &
                "    var divL = document.getElementById('divLoading');" & vbCrLf &
                "    var img = document.getElementById('")
            ' The image sits inside the master page's content placeholder, so its client id
            ' carries naming-container prefixes. Writing ClientID here keeps getElementById
            ' working if the id or the nesting changes.
            writer.Write(Image1.ClientID)
            ' showProgress makes the image visible unconditionally. The divLoading steps run only
            ' when such an element exists, so the function also works on pages without it.
            writer.Write("');" & vbCrLf & "img.style.visibility = 'visible';" & vbCrLf & vbCrLf &
                "if( divL != null )" & vbCrLf & "    {" & vbCrLf &
                "        divL.style.display = 'block';    " & vbCrLf &
                "        divL.style.visibility = 'visible';" & vbCrLf &
                "        divL.style.position='absolute';" & vbCrLf &
                "        setTimeout(""document.getElementById('")
            ' A doubled quote in VB is one quote, so the emitted call reads
            ' setTimeout("document.getElementById('<id>').src='../Obrazki/loadinfo2.gif';",100),
            ' with Image1's client id written where <id> stands.
            writer.Write(Image1.ClientID)
            ' After 100 ms the loading image source switches to a second animation. Both paths
            ' start with "../", so they resolve against the page's URL under /Admin.
            writer.Write("').src='../Obrazki/loadinfo2.gif';"",100); " & vbCrLf & "    }" & vbCrLf & "}" & vbCrLf & vbCrLf &
                "function hideProgress() {" & vbCrLf &
                "    var divL = document.getElementById('divLoading');" & vbCrLf &
                "    var img = document.getElementById('")
            ' hideProgress looks up the same image through the same client id, so both functions
            ' act on the one Image1 element.
            writer.Write(Image1.ClientID)
            ' hideProgress puts the first image source back and hides it, so the next postback
            ' starts from the same state. The loading block is touched only when an element with
            ' id divLoading exists.
            writer.Write("');" & vbCrLf & vbCrLf &
                "    var div = document.getElementById('divLoading');" & vbCrLf &
                "    if (div != undefined)" & vbCrLf & "    {" & vbCrLf &
                "        div.style.visibility = 'hidden';" & vbCrLf &
                "        div.style.display = 'none';    " & vbCrLf & "    }" & vbCrLf & vbCrLf &
                "    // aby umozliwic kolejne ladowanie strony przez post back" & vbCrLf &
                "    img.src = '../Obrazki/loading.gif';" & vbCrLf & "    " & vbCrLf &
                "    img.style.visibility = 'hidden';" & vbCrLf & "}" & vbCrLf & vbCrLf &
                "</script>" & vbCrLf & vbCrLf)
            ' Controls(0) is the progress table Table2 and Controls(1) is the main table Table3,
            ' in the order BuildControlContent2 added them.
            parameterContainer.Controls(0).RenderControl(writer)
            ' The newline between the two tables only formats the HTML source. It has no visible
            ' effect.
            writer.Write(vbCrLf)
            parameterContainer.Controls(1).RenderControl(writer)
            writer.Write(vbCrLf & vbCrLf)
        End Sub

        ''' <summary>
        ''' The master page must be assigned during framework initialisation, before the master is
        ''' applied. Assigning it later in the lifecycle throws.
        ''' </summary>
        Private Sub BuildControlTree(ByVal ctrl As admin_artykuly2_aspx)
            ' ctrl is the page itself, because FrameworkInitialize passes Me. The master page is
            ' therefore set on this instance before any content is built.
            ctrl.MasterPageFile = "~/Admin/Site1.Master"
            ctrl.Title = "Torravan - obsługa artykułów w drzewku"
            ' Culture is set up here, before any control is created. Culture-dependent formatting,
            ' such as the CurrentCulture used in NameLinkDataBinding, then follows it.
            Me.InitializeCulture()
            ' "AdminContent" must match a ContentPlaceHolder ID in Site1.Master, or the content is
            ' not placed.
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildControlContent2)))
            Dim parser As IParserAccessor = ctrl
            ' After the content template is registered, this whitespace literal is the page's only
            ' direct child. All visible markup comes from the content template placed into the
            ' master.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' The base initialisation runs first, then the control tree is built, then the file
        ''' dependencies are registered. The tree must exist before the page lifecycle continues.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            ' The base class initialises first, so the control tree is built on a page the base
            ' class has already prepared.
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
            ' Every instance registers the shared list that the first constructor call built, so
            ' each page object carries the same file dependencies.
            Me.AddWrappedFileDependencies(fileDependencies)
        End Sub

        ''' <summary>
        ''' Returns a fixed value that ASP.NET ties to view state for this page type. Changing it
        ''' rejects view state posted from pages rendered before the change.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -983604871
        End Function

        ''' <summary>
        ''' Delegates to the base page. The full page lifecycle, including FrameworkInitialize, runs
        ''' inside this call.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
