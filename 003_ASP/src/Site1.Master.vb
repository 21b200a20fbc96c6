' Builds the complete control tree of the admin master page in code: the document shell, a head
' with title, a compatibility meta tag, stylesheets and a menu script, then one server form
' holding a script manager and three content placeholders. Construction starts in
' FrameworkInitialize, which calls __BuildControlTree. Each __BuildControl method creates one
' control, applies the page's style-sheet skin, sets the declared properties and appends children
' through IParserAccessor, so the order of those calls is the order of the rendered markup.
' Controls that other code reaches by name are stored into members such as tsm, tab, lbWyloguj and
' lStopka as they are created. Each placeholder takes content-page content from ContentTemplates
' and builds its own default markup only when none is found.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Master page class for ~/Admin/Site1.Master. It inherits torravan.Site1, and the named
    ''' control members it assigns (tsm, tab, lbWyloguj and the rest) come from that base class
    ''' because none are declared here.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_site1_master
        Inherits torravan.Site1

        ''' <summary>
        ''' Content templates for the three placeholders. Each is overwritten during construction
        ''' whenever ContentTemplates exists, so a value set through the matching property before
        ''' then does not survive.
        ''' </summary>
        Private __Template_ContentLogin As ITemplate
        Private __Template_AdminContent As ITemplate
        Private __Template_ContentStopka As ITemplate
        ''' <summary>
        ''' Shared across every instance in the application domain: the first master constructed
        ''' sets it to True, and later constructions leave it unchanged.
        ''' </summary>
        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' The app-relative path makes ~/Admin/ this master's template directory, which server
            ' controls here use as the base when they resolve relative URLs.
            Me.AppRelativeVirtualPath = "~/Admin/Site1.Master"
            If Not __initialized Then
                __initialized = True
            End If
            ' Registers the three placeholder IDs in lowercase. They pair with the ContentLogin,
            ' AdminContent and ContentStopka holders built later, and content pages' Content
            ' controls are matched against this list.
            Me.ContentPlaceHolders.Add("contentlogin")
            Me.ContentPlaceHolders.Add("admincontent")
            Me.ContentPlaceHolders.Add("contentstopka")
        End Sub

        ''' <summary>
        ''' Casts the request's profile, so it throws InvalidCastException if the configured profile
        ''' object is not a DefaultProfile.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False turns off automatic wiring of handlers by name (such as Page_Load) for
        ''' this master, so any event handler must be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Typed access to the running application object; the cast throws InvalidCastException if
        ''' the instance is not a _global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        ''' <summary>
        ''' TemplateInstance.Single means the template is instantiated only once, so the controls
        ''' inside it can be addressed directly. The container attribute types the naming container
        ''' used by binding expressions in the template.
        ''' </summary>
        <TemplateContainer(GetType(torravan.Site1))>
        <TemplateInstanceAttribute(TemplateInstance.Single)>
        Public Overridable Property Template_ContentLogin() As ITemplate
            Get
                Return __Template_ContentLogin
            End Get
            Set(value As ITemplate)
                __Template_ContentLogin = value
            End Set
        End Property

        ''' <summary>
        ''' Backs the AdminContent placeholder, whose default content when no template arrives is
        ''' only whitespace.
        ''' </summary>
        <TemplateInstanceAttribute(TemplateInstance.Single)>
        <TemplateContainer(GetType(torravan.Site1))>
        Public Overridable Property Template_AdminContent() As ITemplate
            Get
                Return __Template_AdminContent
            End Get
            Set(value As ITemplate)
                __Template_AdminContent = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns whatever was last stored, either through this setter or by
        ''' __BuildControlContentStopka from ContentTemplates.
        ''' </summary>
        <TemplateContainer(GetType(torravan.Site1))>
        <TemplateInstanceAttribute(TemplateInstance.Single)>
        Public Overridable Property Template_ContentStopka() As ITemplate
            Get
                Return __Template_ContentStopka
            End Get
            Set(value As ITemplate)
                __Template_ContentStopka = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTitle() As HtmlTitle
            ' The title text is a literal child rather than a property value, so it renders
            ' exactly as written unless the page later replaces the title.
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Torravan - moduł administracyjny"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMetaCompatible() As HtmlMeta
            Dim meta As New HtmlMeta()
            ' http-equiv goes out as a raw attribute. Paired with the content value, it selects
            ' the IE9 emulation document mode.
            DirectCast(meta, IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
            meta.Content = "IE=EmulateIE9"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            ' The ~ prefix is resolved against the application root at render time, so the
            ' stylesheet is found whatever folder the requesting content page is in.
            link.Href = "~/css/Style.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMenuStyleLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "~/css/menu.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead() As HtmlHead
            ' Children are appended in render order: title, compatibility meta, Style.css,
            ' menu.css, then the script literal.
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControlTitle()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            Dim meta As HtmlMeta = __BuildControlMetaCompatible()
            parser.AddParsedSubObject(meta)
            Dim styleLink As HtmlLink = __BuildControlStyleLink()
            parser.AddParsedSubObject(styleLink)
            ' menu.css is linked after Style.css, so for rules of equal specificity its
            ' declarations win.
            Dim menuLink As HtmlLink = __BuildControlMenuStyleLink()
            parser.AddParsedSubObject(menuLink)
            ' The script tag is a plain literal, so its root-absolute src is emitted verbatim with
            ' no ~ resolution. It points at the site root rather than the application root.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "<script language=""javascript"" src=""/js/menu.js"" type=""text/javascript""></script>" & vbCrLf & vbCrLf & vbCrLf))
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltsm() As AjaxControlToolkit.ToolkitScriptManager
            Dim manager As New AjaxControlToolkit.ToolkitScriptManager()
            ' The member is assigned before configuration, so tsm refers to this exact instance
            ' even while its properties are still being set.
            tsm = manager
            ' ApplyStyleSheetSkin runs before the declared properties are assigned, so those
            ' assignments override whatever the style-sheet theme's skin sets. Every builder that
            ' calls it keeps this order.
            manager.ApplyStyleSheetSkin(Me.Page)
            manager.ID = "tsm"
            ' Partial rendering lets UpdatePanels on content pages refresh through asynchronous
            ' postbacks. The two script flags send culture formatting data and localized script
            ' resources to the client.
            manager.EnablePartialRendering = True
            manager.EnableScriptGlobalization = True
            manager.EnableScriptLocalization = True
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlimgLogo() As Image
            Dim img As New Image()
            ' The logo image gets only an ID here; no ImageUrl is set in this builder.
            imgLogo = img
            img.ApplyStyleSheetSkin(Me.Page)
            img.ID = "imgLogo"
            Return img
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell4() As TableCell
            Dim cell As New TableCell()
            TableCell4 = cell
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.ID = "TableCell4"
            cell.VerticalAlign = VerticalAlign.Middle
            ' RowSpan 2 makes the logo occupy the first column of both the header row and the
            ' heading row below it. Worked out: the header row has 3 cells, the heading row adds 2
            ' beside the spanned logo, and the version row has a 2-column title plus 1 cell, so
            ' each row fills 3 columns.
            cell.RowSpan = 2
            cell.HorizontalAlign = HorizontalAlign.Left
            Dim img As Image = __BuildControlimgLogo()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(img)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell5() As TableCell
            Dim cell As New TableCell()
            TableCell5 = cell
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.ID = "TableCell5"
            cell.HorizontalAlign = HorizontalAlign.Left
            cell.CssClass = "text18b"
            Dim parser As IParserAccessor = cell
            ' The caption is a literal with its surrounding whitespace kept; the text18b class
            ' applied above styles it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            System obsługi transakcji internetowych" & vbCrLf & "                            "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCornerImage() As Image
            Dim img As New Image()
            img.ApplyStyleSheetSkin(Me.Page)
            ' The root-absolute path is left as is at render, so the image must sit in the Obrazki
            ' folder at the site root.
            img.ImageUrl = "/Obrazki/naroznik_torravan.gif"
            Return img
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCornerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim img As Image = __BuildControlCornerImage()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(img)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlHeaderRowCells(cells As TableCellCollection)
            Dim logoCell As TableCell = __BuildControlTableCell4()
            cells.Add(logoCell)
            Dim captionCell As TableCell = __BuildControlTableCell5()
            cells.Add(captionCell)
            Dim cornerCell As TableCell = __BuildControlCornerCell()
            cells.Add(cornerCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow3() As TableRow
            Dim row As New TableRow()
            TableRow3 = row
            row.ApplyStyleSheetSkin(Me.Page)
            row.ID = "TableRow3"
            ' The row's cells are filled through its Cells collection after the row's own
            ' properties are set.
            __BuildControlHeaderRowCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllNaglowek() As Label
            Dim lbl As New Label()
            ' Starts with empty text; an empty Label still renders an empty span carrying the
            ' text12b class.
            lNaglowek = lbl
            lbl.ApplyStyleSheetSkin(Me.Page)
            lbl.ID = "lNaglowek"
            lbl.Text = ""
            lbl.CssClass = "text12b"
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHeadingCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.CssClass = "text12"
            cell.HorizontalAlign = HorizontalAlign.Left
            Dim lbl As Label = __BuildControllNaglowek()
            Dim parser As IParserAccessor = cell
            ' The label is the heading cell's only child, so the cell shows whatever text
            ' lNaglowek ends up with.
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhlRegulamin() As HyperLink
            Dim link As New HyperLink()
            ' No NavigateUrl is assigned in this builder, so the link renders without a target
            ' address until one is set. Target _blank makes it open in a new window.
            hlRegulamin = link
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "hlRegulamin"
            link.Target = "_blank"
            Dim parser As IParserAccessor = link
            parser.AddParsedSubObject(New LiteralControl("Regulamin"))
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell6() As TableCell
            Dim cell As New TableCell()
            TableCell6 = cell
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.ID = "TableCell6"
            ' Bottom alignment keeps the link on the lower edge of the cell, level with the
            ' baseline of the heading row.
            cell.VerticalAlign = VerticalAlign.Bottom
            cell.CssClass = "text11"
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim link As HyperLink = __BuildControlhlRegulamin()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(link)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlHeadingRowCells(cells As TableCellCollection)
            Dim headingCell As TableCell = __BuildControlHeadingCell()
            cells.Add(headingCell)
            Dim termsCell As TableCell = __BuildControlTableCell6()
            cells.Add(termsCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHeadingRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me.Page)
            __BuildControlHeadingRowCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlModuleTitleCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me.Page)
            ' ColumnSpan 2 makes the title cover the columns under the logo and caption, which
            ' leaves the version cell in the third column.
            cell.ColumnSpan = 2
            cell.CssClass = "text18b"
            ' The border is written as a raw attribute under the key Style; the version cell uses
            ' the same attribute and value, so both share one border.
            DirectCast(cell, IAttributeAccessor).SetAttribute("Style", "border:#E87B14 1px solid")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "    Moduł administracyjny systemu Torravan" & vbCrLf & vbTab & vbTab & vbTab & "    "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllWersja() As Label
            Dim lbl As New Label()
            ' Empty until some code assigns Text; lWersjaMag below follows the same pattern.
            lWersja = lbl
            lbl.ApplyStyleSheetSkin(Me.Page)
            lbl.ID = "lWersja"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllWersjaMag() As Label
            Dim lbl As New Label()
            lWersjaMag = lbl
            lbl.ApplyStyleSheetSkin(Me.Page)
            lbl.ID = "lWersjaMag"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlVersionCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.CssClass = "text12b"
            DirectCast(cell, IAttributeAccessor).SetAttribute("Style", "border:#E87B14 1px solid")
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim parser As IParserAccessor = cell
            ' Fixed caption text and the two version labels are interleaved in render order:
            ' caption, lWersja, a br break, second caption, lWersjaMag. The nbsp entities are the
            ' spacing between each caption and its label.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "    wersja Torravan&nbsp;" & vbCrLf & vbTab & vbTab & vbTab & "    "))
            Dim versionLabel As Label = __BuildControllWersja()
            parser.AddParsedSubObject(versionLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & "    <br />" & vbCrLf & vbTab & vbTab & vbTab & "    wersja WF-Maga &nbsp;&nbsp;&nbsp;&nbsp;" & vbCrLf & vbTab & vbTab & vbTab & "    "))
            Dim magVersionLabel As Label = __BuildControllWersjaMag()
            parser.AddParsedSubObject(magVersionLabel)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlVersionRowCells(cells As TableCellCollection)
            Dim titleCell As TableCell = __BuildControlModuleTitleCell()
            cells.Add(titleCell)
            Dim versionCell As TableCell = __BuildControlVersionCell()
            cells.Add(versionCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlVersionRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me.Page)
            ' The version row gets no ID or member, so it is reachable only as row index 2 of tab.
            __BuildControlVersionRowCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlHeaderRows(rows As TableRowCollection)
            Dim headerRow As TableRow = __BuildControlTableRow3()
            ' Rows are appended top to bottom: header row, heading row, version row; the row span
            ' of the logo cell depends on the heading row coming directly after it.
            rows.Add(headerRow)
            Dim headingRow As TableRow = __BuildControlHeadingRow()
            rows.Add(headingRow)
            Dim versionRow As TableRow = __BuildControlVersionRow()
            rows.Add(versionRow)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltab() As Table
            Dim tbl As New Table()
            tab = tbl
            tbl.ApplyStyleSheetSkin(Me.Page)
            tbl.ID = "tab"
            ' The header table is 980 px wide, centred, with 1 px spacing and 5 px padding. The
            ' replication table below repeats these exact numbers so the two tables line up, while
            ' the menu table uses 0 for both.
            tbl.CssClass = "tabMain"
            tbl.Width = New Unit(980.0, UnitType.Pixel)
            tbl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            tbl.CellSpacing = 1
            tbl.CellPadding = 5
            tbl.HorizontalAlign = HorizontalAlign.Center
            __BuildControlHeaderRows(tbl.Rows)
            Return tbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllReplikacjaInfo() As Label
            Dim lbl As New Label()
            ' Empty at construction, like the other information labels in the header area.
            lReplikacjaInfo = lbl
            lbl.ApplyStyleSheetSkin(Me.Page)
            lbl.ID = "lReplikacjaInfo"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcell1() As TableCell
            Dim cell As New TableCell()
            cell1 = cell
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.HorizontalAlign = HorizontalAlign.Left
            cell.ID = "cell1"
            ' cell1 and cell2 share the repl class and differ only in alignment, cell1 left and
            ' cell2 right; each holds one label.
            cell.CssClass = "repl"
            Dim lbl As Label = __BuildControllReplikacjaInfo()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllLicznik() As Label
            Dim lbl As New Label()
            lLicznik = lbl
            lbl.ApplyStyleSheetSkin(Me.Page)
            lbl.ID = "lLicznik"
            lbl.Text = ""
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcell2() As TableCell
            Dim cell As New TableCell()
            ' Stored in cell2 so the right-hand cell can be reached by name, as cell1 can.
            cell2 = cell
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.HorizontalAlign = HorizontalAlign.Right
            cell.ID = "cell2"
            cell.CssClass = "repl"
            Dim lbl As Label = __BuildControllLicznik()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlReplicationRowCells(cells As TableCellCollection)
            Dim infoCell As TableCell = __BuildControlcell1()
            cells.Add(infoCell)
            Dim counterCell As TableCell = __BuildControlcell2()
            cells.Add(counterCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As TableRow
            Dim row As New TableRow()
            TableRow1 = row
            row.ApplyStyleSheetSkin(Me.Page)
            row.ID = "TableRow1"
            __BuildControlReplicationRowCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlReplicationRows(rows As TableRowCollection)
            ' Only one row is added, so the replication table always has exactly 1 row of 2 cells.
            Dim row As TableRow = __BuildControlTableRow1()
            rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlReplicationTable() As Table
            ' No ID or member is assigned to this table, unlike tab, so code can reach it only by
            ' walking the ContentLogin placeholder's Controls.
            Dim tbl As New Table()
            tbl.ApplyStyleSheetSkin(Me.Page)
            tbl.CssClass = "tabMain"
            tbl.Width = New Unit(980.0, UnitType.Pixel)
            tbl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            tbl.CellSpacing = 1
            tbl.CellPadding = 5
            tbl.HorizontalAlign = HorizontalAlign.Center
            __BuildControlReplicationRows(tbl.Rows)
            Return tbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmPolaczenie() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mPolaczenie = anchor
            anchor.ID = "mPolaczenie"
            ' HtmlAnchor resolves a relative HRef against this master's folder when rendering, not
            ' against the content page's folder, so each menu link targets a page beside the
            ' master in ~/Admin/.
            anchor.HRef = "defaulta.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Połączenia"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmKonfiguracja() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mKonfiguracja = anchor
            anchor.ID = "mKonfiguracja"
            anchor.HRef = "konfiguracja.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Konfiguracja"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmA() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mA = anchor
            anchor.ID = "mA"
            ' mA has no HRef, so it renders as an anchor without an address. The inline
            ' cursor:default keeps the pointer unchanged over it, and in the menu cell it is
            ' followed by the grupaArtykuly list.
            DirectCast(anchor, IAttributeAccessor).SetAttribute("style", "cursor:default")
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Artykuły"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmArtykuly() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mArtykuly = anchor
            anchor.ID = "mArtykuly"
            anchor.HRef = "artykuly.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Podłączanie"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmArtykuly2() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mArtykuly2 = anchor
            anchor.ID = "mArtykuly2"
            anchor.HRef = "artykuly2.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Drzewko"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgrupaArtykuly() As HtmlGenericControl
            ' Nested list for the submenu. Literals open and close each li around the server
            ' anchors, so every new item needs its opening and closing tags split across the
            ' neighbouring literals.
            Dim list As New HtmlGenericControl("ul")
            grupaArtykuly = list
            list.ID = "grupaArtykuly"
            Dim parser As IParserAccessor = list
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <li>"))
            ' Items render in call order: mArtykuly first, then mArtykuly2.
            Dim attachLink As HtmlAnchor = __BuildControlmArtykuly()
            parser.AddParsedSubObject(attachLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim treeLink As HtmlAnchor = __BuildControlmArtykuly2()
            parser.AddParsedSubObject(treeLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                "))
            Return list
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmUzytkownicy() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mUzytkownicy = anchor
            anchor.ID = "mUzytkownicy"
            anchor.HRef = "uzytkownicy.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Użytkownicy"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmK() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mK = anchor
            anchor.ID = "mK"
            ' Same pattern as mA: no address and a default cursor, with the grupaKontrahenci list
            ' placed right after it in the menu cell.
            DirectCast(anchor, IAttributeAccessor).SetAttribute("style", "cursor:default")
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Klienci"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmKontrahenci() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mKontrahenci = anchor
            anchor.ID = "mKontrahenci"
            anchor.HRef = "kontrahenci.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Import"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmKlienci() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mKlienci = anchor
            anchor.ID = "mKlienci"
            anchor.HRef = "klienci.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Ustawienia"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgrupaKontrahenci() As HtmlGenericControl
            ' Second submenu, built like grupaArtykuly, holding mKontrahenci and then mKlienci.
            Dim list As New HtmlGenericControl("ul")
            grupaKontrahenci = list
            list.ID = "grupaKontrahenci"
            Dim parser As IParserAccessor = list
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <li>"))
            Dim importLink As HtmlAnchor = __BuildControlmKontrahenci()
            parser.AddParsedSubObject(importLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim settingsLink As HtmlAnchor = __BuildControlmKlienci()
            parser.AddParsedSubObject(settingsLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                "))
            Return list
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmWyglad() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mWyglad = anchor
            anchor.ID = "mWyglad"
            ' IDs and targets in this menu do not mirror each other (mWyglad goes to
            ' definicje.aspx, mStatystyka to zestawienia.aspx), so trace a link by its HRef rather
            ' than its ID.
            anchor.HRef = "definicje.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Definicje"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmStatystyka() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mStatystyka = anchor
            anchor.ID = "mStatystyka"
            anchor.HRef = "zestawienia.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Zestawienia"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmZdarzenia() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mZdarzenia = anchor
            anchor.ID = "mZdarzenia"
            anchor.HRef = "zdarzenia.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Zdarzenia"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmTechniczna() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mTechniczna = anchor
            anchor.ID = "mTechniczna"
            anchor.HRef = "techniczna.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Techniczne"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlmLicencja() As HtmlAnchor
            Dim anchor As New HtmlAnchor()
            mLicencja = anchor
            anchor.ID = "mLicencja"
            ' Last anchor before the logout entry; it is item 10 of the 11 top-level menu entries.
            anchor.HRef = "licencja.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(New LiteralControl("Licencja"))
            Return anchor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllbWyloguj() As LinkButton
            ' Unlike the anchors, a LinkButton posts the form back, which works because it ends up
            ' inside form1 through the ContentLogin default content. Its caption goes through Text
            ' rather than a literal child.
            Dim button As New LinkButton()
            lbWyloguj = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ID = "lbWyloguj"
            button.Text = "Wyloguj"
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMenuCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me.Page)
            ' The cell is as wide as the 980 px table that holds it, so the menu takes the full
            ' row.
            cell.Width = New Unit(980.0, UnitType.Pixel)
            ' The inline style sets the menu background. The ../Obrazki path inside the CSS url is
            ' resolved by the browser relative to the requested page, not rebased by the server.
            DirectCast(cell, IAttributeAccessor).SetAttribute("style", "border-left: 1px solid #FFFFFF; border-right: 0px solid #FFFFFF;background-image:url(../Obrazki/tlo_menu_blue.jpg);background-color:Transparent;")
            Dim parser As IParserAccessor = cell
            ' The whole menu lives in one cell: this literal opens div#mainmenu and ul#navmenu,
            ' and the final literal closes them. In between, each literal ends one li and opens
            ' the next, giving 11 top-level entries, two of which (mA, mK) wrap a nested list.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""mainmenu"">" & vbCrLf & "                <ul id=""navmenu"" >" & vbCrLf & "                <li>"))
            Dim connectionsLink As HtmlAnchor = __BuildControlmPolaczenie()
            parser.AddParsedSubObject(connectionsLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim configLink As HtmlAnchor = __BuildControlmKonfiguracja()
            parser.AddParsedSubObject(configLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim articlesLink As HtmlAnchor = __BuildControlmA()
            parser.AddParsedSubObject(articlesLink)
            Dim articlesGroup As HtmlGenericControl = __BuildControlgrupaArtykuly()
            parser.AddParsedSubObject(articlesGroup)
            ' For entries with a submenu, the closing li tag comes after the nested list, so the
            ' list stays inside the same li as its heading anchor.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </li>" & vbCrLf & "                <li>"))
            Dim usersLink As HtmlAnchor = __BuildControlmUzytkownicy()
            parser.AddParsedSubObject(usersLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim clientsLink As HtmlAnchor = __BuildControlmK()
            parser.AddParsedSubObject(clientsLink)
            Dim clientsGroup As HtmlGenericControl = __BuildControlgrupaKontrahenci()
            parser.AddParsedSubObject(clientsGroup)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </li>" & vbCrLf & "                <li>"))
            Dim definitionsLink As HtmlAnchor = __BuildControlmWyglad()
            parser.AddParsedSubObject(definitionsLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim reportsLink As HtmlAnchor = __BuildControlmStatystyka()
            parser.AddParsedSubObject(reportsLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim eventsLink As HtmlAnchor = __BuildControlmZdarzenia()
            parser.AddParsedSubObject(eventsLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim technicalLink As HtmlAnchor = __BuildControlmTechniczna()
            parser.AddParsedSubObject(technicalLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                <li>"))
            Dim licenceLink As HtmlAnchor = __BuildControlmLicencja()
            parser.AddParsedSubObject(licenceLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & vbTab & vbTab & "        <li>"))
            Dim logoutButton As LinkButton = __BuildControllbWyloguj()
            parser.AddParsedSubObject(logoutButton)
            ' Closes the last li, then navmenu and mainmenu; any entry added after lbWyloguj must
            ' go before this literal.
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                </ul>" & vbCrLf & "            </div>" & vbCrLf & "             "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlMenuRowCells(cells As TableCellCollection)
            ' The menu row holds exactly 1 cell, so the menu table is a single-cell wrapper.
            Dim cell As TableCell = __BuildControlMenuCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMenuRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me.Page)
            __BuildControlMenuRowCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlMenuRows(rows As TableRowCollection)
            Dim row As TableRow = __BuildControlMenuRow()
            rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTable3() As Table
            Dim tbl As New Table()
            Table3 = tbl
            tbl.ApplyStyleSheetSkin(Me.Page)
            tbl.ID = "Table3"
            tbl.CssClass = "tabMain"
            tbl.Width = New Unit(980.0, UnitType.Pixel)
            tbl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            ' Zero spacing and padding let the menu cell's background reach the table edges.
            ' Unlike the two upper tables, no horizontal alignment is set.
            tbl.CellSpacing = 0
            tbl.CellPadding = 0
            __BuildControlMenuRows(tbl.Rows)
            Return tbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlContentLogin() As ContentPlaceHolder
            Dim holder As New ContentPlaceHolder()
            ContentLogin = holder
            holder.ID = "ContentLogin"
            If Me.ContentTemplates IsNot Nothing Then
                ' Whenever ContentTemplates exists, the field is replaced by that dictionary's
                ' ContentLogin entry, which may be Nothing, so a template assigned earlier through
                ' Template_ContentLogin is discarded.
                __Template_ContentLogin = CType(Me.ContentTemplates("ContentLogin"), ITemplate)
            End If
            ' With a supplied template, the default header, replication table and menu are never
            ' built. tab, Table3, lbWyloguj and the other members those builders assign are then
            ' left unassigned by this master, so code using them must allow for Nothing.
            If __Template_ContentLogin IsNot Nothing Then
                __Template_ContentLogin.InstantiateIn(holder)
            Else
                Dim parser As IParserAccessor = holder
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & "    "))
                ' Default content in render order: header table, replication table, a br break,
                ' then the menu table.
                Dim headerTable As Table = __BuildControltab()
                parser.AddParsedSubObject(headerTable)
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "    " & vbTab & "    "))
                Dim replicationTable As Table = __BuildControlReplicationTable()
                parser.AddParsedSubObject(replicationTable)
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "                " & vbCrLf & "            "))
                Dim menuTable As Table = __BuildControlTable3()
                parser.AddParsedSubObject(menuTable)
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab))
            End If
            Return holder
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAdminContent() As ContentPlaceHolder
            Dim holder As New ContentPlaceHolder()
            AdminContent = holder
            holder.ID = "AdminContent"
            If Me.ContentTemplates IsNot Nothing Then
                ' Same replacement rule as ContentLogin: when ContentTemplates is present, its
                ' AdminContent entry, even Nothing, replaces the field.
                __Template_AdminContent = CType(Me.ContentTemplates("AdminContent"), ITemplate)
            End If
            If __Template_AdminContent IsNot Nothing Then
                __Template_AdminContent.InstantiateIn(holder)
            Else
                Dim parser As IParserAccessor = holder
                ' Without a template the body placeholder renders only whitespace, so content
                ' pages are expected to fill it.
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            End If
            Return holder
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllStopka() As Label
            Dim lbl As New Label()
            lStopka = lbl
            lbl.ApplyStyleSheetSkin(Me.Page)
            lbl.ID = "lStopka"
            ' Unlike the empty labels above, lStopka starts with fixed footer text.
            lbl.Text = "System obsługi transakcji internetowych"
            Return lbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlFooterTextCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.CssClass = "text11"
            ' The text cell has no width of its own, so it takes whatever the 980 px table leaves
            ' after the 60 px logo cell, with its text pushed right against the logo.
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim lbl As Label = __BuildControllStopka()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableCell7() As TableCell
            Dim cell As New TableCell()
            TableCell7 = cell
            cell.ApplyStyleSheetSkin(Me.Page)
            cell.ID = "TableCell7"
            ' Fixed 60 px width for the logo cell at the footer's right end.
            cell.Width = New Unit(60.0, UnitType.Pixel)
            Dim parser As IParserAccessor = cell
            ' Raw HTML, so the ../Obrazki image path is resolved by the browser relative to the
            ' request URL rather than by the server.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <a href=""http://www.vendor.example"" target=""_blank""><img src=""../Obrazki/torravan_m.gif"" alt=""logo_torravan"" style=""border-width:0"" /></a>" & vbCrLf & "                    "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlFooterRowCells(cells As TableCellCollection)
            Dim textCell As TableCell = __BuildControlFooterTextCell()
            cells.Add(textCell)
            Dim logoCell As TableCell = __BuildControlTableCell7()
            cells.Add(logoCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTableRow4() As TableRow
            Dim row As New TableRow()
            TableRow4 = row
            row.ApplyStyleSheetSkin(Me.Page)
            row.ID = "TableRow4"
            __BuildControlFooterRowCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlFooterRows(rows As TableRowCollection)
            Dim row As TableRow = __BuildControlTableRow4()
            rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTable5() As Table
            ' The footer table sets no border width and uses 3 px padding, relying on the stopka
            ' class for its look.
            Dim tbl As New Table()
            Table5 = tbl
            tbl.ApplyStyleSheetSkin(Me.Page)
            tbl.ID = "Table5"
            tbl.Width = New Unit(980.0, UnitType.Pixel)
            tbl.CellSpacing = 0
            tbl.CellPadding = 3
            tbl.CssClass = "stopka"
            __BuildControlFooterRows(tbl.Rows)
            Return tbl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlContentStopka() As ContentPlaceHolder
            Dim holder As New ContentPlaceHolder()
            ContentStopka = holder
            holder.ID = "ContentStopka"
            If Me.ContentTemplates IsNot Nothing Then
                ' Same replacement rule as the other placeholders; a missing ContentStopka entry
                ' leaves the field Nothing and brings in the default footer.
                __Template_ContentStopka = CType(Me.ContentTemplates("ContentStopka"), ITemplate)
            End If
            If __Template_ContentStopka IsNot Nothing Then
                __Template_ContentStopka.InstantiateIn(holder)
            Else
                Dim parser As IParserAccessor = holder
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
                ' Table5, TableRow4, TableCell7 and lStopka are assigned only on this default
                ' path, so a supplied footer template leaves them unassigned.
                Dim footerTable As Table = __BuildControlTable5()
                parser.AddParsedSubObject(footerTable)
                parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & vbCrLf & "          "))
            End If
            Return holder
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
            ' The script manager is added before all three placeholders. A ScriptManager must
            ' precede any control that depends on it, so UpdatePanels from content pages find it.
            Dim manager As AjaxControlToolkit.ToolkitScriptManager = __BuildControltsm()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     " & vbCrLf & vbTab))
            Dim loginHolder As ContentPlaceHolder = __BuildControlContentLogin()
            ' Placeholders follow in fixed order (login area, main content, footer), which is also
            ' their order in the rendered page.
            parser.AddParsedSubObject(loginHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            Dim contentHolder As ContentPlaceHolder = __BuildControlAdminContent()
            parser.AddParsedSubObject(contentHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbTab))
            Dim footerHolder As ContentPlaceHolder = __BuildControlContentStopka()
            parser.AddParsedSubObject(footerHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(master As admin_site1_master)
            Dim parser As IParserAccessor = master
            ' The master itself is the root parser: the doctype and opening html tag are plain
            ' literals, followed by the server head, the body literal, form1 and the closing tags,
            ' in that order.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" >" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & vbCrLf))
            Dim head As HtmlHead = __BuildControlHead()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & vbCrLf & "    "))
            ' form1 is the only server form in the tree, so every postback control from the
            ' placeholders, lbWyloguj included, sits inside it.
            Dim form As HtmlForm = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base class initialization runs first; __BuildControlTree then fills Controls
            ' once per instance, so later lifecycle stages see the complete tree.
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub

    End Class
End Namespace
