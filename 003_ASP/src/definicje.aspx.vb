' Builds the control tree of an administration page for definitions, on top of the page logic in
' torravan.Definicje. The constructor sets the page's virtual path. Once per application domain,
' it also loads the string resource and the file dependency list into shared fields. It then
' raises the script timeout on every construction. Each builder creates one control, usually
' applies the theme skin before setting properties, stores the control in the page field of the
' same name where the code assigns one, and returns it. Callers add the results to their parents
' in render order, nesting from table to row, cell collection, cell and leaf control.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Partial Public Class admin_definicje_aspx
    Inherits torravan.Definicje
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of the page. The first constructed instance sets it to True after
    ''' filling the two fields below, so later instances skip the resource read and the dependency
    ''' setup.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the object returned by ReadStringResource. It is read once and kept for the life of
    ''' the application domain.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the two virtual paths the page depends on: the page file itself and its
    ''' master page. It is built once in the constructor.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Exposes the request's profile typed as DefaultProfile. The value comes from Context, so each
    ''' read reflects the current request.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return Context.Profile
        End Get
    End Property
    ''' <summary>
    ''' Runs for each instance of the page. The virtual path is set first because app-relative URLs
    ''' on this page are resolved against it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Admin/definicje.aspx"
        ' The block runs only while the shared flag is False. Once the flag is set, every later
        ' instance reuses the shared resource and dependency objects.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' An upper bound of 1 gives two slots: index 0 for the page file and index 1 for its
            ' master page.
            Dim dependencies(1) As String
            dependencies(0) = "~/Admin/definicje.aspx"
            dependencies(1) = "~/Admin/Site1.Master"
            ' The two paths are wrapped once and stored in a shared field, so the array is not
            ' rebuilt for each request.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' This sits outside the once-only block, so each request gets the raised limit.
        ' ScriptTimeout is in seconds, so 30,000,000 is about 347 days. ASP.NET applies the limit
        ' only when debug compilation is off.
        Server.ScriptTimeout = 30000000

    End Sub
    ''' <summary>
    ''' Returning False turns off automatic binding of Page_Load-style methods by name. Any page
    ''' event handler must therefore be attached explicitly to run.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Returns the current HttpApplication as the application's _global_asax type, giving typed
    ''' access to the members of the application class.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return Context.ApplicationInstance
        End Get
    End Property

    ''' <summary>
    ''' Creates the extender that keeps UpdateProgress1 fixed at the centre of the browser window,
    ''' both horizontally and vertically. TargetControlID is matched by ID, so it must stay equal to
    ''' the ID set in __BuildControlUpdateProgress1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAlwaysVisibleControlExtender1() As AjaxControlToolkit.AlwaysVisibleControlExtender
        Dim ctrl As New AjaxControlToolkit.AlwaysVisibleControlExtender()
        AlwaysVisibleControlExtender1 = ctrl
        ctrl.TemplateControl = Me
        ' The skin is applied before the properties below, so each property set explicitly here
        ' overrides the same property in the skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AlwaysVisibleControlExtender1"
        ctrl.TargetControlID = "UpdateProgress1"
        ctrl.HorizontalSide = AjaxControlToolkit.HorizontalSide.Center
        ctrl.VerticalSide = AjaxControlToolkit.VerticalSide.Middle
        Return ctrl
    End Function

    ''' <summary>
    ''' Leaf of the progress template: the loading image. It is assigned to no page field, so code
    ''' can reach it only through the control tree.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As Image
        Dim ctrl As New Image()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ImageX"
        ctrl.ImageUrl = "~/Obrazki/loadinfo2.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' The single cell of the progress box. It holds the processing text, a line break and the
    ''' loading image, centred both ways with a 1-pixel border.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Middle
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.BorderWidth = New Unit(1.0, UnitType.Pixel)
        Dim parser As IParserAccessor = ctrl
        ' The text is added as a LiteralControl before the image, so the message renders above it.
        ' Child order here is render order.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Trwa przetwarzanie ... <br />" & vbCrLf & "                            "))
        Dim image As Image = __BuildControl__control8()
        parser.AddParsedSubObject(image)
        Return ctrl
    End Function

    ''' <summary>
    ''' Each collection builder creates its cells and appends them, so the order of the Add calls
    ''' fixes the column order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control7()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control6(ctrl.Cells)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(rows As TableRowCollection)
        Dim row As TableRow = __BuildControl__control5()
        rows.Add(row)
    End Sub

    ''' <summary>
    ''' Outer box of the progress template: 300 by 160 pixels, centred, with one row and one cell.
    ''' Any further styling comes from the uprogress3 CSS class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As Table
        Dim ctrl As New Table()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableX"
        ctrl.Width = New Unit(300.0, UnitType.Pixel)
        ctrl.Height = New Unit(160.0, UnitType.Pixel)
        ctrl.CssClass = "uprogress3"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        __BuildControl__control4(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Template body for UpdateProgress1. It is called with the template's container each time the
    ''' template is instantiated, and it adds whitespace literals around a freshly built table each
    ''' time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      "))
        Dim table As Table = __BuildControl__control3()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Creates the progress control that shows its template while an asynchronous postback runs. No
    ''' AssociatedUpdatePanelID is set, so it responds to asynchronous postbacks from any
    ''' UpdatePanel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        UpdateProgress1 = ctrl
        ctrl.TemplateControl = Me
        ' The template is not built at this point. CompiledTemplateBuilder holds a delegate to
        ' __BuildControl__control2 and calls it when the control instantiates its template.
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        ctrl.ID = "UpdateProgress1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell spanning four columns. The row that holds it sets its height to 15 pixels.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 4
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control12()
        cells.Add(cell)
    End Sub

    ''' <summary>
    ''' Spacer row, 15 pixels high, with one empty cell spanning four columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        __BuildControl__control11(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Title cell spanning four columns, with the heading Definicje in the text16b class. The tabs
    ''' and line breaks in the literal only add whitespace to the HTML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 4
        ctrl.CssClass = "text16b"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "     Definicje" & vbCrLf & vbTab & "        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control15()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control14(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Hint cell spanning four columns. The Polish text says that this window defines dictionaries,
    ''' settings, the company header and messages visible to the user.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 4
        ctrl.CssClass = "text11"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbTab & "W tym oknie definiujesz własne słowniki, ustawienia, nagłówek firmowy oraz komunikaty, widoczne dla użytkownika." & vbCrLf & "        " & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control18()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control17(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Second empty four-column cell. Its row is also fixed at 15 pixels.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 4
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control21()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(15.0, UnitType.Pixel)
        __BuildControl__control20(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Separator cell: a horizontal rule spanning four columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 4
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <hr />" & vbCrLf))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control24()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control23(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Shows and hides panel pFiltrNumeruH1 when header panel pNFiltrNumeruH1 is clicked. Expand
    ''' and collapse use the same control ID, so one click target toggles both ways. The panel
    ''' starts collapsed, and SuppressPostBack keeps the toggling in the browser without a round
    ''' trip.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcpeFiltrNumeruH1() As AjaxControlToolkit.CollapsiblePanelExtender
        Dim ctrl As New AjaxControlToolkit.CollapsiblePanelExtender()
        cpeFiltrNumeruH1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cpeFiltrNumeruH1"
        ctrl.Collapsed = True
        ctrl.SuppressPostBack = True
        ctrl.ExpandControlID = "pNFiltrNumeruH1"
        ctrl.CollapseControlID = "pNFiltrNumeruH1"
        ctrl.TargetControlID = "pFiltrNumeruH1"
        ' CollapsedText and ExpandedText are equal, so Label1H keeps the same caption. Only
        ' Image1H changes: rozwin.gif when collapsed and zwin.gif when expanded.
        ctrl.CollapsedText = "Sposoby dostawy"
        ctrl.TextLabelID = "Label1H"
        ctrl.ExpandedText = "Sposoby dostawy"
        ctrl.ImageControlID = "Image1H"
        ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' Arrow image in the header. The extender refers to it through ImageControlID and swaps its
    ''' image according to the panel state.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage1H() As Image
        Dim ctrl As New Image()
        Image1H = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image1H"
        ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' Header caption. The extender's TextLabelID refers to this ID, so renaming one requires
    ''' renaming the other.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel1H() As Label
        Dim ctrl As New Label()
        Label1H = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1H"
        ctrl.Text = "Sposoby dostawy"
        ctrl.CssClass = "text13b"
        Return ctrl
    End Function

    ''' <summary>
    ''' Clickable header panel holding the arrow image and the caption, separated by whitespace
    ''' literals. Its ID is the expand and collapse trigger for cpeFiltrNumeruH1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpNFiltrNumeruH1() As Panel
        Dim ctrl As New Panel()
        pNFiltrNumeruH1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pNFiltrNumeruH1"
        ctrl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim image As Image = __BuildControlImage1H()
        parser.AddParsedSubObject(image)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
        Dim label As Label = __BuildControlLabel1H()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Cell spanning three columns whose content comes from the page's string resource: 274
    ''' characters starting at offset 14679. The markup it renders is therefore not written out in
    ''' this file. False marks the text as not restricted to ASCII.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 3
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14679, 274, False))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control33()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control32(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell in a row 10 pixels high, used only as vertical space.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control36()
        cells.Add(cell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0, UnitType.Pixel)
        __BuildControl__control35(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' First column of the selection row, 320 pixels wide, holding the prompt to choose a delivery
    ''' method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text11"
        ctrl.Width = New Unit(320.0, UnitType.Pixel)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Wybierz sposób dostawy:"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Delivery-method list. AutoPostBack makes each change of selection post the page back to the
    ''' server at once. No items are added here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldlSposDostawy() As DropDownList
        Dim ctrl As New DropDownList()
        dlSposDostawy = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlSposDostawy"
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Remove button. Like the add and edit buttons below, it sets only its ID, image and tooltip;
    ''' any click handling is attached outside these builders.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibUsunDostawa() As ImageButton
        Dim ctrl As New ImageButton()
        ibUsunDostawa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibUsunDostawa"
        ctrl.ImageUrl = "~/Obrazki/usun.gif"
        ctrl.ToolTip = "Usuń sposób dostawy"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibDodajDostawa() As ImageButton
        Dim ctrl As New ImageButton()
        ibDodajDostawa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibDodajDostawa"
        ctrl.ImageUrl = "~/Obrazki/dodaj.gif"
        ctrl.ToolTip = "Dodaj sposób dostawy"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibEdytujDostawa() As ImageButton
        Dim ctrl As New ImageButton()
        ibEdytujDostawa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibEdytujDostawa"
        ctrl.ImageUrl = "~/Obrazki/edytuj.gif"
        ctrl.ToolTip = "Edytuj sposób dostawy"
        Return ctrl
    End Function

    ''' <summary>
    ''' Middle column, 250 pixels wide and left-aligned. It holds the drop-down followed by the
    ''' remove, add and edit buttons, separated by non-breaking spaces, and the order of the
    ''' AddParsedSubObject calls is the on-screen order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "text11"
        ctrl.Width = New Unit(250.0, UnitType.Pixel)
        ctrl.HorizontalAlign = HorizontalAlign.Left
        Dim dropDown As DropDownList = __BuildControldlSposDostawy()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(dropDown)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp;&nbsp;" & vbCrLf & "                    "))
        Dim removeButton As ImageButton = __BuildControlibUsunDostawa()
        parser.AddParsedSubObject(removeButton)
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                    "))
        Dim addButton As ImageButton = __BuildControlibDodajDostawa()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                    "))
        Dim editButton As ImageButton = __BuildControlibEdytujDostawa()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Message label with the error class. It starts with empty text, so it shows nothing until
    ''' text is assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllInfoDostawy() As Label
        Dim ctrl As New Label()
        lInfoDostawy = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfoDostawy"
        ctrl.CssClass = "error"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Third column, 200 pixels wide, holding the message label next to the buttons.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.HorizontalAlign = HorizontalAlign.Left
        ctrl.Width = New Unit(200.0, UnitType.Pixel)
        Dim label As Label = __BuildControllInfoDostawy()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(label)
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the prompt cell, the controls cell and the message cell in that order, giving the row
    ''' its three columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control39()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control40()
        cells.Add(secondCell)
        Dim thirdCell As TableCell = __BuildControl__control41()
        cells.Add(thirdCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control38(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption cell for the delivery method's name field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Nazwa sposobu dostawy: " & vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Text box for the delivery method's name, styled by textBoxText. No length limit or validator
    ''' is set on it here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbDostawa() As TextBox
        Dim ctrl As New TextBox()
        tbDostawa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbDostawa"
        ctrl.CssClass = "textBoxText"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.HorizontalAlign = HorizontalAlign.Left
        Dim textBox As TextBox = __BuildControltbDostawa()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty third cell, so this row has the same three columns as the selection row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the caption, input and empty cells in column order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(cells As TableCellCollection)
        Dim firstCell As TableCell = __BuildControl__control44()
        cells.Add(firstCell)
        Dim secondCell As TableCell = __BuildControl__control45()
        cells.Add(secondCell)
        Dim thirdCell As TableCell = __BuildControl__control46()
        cells.Add(thirdCell)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control43(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption cell for the gross delivery cost field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Koszt dostawy brutto: " & vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Cost input as a plain text box. No numeric mode or validator is set here, so the value
    ''' reaches the server as whatever text was typed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbKosztDost() As TextBox
        Dim ctrl As New TextBox()
        tbKosztDost = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbKosztDost"
        ctrl.CssClass = "textBoxText"
        Return ctrl
    End Function

    ''' <summary>
    ''' Left-aligned cell holding only the cost text box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.HorizontalAlign = HorizontalAlign.Left
        Dim textBox As TextBox = __BuildControltbKosztDost()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(textBox)
        Return ctrl
    End Function
End Class
End Namespace
