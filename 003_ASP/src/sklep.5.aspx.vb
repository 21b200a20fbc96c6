Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep

    ''' <summary>
    ''' The debugger steps over this builder. It creates the "add filled in" link for the action row
    ''' and stores it in lbDodajWypelnione2 before returning it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllbDodajWypelnione2() As LinkButton
        ' Each call creates a new LinkButton and points lbDodajWypelnione2 at it, so a second call
        ' would leave the field holding a link different from the one added to the tree by the
        ' first call.
        Dim ctrl As New LinkButton()
        ' The page field points at this same instance, so handlers that read lbDodajWypelnione2
        ' see the control that is actually in the tree.
        lbDodajWypelnione2 = ctrl
        ' The skin is applied before the properties below, so CssClass "subMenu" set here
        ' overrides any skin value.
        ctrl.ApplyStyleSheetSkin(Me)
        ' The ID feeds the UniqueID that the link's postback script sends back, which is how the
        ' Click event is routed back to this control.
        ctrl.ID = "lbDodajWypelnione2"
        ctrl.CssClass = "subMenu"
        ' The cast is needed because Control implements IParserAccessor explicitly, so
        ' AddParsedSubObject cannot be called on ctrl directly.
        Dim parser As IParserAccessor = ctrl
        ' A single literal child of a LinkButton becomes the link's caption.
        parser.AddParsedSubObject(New LiteralControl("Dodaj wypełnione"))
        ' The caller appends the returned link to the action cell. The field was already set
        ' above, so it refers to this link even before the link has a parent.
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the single cell of the action row. Children render in the order they are added, so
    ''' the cell shows lbRealizuj2, a gap, lbOproznij2, a gap, then lbDodajWypelnione2.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control393() As TableCell
        Dim cell As New TableCell()
        ' The skin is applied before ColumnSpan and HorizontalAlign, so those two values win over
        ' anything the skin sets.
        cell.ApplyStyleSheetSkin(Me)
        ' This cell spans two columns, so the row has one cell across the full table width.
        cell.ColumnSpan = 2
        ' With right alignment the three links sit at the right edge of the two-column span, and
        ' the last one added ends up rightmost.
        cell.HorizontalAlign = HorizontalAlign.Right
        ' Each link is built and appended at once, one after another, so the order of these calls
        ' is the order on the page.
        Dim linkRealizuj As LinkButton = __BuildControllbRealizuj2()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(linkRealizuj)
        ' The &nbsp; keeps a visible gap between links. The newline and indentation after it
        ' collapse to at most one space in HTML.
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
        Dim linkOproznij As LinkButton = __BuildControllbOproznij2()
        parser.AddParsedSubObject(linkOproznij)
        ' This spacer differs from the first only in its whitespace, and that whitespace
        ' collapses, so both gaps render the same width.
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & vbTab & vbTab & "        "))
        Dim linkDodaj As LinkButton = __BuildControllbDodajWypelnione2()
        parser.AddParsedSubObject(linkDodaj)
        Return cell
    End Function

    ''' <summary>
    ''' Receives the row's cell collection rather than the row itself, so the caller decides which
    ''' row gets the cell. It adds exactly one cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control392(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control393()
        cells.Add(cell)
    End Sub

    ''' <summary>
    ''' Builds the action row. It holds one cell, and the ColumnSpan of 2 on that cell covers both
    ''' columns.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control391() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        ' The height is written as 10px on the row. A browser still makes the row taller when the
        ' links need more than 10 pixels.
        row.Height = New Unit(10.0, UnitType.Pixel)
        __BuildControl__control392(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Builds an empty cell with no ColumnSpan, text or children. In a two-column layout it
    ''' occupies only the first column of its row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control396() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control395(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControl__control396()
        cells.Add(cell)
    End Sub

    ''' <summary>
    ''' Builds a row holding only that empty cell. No height is set here, so the height comes from
    ''' the skin, if any, or from the browser.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control394() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control395(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Builds lb0, the first pager link. Unlike lb1 to lb10 it gets a fixed "..." caption, and so
    ''' does lb11 at the other end of the pager.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllb0() As LinkButton
        Dim ctrl As New LinkButton()
        lb0 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ' The trigger built in __BuildControl__control413 finds this link by the ID "lb0".
        ' Renaming the link here without changing that trigger breaks the partial refresh for this
        ' link.
        ctrl.ID = "lb0"
        ' All twelve pager links share the CommandName "ZmianaStrony", so one command handler can
        ' serve every page link. They are told apart only by their control, because no
        ' CommandArgument is set here.
        ctrl.CommandName = "ZmianaStrony"
        ' OnClientClick runs before the postback script. "move();" does not return false, so it
        ' never cancels the postback.
        ctrl.OnClientClick = "move();"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("..."))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the label that follows lb0 in the pager. Each link from lb0 to lb10 is followed by a
    ''' label built this same way, and only the ID and the field differ.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLab0() As Label
        Dim ctrl As New Label()
        Lab0 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab0"
        ' Two spaces collapse to one in HTML. The label works as a separator after its link and
        ' can be given other text at run time.
        ctrl.Text = "  "
        Return ctrl
    End Function

    ''' <summary>
    ''' lb1 to lb10 are built like lb0 except that they get no caption, so each renders as an empty
    ''' link with nothing to click until its Text is set at run time.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllb1() As LinkButton
        Dim ctrl As New LinkButton()
        lb1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb1"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllab1() As Label
        Dim ctrl As New Label()
        lab1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lab1"
        ctrl.Text = "  "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb2() As LinkButton
        Dim ctrl As New LinkButton()
        lb2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb2"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab2() As Label
        Dim ctrl As New Label()
        Lab2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab2"
        ctrl.Text = "  "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb3() As LinkButton
        Dim ctrl As New LinkButton()
        lb3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb3"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab3() As Label
        Dim ctrl As New Label()
        Lab3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab3"
        ctrl.Text = "  "
        Return ctrl
    End Function

    ''' <summary>
    ''' The middle pager links all repeat this pattern, with the same CommandName and client script
    ''' and with only the ID and field changing.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllb4() As LinkButton
        Dim ctrl As New LinkButton()
        lb4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb4"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab4() As Label
        Dim ctrl As New Label()
        Lab4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab4"
        ctrl.Text = "  "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb5() As LinkButton
        Dim ctrl As New LinkButton()
        lb5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb5"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab5() As Label
        Dim ctrl As New Label()
        Lab5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab5"
        ctrl.Text = "  "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb6() As LinkButton
        Dim ctrl As New LinkButton()
        lb6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb6"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab6() As Label
        Dim ctrl As New Label()
        Lab6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab6"
        ctrl.Text = "  "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb7() As LinkButton
        Dim ctrl As New LinkButton()
        lb7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb7"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab7() As Label
        Dim ctrl As New Label()
        Lab7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab7"
        ctrl.Text = "  "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb8() As LinkButton
        Dim ctrl As New LinkButton()
        lb8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb8"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab8() As Label
        Dim ctrl As New Label()
        Lab8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab8"
        ctrl.Text = "  "
        Return ctrl
    End Function

    ''' <summary>
    ''' lb9 and lb10 follow the same rules, and lb10 is the last link without a caption before lb11.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllb9() As LinkButton
        Dim ctrl As New LinkButton()
        lb9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb9"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab9() As Label
        Dim ctrl As New Label()
        Lab9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab9"
        ctrl.Text = "  "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllb10() As LinkButton
        Dim ctrl As New LinkButton()
        lb10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb10"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLab10() As Label
        Dim ctrl As New Label()
        Lab10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Lab10"
        ctrl.Text = "  "
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lb11, the closing pager link. Like lb0 it carries the "..." caption, and it is the
    ''' only pager link with no label after it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllb11() As LinkButton
        Dim ctrl As New LinkButton()
        lb11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lb11"
        ctrl.CommandName = "ZmianaStrony"
        ctrl.OnClientClick = "move();"
        ' The cast to IParserAccessor is needed to reach AddParsedSubObject, as in
        ' __BuildControllb0. The literal becomes this link's caption.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("..."))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the pager cell. Starting at lb0, it adds each link, then that link's label and a
    ''' spacer for lb0 through lb10, and finishes with lb11. The cell therefore holds twelve links,
    ''' eleven labels and eleven spacers, in the order lb0, Lab0, gap, lb1, lab1, gap and so on
    ''' through Lab10, gap, lb11.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltcPager() As TableCell
        Dim cell As New TableCell()
        ' The field gives page code direct access to the whole pager cell and its children, not
        ' only to the single links.
        tcPager = cell
        cell.ApplyStyleSheetSkin(Me)
        ' This cell spans two columns, matching the width of the action cell.
        cell.ColumnSpan = 2
        cell.ID = "tcPager"
        Dim link0 As LinkButton = __BuildControllb0()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(link0)
        Dim label0 As Label = __BuildControlLab0()
        parser.AddParsedSubObject(label0)
        ' Between two links the browser receives the label's two spaces, a line break with
        ' indentation, an &nbsp; and more indentation. The ordinary whitespace collapses, leaving
        ' roughly a space, the non-breaking space and another space.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link1 As LinkButton = __BuildControllb1()
        parser.AddParsedSubObject(link1)
        Dim label1 As Label = __BuildControllab1()
        parser.AddParsedSubObject(label1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link2 As LinkButton = __BuildControllb2()
        parser.AddParsedSubObject(link2)
        Dim label2 As Label = __BuildControlLab2()
        parser.AddParsedSubObject(label2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link3 As LinkButton = __BuildControllb3()
        parser.AddParsedSubObject(link3)
        Dim label3 As Label = __BuildControlLab3()
        parser.AddParsedSubObject(label3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link4 As LinkButton = __BuildControllb4()
        parser.AddParsedSubObject(link4)
        Dim label4 As Label = __BuildControlLab4()
        parser.AddParsedSubObject(label4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link5 As LinkButton = __BuildControllb5()
        parser.AddParsedSubObject(link5)
        Dim label5 As Label = __BuildControlLab5()
        parser.AddParsedSubObject(label5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link6 As LinkButton = __BuildControllb6()
        parser.AddParsedSubObject(link6)
        Dim label6 As Label = __BuildControlLab6()
        parser.AddParsedSubObject(label6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link7 As LinkButton = __BuildControllb7()
        parser.AddParsedSubObject(link7)
        Dim label7 As Label = __BuildControlLab7()
        parser.AddParsedSubObject(label7)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link8 As LinkButton = __BuildControllb8()
        parser.AddParsedSubObject(link8)
        Dim label8 As Label = __BuildControlLab8()
        parser.AddParsedSubObject(label8)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link9 As LinkButton = __BuildControllb9()
        parser.AddParsedSubObject(link9)
        Dim label9 As Label = __BuildControlLab9()
        parser.AddParsedSubObject(label9)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        Dim link10 As LinkButton = __BuildControllb10()
        parser.AddParsedSubObject(link10)
        Dim label10 As Label = __BuildControlLab10()
        parser.AddParsedSubObject(label10)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;" & vbCrLf & "                "))
        ' lb11 is added without a label or spacer after it, so the pager ends right after its
        ' caption.
        Dim link11 As LinkButton = __BuildControllb11()
        parser.AddParsedSubObject(link11)
        Return cell
    End Function

    ''' <summary>
    ''' Adds the pager cell as the only cell of the row whose cell collection is passed in.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control398(cells As TableCellCollection)
        Dim cell As TableCell = __BuildControltcPager()
        cells.Add(cell)
    End Sub

    ''' <summary>
    ''' Builds the pager row. Its one cell spans two columns, like the action row's cell.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control397() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        __BuildControl__control398(row.Cells)
        Return row
    End Function

    ''' <summary>
    ''' Fills Table1's rows in render order: the rows from __BuildControl__control193, 196, 199, 202
    ''' and 388 come first, then the action row, the empty-cell row and the pager row. Reordering
    ''' these Add calls reorders the rows on the page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control192(rows As TableRowCollection)
        Dim row1 As TableRow = __BuildControl__control193()
        rows.Add(row1)
        Dim row2 As TableRow = __BuildControl__control196()
        rows.Add(row2)
        Dim row3 As TableRow = __BuildControl__control199()
        rows.Add(row3)
        Dim row4 As TableRow = __BuildControl__control202()
        rows.Add(row4)
        Dim row5 As TableRow = __BuildControl__control388()
        rows.Add(row5)
        Dim row6 As TableRow = __BuildControl__control391()
        rows.Add(row6)
        Dim row7 As TableRow = __BuildControl__control394()
        rows.Add(row7)
        Dim row8 As TableRow = __BuildControl__control397()
        rows.Add(row8)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable1() As Table
        ' The table is stored in Table1 before any row is built, so the field refers to this
        ' instance while its rows are being added.
        Dim ctrl As New Table()
        Table1 = ctrl
        ' TemplateControl is set only on controls added straight to the container. Nested controls
        ' find it through their parent chain.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ' Table1 takes 100% of the width of its container.
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ' The row builders only receive the Rows collection. They do not read ID or Width, so the
        ' order of these steps does not affect the rows.
        __BuildControl__control192(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds lCount, the label that follows the caption text below Table1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllCount() As Label
        Dim ctrl As New Label()
        lCount = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lCount"
        ' The label starts empty, so after the caption "Wybranych artykułów: " nothing appears
        ' until Text is set.
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the given container in this order: whitespace, Table1, the caption "Wybranych
    ''' artykułów: ", lCount, then trailing whitespace. The caption is a plain literal, so at run
    ''' time only lCount's part of that line can change.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control191(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim table As Table = __BuildControlTable1()
        parser.AddParsedSubObject(table)
        ' The caption ends with a space, so the count set in lCount appears one space after the
        ' colon.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab & "Wybranych artykułów: "))
        Dim countLabel As Label = __BuildControllCount()
        parser.AddParsedSubObject(countLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    ''' <summary>
    ''' An AsyncPostBackTrigger has effect only once it is in an UpdatePanel's Triggers collection.
    ''' Every trigger builder from here down just creates a trigger and returns it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control400() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' ControlID is resolved when the UpdatePanel registers its triggers. If no control with
        ' this ID can be found, registration throws an InvalidOperationException.
        trigger.ControlID = "bWyszukaj"
        ' EventName must name an event that the control exposes. A name the control lacks also
        ' makes trigger registration fail.
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control401() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' bResetuj gets its own trigger with the same event as bWyszukaj, so both buttons start a
        ' partial postback.
        trigger.ControlID = "bResetuj"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control402() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "tvKategorie"
        ' The tree view raises SelectedNodeChanged rather than Click, so this trigger uses a
        ' different EventName.
        trigger.EventName = "SelectedNodeChanged"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control403() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' There is one trigger for each pager link, lb1 to lb10 here and lb0 and lb11 further
        ' down. A pager link left without a trigger does not cause this refresh when clicked.
        trigger.ControlID = "lb1"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control404() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb2"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control405() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb3"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control406() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb4"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control407() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb5"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control408() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb6"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control409() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb7"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control410() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb8"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control411() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb9"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control412() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb10"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' The triggers for lb0 and lb11 come after those for lb1 to lb10. The order of triggers does
    ''' not matter, because each trigger is matched by its ControlID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control413() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb0"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' With this trigger every pager link from lb0 to lb11 has one, so a click on any of the twelve
    ''' refreshes the panel asynchronously.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control414() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lb11"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' lbZamienniki and lbPowiazane each get their own Click trigger, the same way the pager links
    ''' do.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control415() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lbZamienniki"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control416() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lbPowiazane"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' ibZmiana is registered with the Click event. Its ID must resolve to a control that exposes
    ''' Click, or trigger registration fails.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control417() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "ibZmiana"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control418() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lbDodajWypelnione"
        ' lbDodajWypelnione and lbDodajWypelnione2 are separate controls. Each one needs its own
        ' trigger.
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' Pairs with __BuildControl__control418, so both "add filled in" links cause partial
    ''' postbacks.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control419() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' This ID must match the one set in __BuildControllbDodajWypelnione2.
        trigger.ControlID = "lbDodajWypelnione2"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control420() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "ibZmiana"
        trigger.EventName = "Click"
        Return trigger
    End Function

End Class
End Namespace
