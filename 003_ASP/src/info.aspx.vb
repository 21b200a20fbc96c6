' Builds the control tree of a content page that runs inside the ~/Main.Master master page and
' fills its ContentDane placeholder. FrameworkInitialize calls BuildControlTree, which sets the
' master page and registers BuildContent as that placeholder's template. When the template is
' instantiated, BuildContent adds one 980-pixel table, built by a chain of Build/Add helpers with
' one helper per row and per cell. The five rows, top to bottom, are a spacer, the lInfo label, a
' spacer, the lbSklep link button and a spacer. Shared fields cache the file dependency list, so
' it is built only once.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class info_info_aspx
        Inherits torravan.info
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by all instances. Once it is True, later constructions skip rebuilding the
        ''' dependency list.
        ''' </summary>
        Private Shared initialized As Boolean
        ''' <summary>
        ''' Holds the wrapped dependencies on this page's markup and its master page file.
        ''' FrameworkInitialize attaches them to every instance.
        ''' </summary>
        Private Shared fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' This path is what relative URLs in the page resolve against.
            Me.AppRelativeVirtualPath = "~/Info/info.aspx"
            If Not initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/Info/info.aspx"
                dependencies(1) = "~/Main.Master"
                fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            ' Runs on every construction, not only the first, so every request sets the server
            ' script timeout to this value.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' With False, event handlers are not wired to methods by name, so any handler must
                ' be attached explicitly.
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTopSpacerCell() As TableCell
            Dim cell As New TableCell()
            ' The skin is applied before any explicit property is set, so values assigned
            ' afterwards override the skin. Every Build helper follows this order.
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub AddTopSpacerCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildTopSpacerCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTopSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            ' Gives the top spacer a height of 20 pixels. The middle spacer uses 10 pixels and the
            ' bottom spacer uses 20 pixels.
            row.Height = New Unit(20.0R, UnitType.Pixel)
            AddTopSpacerCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildInfoLabel() As Label
            Dim label As New Label()
            ' Assigned to lInfo before it is configured, so the field and the control in the tree
            ' are the same object.
            lInfo = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lInfo"
            ' Starts empty, so the cell shows nothing unless other code sets lInfo.Text.
            label.Text = ""
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildInfoCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.CssClass = "text14"
            Dim label As Label = BuildInfoLabel()
            Dim parser As IParserAccessor = cell
            ' Adding the label through the parser interface makes it a child control of the cell.
            parser.AddParsedSubObject(label)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub AddInfoCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildInfoCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildInfoRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            AddInfoCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildMiddleSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub AddMiddleSpacerCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildMiddleSpacerCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildMiddleSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0R, UnitType.Pixel)
            AddMiddleSpacerCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildShopLink() As LinkButton
            Dim link As New LinkButton()
            ' Stored in lbSklep, so the field refers to the same button that is placed in the
            ' table.
            lbSklep = link
            link.ApplyStyleSheetSkin(Me)
            link.ID = "lbSklep"
            Dim parser As IParserAccessor = link
            ' The caption is a child literal control, not the Text property. Changing the visible
            ' text means changing this literal.
            parser.AddParsedSubObject(New LiteralControl("Powrót do sklepu"))
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildShopLinkCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.CssClass = "text12"
            Dim link As LinkButton = BuildShopLink()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(link)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub AddShopLinkCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildShopLinkCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildShopLinkRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            AddShopLinkCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBottomSpacerCell() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub AddBottomSpacerCells(ByVal cells As TableCellCollection)
            Dim cell As TableCell = BuildBottomSpacerCell()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildBottomSpacerRow() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(20.0R, UnitType.Pixel)
            AddBottomSpacerCells(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub AddTableRows(ByVal rows As TableRowCollection)
            ' The order of the Add calls is the order in which the rows render: 20px spacer, info,
            ' 10px spacer, link, 20px spacer.
            Dim topSpacer As TableRow = BuildTopSpacerRow()
            rows.Add(topSpacer)
            Dim infoRow As TableRow = BuildInfoRow()
            rows.Add(infoRow)
            Dim middleSpacer As TableRow = BuildMiddleSpacerRow()
            rows.Add(middleSpacer)
            Dim shopLinkRow As TableRow = BuildShopLinkRow()
            rows.Add(shopLinkRow)
            Dim bottomSpacer As TableRow = BuildBottomSpacerRow()
            rows.Add(bottomSpacer)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function BuildTable() As Table
            Dim table As New Table()
            Table2 = table
            ' The table is built inside a template, so this ties it to the page for resolving
            ' paths and skins.
            table.TemplateControl = Me
            table.ApplyStyleSheetSkin(Me)
            table.ID = "Table2"
            table.Width = New Unit(980.0R, UnitType.Pixel)
            table.CssClass = "tabMain"
            AddTableRows(table.Rows)
            Return table
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildContent(ByVal container As Control)
            Dim parser As IParserAccessor = container
            ' These whitespace literals reproduce the spacing of the markup before and after the
            ' table. They do not affect layout.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim table As Table = BuildTable()
            parser.AddParsedSubObject(table)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub BuildControlTree(ByVal page As info_info_aspx)
            page.MasterPageFile = "~/Main.Master"
            ' Culture is initialized before the content template is registered.
            Me.InitializeCulture()
            ' BuildContent does not run here. It runs only when the master page instantiates the
            ' ContentDane placeholder, and that is when lInfo, lbSklep and Table2 get their
            ' values.
            Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContent)))
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialization runs first, then the tree is built. MasterPageFile can only
            ' be set this early, before PreInit completes.
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
            Me.AddWrappedFileDependencies(fileDependencies)
            ' Marks the request for validation. Form, query string and cookie values are checked
            ' when they are first read, and dangerous-looking input raises an exception.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed constant, so the value is the same for every instance of this page
            ' type.
            Return 1712406773
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Passes the request straight to the base handler, which runs the whole page life
            ' cycle.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
