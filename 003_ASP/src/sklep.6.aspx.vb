' Builds the control tree of the sklep page under the Main.Master master page. FrameworkInitialize
' points the page at its string resource and calls __BuildControlTree, which registers the
' ContentHead and ContentDane templates. The ContentDane template adds a message control and
' Table31, then hands rendering to __RenderContent2, which writes stored text around those two
' children. The middle row of Table31 holds theCell, which gets an always-visible extender, Panel2
' and four update panels in a fixed order. UpdatePanel1 refreshes only through the twenty-two
' async postback triggers gathered by __BuildControl__control399.
Imports System.Web
Imports System.Web.UI


Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep
    Implements System.Web.SessionState.IRequiresSessionState

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control421() As AsyncPostBackTrigger
        ' Makes UpdatePanel1 refresh asynchronously whenever gvArtykuly raises its Sorting event,
        ' so a sort does not need a full postback.
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "gvArtykuly"
        trigger.EventName = "Sorting"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control399(ByVal __ctrl As UpdatePanelTriggerCollection)
        ' Each helper from 400 to 421 returns one AsyncPostBackTrigger, and this method adds them
        ' in numbered order, giving 22 triggers for the collection passed in.
        Dim trigger400 As AsyncPostBackTrigger = __BuildControl__control400()
        __ctrl.Add(trigger400)
        Dim trigger401 As AsyncPostBackTrigger = __BuildControl__control401()
        __ctrl.Add(trigger401)
        Dim trigger402 As AsyncPostBackTrigger = __BuildControl__control402()
        __ctrl.Add(trigger402)
        Dim trigger403 As AsyncPostBackTrigger = __BuildControl__control403()
        __ctrl.Add(trigger403)
        Dim trigger404 As AsyncPostBackTrigger = __BuildControl__control404()
        __ctrl.Add(trigger404)
        Dim trigger405 As AsyncPostBackTrigger = __BuildControl__control405()
        __ctrl.Add(trigger405)
        Dim trigger406 As AsyncPostBackTrigger = __BuildControl__control406()
        __ctrl.Add(trigger406)
        Dim trigger407 As AsyncPostBackTrigger = __BuildControl__control407()
        __ctrl.Add(trigger407)
        Dim trigger408 As AsyncPostBackTrigger = __BuildControl__control408()
        __ctrl.Add(trigger408)
        Dim trigger409 As AsyncPostBackTrigger = __BuildControl__control409()
        __ctrl.Add(trigger409)
        Dim trigger410 As AsyncPostBackTrigger = __BuildControl__control410()
        __ctrl.Add(trigger410)
        Dim trigger411 As AsyncPostBackTrigger = __BuildControl__control411()
        __ctrl.Add(trigger411)
        Dim trigger412 As AsyncPostBackTrigger = __BuildControl__control412()
        __ctrl.Add(trigger412)
        Dim trigger413 As AsyncPostBackTrigger = __BuildControl__control413()
        __ctrl.Add(trigger413)
        Dim trigger414 As AsyncPostBackTrigger = __BuildControl__control414()
        __ctrl.Add(trigger414)
        Dim trigger415 As AsyncPostBackTrigger = __BuildControl__control415()
        __ctrl.Add(trigger415)
        Dim trigger416 As AsyncPostBackTrigger = __BuildControl__control416()
        __ctrl.Add(trigger416)
        Dim trigger417 As AsyncPostBackTrigger = __BuildControl__control417()
        __ctrl.Add(trigger417)
        Dim trigger418 As AsyncPostBackTrigger = __BuildControl__control418()
        __ctrl.Add(trigger418)
        Dim trigger419 As AsyncPostBackTrigger = __BuildControl__control419()
        __ctrl.Add(trigger419)
        Dim trigger420 As AsyncPostBackTrigger = __BuildControl__control420()
        __ctrl.Add(trigger420)
        Dim trigger421 As AsyncPostBackTrigger = __BuildControl__control421()
        __ctrl.Add(trigger421)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As New UpdatePanel()
        ' The field is assigned before the panel is configured, so page code can reach this
        ' instance through UpdatePanel1.
        UpdatePanel1 = panel
        ' The panel's content is built by __BuildControl__control191 when the template is
        ' instantiated, not here.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control191))
        panel.ID = "UpdatePanel1"
        ' With Conditional mode the panel re-renders only when one of its triggers fires or an
        ' update is requested, rather than on every asynchronous postback on the page.
        panel.UpdateMode = UpdatePanelUpdateMode.Conditional
        ' The triggers are filled straight into panel.Triggers, so the panel owns them from the
        ' start.
        __BuildControl__control399(panel.Triggers)
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltheCell() As WebControls.TableCell
        Dim cell As New WebControls.TableCell()
        theCell = cell
        cell.ApplyStyleSheetSkin(Me)
        ' At 770 px this cell takes most of the 980 px table, and the left cell in the same row
        ' gets the rest.
        cell.Width = New WebControls.Unit(770.0, WebControls.UnitType.Pixel)
        cell.VerticalAlign = WebControls.VerticalAlign.Top
        cell.ID = "theCell"
        ' AddParsedSubObject appends children in call order, so the order of the calls below is
        ' the order in which literals and panels appear on the page.
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & "    <div class=""uprogress""> </div>  " & vbCrLf & "        "))
        Dim extender As AjaxControlToolkit.AlwaysVisibleControlExtender = __BuildControlAlwaysVisibleControlExtender1()
        parser.AddParsedSubObject(extender)
        Dim panel2 As WebControls.Panel = __BuildControlPanel2()
        parser.AddParsedSubObject(panel2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "  " & vbCrLf & vbCrLf & "            " & vbCrLf & vbTab & "    " & vbCrLf & "        <div style=""width:100%;margin:2px 2px 2px 2px;"">" & vbCrLf & "            "))
        Dim infoKoszykPanel As UpdatePanel = __BuildControlupInfoKoszyk()
        parser.AddParsedSubObject(infoKoszykPanel)
        ' The divArt block starts hidden with display:none, so upArtykul renders inside it but is
        ' not shown until something changes that style.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbTab & vbCrLf & "        </div>" & vbCrLf & " " & vbCrLf & " " & vbCrLf & " " & vbCrLf & vbCrLf & "        <div id=""divArt"" style=""width:100%;margin:2px 2px 2px 2px; display:none;"">" & vbCrLf & "        "))
        Dim artykulPanel As UpdatePanel = __BuildControlupArtykul()
        parser.AddParsedSubObject(artykulPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "        " & vbCrLf & "       " & vbCrLf & "      " & vbCrLf & vbTab & vbTab & "<div>" & vbCrLf & "            "))
        Dim panel7 As UpdatePanel = __BuildControlUpdatePanel7()
        parser.AddParsedSubObject(panel7)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & vbTab & "    " & vbCrLf & vbTab & "    " & vbCrLf & "        "))
        Dim panel1 As UpdatePanel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel1)
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As WebControls.TableCellCollection)
        ' The middle row has exactly two cells: the cell from __BuildControl__control8 on the
        ' left, then theCell.
        Dim leftCell As WebControls.TableCell = __BuildControl__control8()
        __ctrl.Add(leftCell)
        Dim mainCell As WebControls.TableCell = __BuildControltheCell()
        __ctrl.Add(mainCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As WebControls.TableRow
        Dim row As New WebControls.TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control7(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control424() As WebControls.TableCell
        Dim cell As New WebControls.TableCell()
        cell.ApplyStyleSheetSkin(Me)
        ' A span of 2 lets this single cell stretch under both cells of the middle row.
        cell.ColumnSpan = 2
        Return cell
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control423(ByVal __ctrl As WebControls.TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control424()
        __ctrl.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control422() As WebControls.TableRow
        Dim row As New WebControls.TableRow()
        row.ApplyStyleSheetSkin(Me)
        ' A 20 px row with one spanning cell closes the table below the main row.
        row.Height = New WebControls.Unit(20.0, WebControls.UnitType.Pixel)
        __BuildControl__control423(row.Cells)
        Return row
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As WebControls.TableRowCollection)
        ' The table gets three rows: top, main, then bottom, in that order.
        Dim topRow As WebControls.TableRow = __BuildControl__control3()
        __ctrl.Add(topRow)
        Dim mainRow As WebControls.TableRow = __BuildControl__control6()
        __ctrl.Add(mainRow)
        Dim bottomRow As WebControls.TableRow = __BuildControl__control422()
        __ctrl.Add(bottomRow)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable31() As WebControls.Table
        Dim table As New WebControls.Table()
        ' Table31 is assigned before its properties are set, so the field and the returned control
        ' are one object.
        Table31 = table
        table.TemplateControl = Me
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table31"
        table.CssClass = "tabMain"
        table.HorizontalAlign = WebControls.HorizontalAlign.Center
        Dim size As WebControls.Unit = New WebControls.Unit(980.0, WebControls.UnitType.Pixel)
        table.Width = size
        ' The same Unit variable is reused, here as a 0 px border.
        size = New WebControls.Unit(0.0, WebControls.UnitType.Pixel)
        table.BorderWidth = size
        table.CellSpacing = 1
        table.CellPadding = 0
        __BuildControl__control2(table.Rows)
        Return table
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        ' msg is added before Table31, which puts it at index 0 and the table at index 1 of the
        ' container's Controls.
        Dim msgControl As HtmlControls.HtmlGenericControl = __BuildControlmsg()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(msgControl)
        Dim table As WebControls.Table = __BuildControlTable31()
        parser.AddParsedSubObject(table)
        ' Once this delegate is set, the container renders through __RenderContent2 and not
        ' through its default child rendering, so its children appear only where that method
        ' renders them.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent2))
    End Sub

    Private Sub __RenderContent2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Stored UTF-8 text is written from the page's string resource by offset and length, in
        ' two chunks around the client id.
        Me.WriteUTF8ResourceString(__w, 22617, 478, True)
        ' bZaloguj's rendered ClientID is placed between the two stored chunks, so the surrounding
        ' markup can refer to that control by the id it actually gets.
        __w.Write(bZaloguj.ClientID)
        Me.WriteUTF8ResourceString(__w, 23095, 2688, True)
        ' Index 0 is msg and index 1 is Table31 because of the add order in
        ' __BuildControlContent2; reordering those adds would swap them in the output.
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "    &nbsp;&nbsp;" & vbCrLf & "    " & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As sklep_aspx)
        ' The master page file is set while the tree is built, before the content templates are
        ' attached for its placeholders.
        __ctrl.MasterPageFile = "~/Main.Master"
        ' View state for this page is never encrypted.
        __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Never
        Me.InitializeCulture()
        ' Each template is keyed by a content placeholder name, so ContentHead and ContentDane
        ' must match placeholder names in the master page.
        Me.AddContentTemplate("ContentHead", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        ' These literals only add line breaks at page level; visible content comes through the two
        ' content templates.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The resource pointer is set before the tree is built, so later WriteUTF8ResourceString
        ' calls in __RenderContent2 can read from __stringResource.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        ' File dependencies are registered after the tree is built.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' ValidateInput turns on request validation, so suspicious values in form fields, query
        ' strings and cookies are rejected when they are read.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1518697740
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        ' Request processing is passed straight to the base page with nothing added.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
