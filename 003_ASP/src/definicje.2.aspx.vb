' Builds the admin page's control tree in code instead of parsing markup at run time.
' FrameworkInitialize runs the chain: it sets the master page and title, then registers a template
' for the "AdminContent" placeholder. When that template is instantiated, __BuildControlContent1
' adds extenders, a progress indicator and a sequence of tables, with literal whitespace between
' them. Each builder creates one control, applies the skin, sets its ID and layout, often stores
' it in a page field, and calls further builders for its children, so the call nesting mirrors the
' markup nesting. The order of the add calls fixes the render order.
Imports torravan
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
    Partial Public Class admin_definicje_aspx
        Inherits torravan.Definicje
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Makes the 5-pixel spacer row. It stores the row in TableRow7 before filling it, so the
        ''' field and the tree refer to the same instance.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow7() As TableRow
            Dim row As New TableRow()
            TableRow7 = row
            ' The skin is applied before any explicit properties are set, so the ID and Height set
            ' below override skin values rather than being overwritten by them.
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow7"
            row.Height = New Unit(5.0, UnitType.Pixel)
            __BuildControl__control419(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Builds the lInfo message label. Its text starts empty, so it renders as an empty element
        ''' styled by the "error" class until its Text is assigned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllInfo() As Label
            Dim infoLabel As New Label()
            lInfo = infoLabel
            infoLabel.ApplyStyleSheetSkin(Me)
            infoLabel.ID = "lInfo"
            infoLabel.Text = ""
            infoLabel.CssClass = "error"
            Return infoLabel
        End Function

        ''' <summary>
        ''' The cell spans two columns so the message is not confined to one column, and it holds
        ''' only the lInfo label.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell11() As TableCell
            Dim cell As New TableCell()
            TableCell11 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell11"
            cell.ColumnSpan = 2
            Dim infoLabel As Label = __BuildControllInfo()
            ' Adding through IParserAccessor inserts the label as a child exactly as parsed markup
            ' would.
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(infoLabel)
            Return cell
        End Function

        ''' <summary>
        ''' Fills a row's cell collection with the single message cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control420(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell11()
            cells.Add(cell)
        End Sub

        ''' <summary>
        ''' The 20-pixel row carrying the message cell; __BuildControl__control405 appends it last.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow8() As TableRow
            Dim row As New TableRow()
            TableRow8 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow8"
            row.Height = New Unit(20.0, UnitType.Pixel)
            __BuildControl__control420(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Rows are appended in exactly this order and display top to bottom that way. The sequence
        ''' 26, 25, 42, 43, 6, 5 is deliberate, and the call order here wins over the numbering in
        ''' the names.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control405(ByVal rows As TableRowCollection)
            rows.Add(__BuildControl__control406())
            rows.Add(__BuildControlTableRow1())
            rows.Add(__BuildControlTableRow2())
            rows.Add(__BuildControlTableRow3())
            rows.Add(__BuildControlTableRow4())
            rows.Add(__BuildControlTableRow26())
            rows.Add(__BuildControlTableRow25())
            rows.Add(__BuildControlTableRow42())
            rows.Add(__BuildControlTableRow43())
            rows.Add(__BuildControlTableRow6())
            rows.Add(__BuildControlTableRow5())
            rows.Add(__BuildControlTableRow7())
            rows.Add(__BuildControlTableRow8())
        End Sub

        ''' <summary>
        ''' This table gets no ID and no field, so other code can reach it only through the panel's
        ''' Controls collection.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control404() As Table
            Dim tbl As New Table()
            tbl.ApplyStyleSheetSkin(Me)
            __BuildControl__control405(tbl.Rows)
            Return tbl
        End Function

        ''' <summary>
        ''' The content panel holds the filter table followed by the rows table. The literal
        ''' controls reproduce the markup's line breaks and indentation in the output HTML.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlpFiltrNumeruH4() As Panel
            Dim pnl As New Panel()
            pFiltrNumeruH4 = pnl
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "pFiltrNumeruH4"
            Dim parser As IParserAccessor = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab))
            Dim filterTable As Table = __BuildControl__control396()
            parser.AddParsedSubObject(filterTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            Dim rowsTable As Table = __BuildControl__control404()
            parser.AddParsedSubObject(rowsTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return pnl
        End Function

        ''' <summary>
        ''' Puts the CollapsiblePanelExtender, the pNFiltrNumeruH4 panel and the pFiltrNumeruH4
        ''' panel into one cell in that order, keeping all three under the same parent.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control395() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim extender As CollapsiblePanelExtender = __BuildControlcpeFiltrNumeruH4()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(extender)
            Dim headerPanel As Panel = __BuildControlpNFiltrNumeruH4()
            parser.AddParsedSubObject(headerPanel)
            Dim contentPanel As Panel = __BuildControlpFiltrNumeruH4()
            parser.AddParsedSubObject(contentPanel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control394(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control395()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control393() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control394(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' An empty cell with only the skin applied, used as filler in the spacer row below.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control423() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control422(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control423()
            cells.Add(cell)
        End Sub

        ''' <summary>
        ''' A 5-pixel spacer row containing one empty cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control421() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(5.0, UnitType.Pixel)
            __BuildControl__control422(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' Table2 gets three rows: the row from control390, the row holding the collapsible filter
        ''' cell, and the trailing spacer.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control389(ByVal rows As TableRowCollection)
            rows.Add(__BuildControl__control390())
            rows.Add(__BuildControl__control393())
            rows.Add(__BuildControl__control421())
        End Sub

        ''' <summary>
        ''' Table2 is built inside a template, so TemplateControl is set to the page explicitly. It
        ''' is 980 pixels wide, centered and borderless, with 3 pixels of spacing and no padding.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTable2() As Table
            Dim tbl As New Table()
            Table2 = tbl
            tbl.TemplateControl = Me
            tbl.ApplyStyleSheetSkin(Me)
            tbl.ID = "Table2"
            tbl.CssClass = "tabMain"
            tbl.HorizontalAlign = HorizontalAlign.Center
            tbl.Width = New Unit(980.0, UnitType.Pixel)
            tbl.BorderWidth = New Unit(0.0, UnitType.Pixel)
            tbl.CellSpacing = 3
            tbl.CellPadding = 0
            __BuildControl__control389(tbl.Rows)
            Return tbl
        End Function

        ''' <summary>
        ''' Invoked through CompiledTemplateBuilder when the master page instantiates the
        ''' AdminContent template into its container. Controls render in add order: the
        ''' always-visible extender, the progress indicator, then Tables 1, 8, 5, 12, 112, 22 and 2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    "))
            Dim visibleExtender As AlwaysVisibleControlExtender = __BuildControlAlwaysVisibleControlExtender1()
            parser.AddParsedSubObject(visibleExtender)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab))
            Dim progress As UpdateProgress = __BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim table1Control As Table = __BuildControlTable1()
            parser.AddParsedSubObject(table1Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim table8Control As Table = __BuildControlTable8()
            parser.AddParsedSubObject(table8Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim table5Control As Table = __BuildControlTable5()
            parser.AddParsedSubObject(table5Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf))
            Dim table12Control As Table = __BuildControlTable12()
            parser.AddParsedSubObject(table12Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim table112Control As Table = __BuildControlTable112()
            parser.AddParsedSubObject(table112Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim table22Control As Table = __BuildControlTable22()
            parser.AddParsedSubObject(table22Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf))
            Dim table2Control As Table = __BuildControlTable2()
            parser.AddParsedSubObject(table2Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' MasterPageFile has to be assigned here because ASP.NET accepts it only up to PreInit;
        ''' setting it later throws.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal target As admin_definicje_aspx)
            target.MasterPageFile = "~/Admin/Site1.Master"
            target.Title = "Torravan - definicje"
            Me.InitializeCulture()
            ' "AdminContent" must match a ContentPlaceHolder ID in Site1.Master, otherwise the
            ' content has nowhere to go.
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        End Sub

        ''' <summary>
        ''' The order matters. The base initializes first, the string resource pointer is set before
        ''' any literal is built, the tree is built, and file dependencies are registered
        ''' afterwards.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        ''' <summary>
        ''' Returns a fixed integer that the framework mixes into view state validation for this
        ''' page type.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -810844926
        End Function

        ''' <summary>
        ''' Passes the request straight to the base implementation without adding any behaviour.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
