' Assembles part of the shop page's server control tree: a cart summary panel and a product
' picture panel, both refreshed conditionally, and a two-cell table row that pairs that picture
' with a product details block. Each builder creates one control, stores it in the matching page
' field, applies the theme skin, sets fixed properties and returns it. Container builders call
' child builders in render order and interleave them with literal markup. Update panel content is
' built through template delegates, so fields for controls inside a template are set only when the
' panel instantiates its template. Many detail controls start hidden and rely on page code to show
' and fill them.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class sklep_aspx
    Inherits torravan.sklep

    ''' <summary>
    ''' Creates the suffix label shown after the cart price; it starts hidden, so it renders nothing
    ''' until page code sets Visible to True. TemplateControl is set to the page since the label is
    ''' created inside a template, so it resolves relative paths and resources against the page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControll3() As Label
        Dim ctrl As New Label()
        ' Storing the instance in the page field is what lets page code reach and toggle this
        ' label; the assignment runs again each time the template is instantiated.
        l3 = ctrl
        ctrl.TemplateControl = Me
        ' The skin is applied before ID and Text are set, so the explicit values below override
        ' any value the theme's skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "l3"
        ctrl.Text = " zł brutto"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Template body of the cart summary panel. AddParsedSubObject appends children in call order,
    ''' which is also render order: the opening b tag in the first literal is closed only by the
    ''' last literal, so the literals must keep their order to keep the markup balanced.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control156(container As Control)
        ' Casting to IParserAccessor lets children be added the way the page parser adds them, so
        ' literals and controls end up in the container's Controls collection.
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "           " & vbCrLf & "                 <b>" & vbCrLf & "                 "))
        parser.AddParsedSubObject(__BuildControllInfoKoszyk())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
        parser.AddParsedSubObject(__BuildControll1())
        parser.AddParsedSubObject(__BuildControllTowary())
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                 "))
        parser.AddParsedSubObject(__BuildControll2())
        parser.AddParsedSubObject(__BuildControll2a())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
        ' The price label is followed directly by the hidden suffix label, so both render side by
        ' side once page code makes the suffix visible.
        parser.AddParsedSubObject(__BuildControllCena())
        parser.AddParsedSubObject(__BuildControll3())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 </b>             " & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Each trigger below names a control by its string ID and the Click event. When the panel
    ''' initializes its triggers, the ID must resolve to a control reachable from the panel's naming
    ''' container or initialization throws. A Click on that control then refreshes the panel during
    ''' an asynchronous postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control158() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' Renaming the target control without updating this string breaks the link between that
        ' control and the cart panel.
        trigger.ControlID = "lbOproznij"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lbDodajWypelnione"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control160() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' lbOproznij2 and lbDodajWypelnione2 are registered separately from their counterparts;
        ' each control that should refresh the cart needs its own trigger.
        trigger.ControlID = "lbOproznij2"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control161() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "lbDodajWypelnione2"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control162() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' A click on bZaloguj also counts as a refresh cause for the cart panel.
        trigger.ControlID = "bZaloguj"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control163() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "bDodajArt"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' Fills the cart panel's trigger collection with six asynchronous triggers. With the panel in
    ''' Conditional mode, these clicks, postbacks from controls inside the panel and explicit Update
    ''' calls are what cause it to re-render.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control157(triggers As UpdatePanelTriggerCollection)
        triggers.Add(__BuildControl__control158())
        triggers.Add(__BuildControl__control159())
        triggers.Add(__BuildControl__control160())
        triggers.Add(__BuildControl__control161())
        triggers.Add(__BuildControl__control162())
        triggers.Add(__BuildControl__control163())
    End Sub

    ''' <summary>
    ''' Builds the cart summary panel. Its content template only stores a delegate to the template
    ''' body builder, so the labels inside are created when the panel instantiates the template, not
    ''' here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlupInfoKoszyk() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        upInfoKoszyk = ctrl
        ' CompiledTemplateBuilder wraps the delegate so the body builder runs on each
        ' instantiation, producing fresh controls and re-assigning their page fields every time.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control156))
        ctrl.ID = "upInfoKoszyk"
        ' Conditional mode means an asynchronous postback from elsewhere on the page leaves this
        ' panel's markup unchanged, unless one of its triggers fired or page code calls Update.
        ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        ' Triggers are added straight into the panel's collection, which is why that builder takes
        ' the collection instead of returning a value.
        __BuildControl__control157(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the product picture. The placeholder ImageUrl is resolved from the application root
    ''' through the tilde and is what renders until page code assigns another path.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlimgZdjecie() As Image
        Dim ctrl As New Image()
        imgZdjecie = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgZdjecie"
        ctrl.ImageUrl = "~/Obrazki/0.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the link wrapping the product picture; Target _blank opens it in a new browser
    ''' window or tab. The picture is the link's only child, so it renders inside the anchor, and
    ''' clicking it follows NavigateUrl, which is not set here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhlink() As HyperLink
        Dim ctrl As New HyperLink()
        hlink = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "hlink"
        ctrl.Target = "_blank"
        ' The child is built before it is parsed into the link, so imgZdjecie is already assigned
        ' when the link is returned.
        Dim zdjecie As Image = __BuildControlimgZdjecie()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(zdjecie)
        Return ctrl
    End Function

    ''' <summary>
    ''' Template body of the picture panel. mainpic is plain markup rather than a server control, so
    ''' it can be styled or scripted by its ID, but page code cannot reach it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control169(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <div id=""mainpic"" >" & vbCrLf & "                                                  "))
        parser.AddParsedSubObject(__BuildControlhlink())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                            " & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "ibLewo"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "ibPrawo"
        trigger.EventName = "Click"
        Return trigger
    End Function

    ''' <summary>
    ''' Registers ibLewo and ibPrawo as the picture panel's two explicit triggers, so a click on
    ''' either re-renders only that panel's content through a partial update.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control170(triggers As UpdatePanelTriggerCollection)
        triggers.Add(__BuildControl__control171())
        triggers.Add(__BuildControl__control172())
    End Sub

    ''' <summary>
    ''' Builds the picture panel. Like the cart panel it uses Conditional mode, so the picture is
    ''' re-rendered only for its own triggers, postbacks from inside it or an explicit Update call.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel2 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control169))
        ctrl.ID = "UpdatePanel2"
        ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
        __BuildControl__control170(ctrl.Triggers)
        Return ctrl
    End Function

    ''' <summary>
    ''' First table cell, holding the picture panel. It has no ID and is not stored in a field, so
    ''' page code reaches it only through the row's Cells collection.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "borderart_r"
        Dim panel As UpdatePanel = __BuildControlUpdatePanel2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(panel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Product name label. It stays empty until page code sets Text, and the surrounding literals
    ''' place it inside a b element.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllNazwaArt() As Label
        Dim ctrl As New Label()
        lNazwaArt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lNazwaArt"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgNowosc() As Image
        Dim ctrl As New Image()
        imgNowosc = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgNowosc"
        ctrl.ImageUrl = "~/Obrazki/nowosc_d.gif"
        ctrl.ImageAlign = ImageAlign.Right
        Return ctrl
    End Function

    ''' <summary>
    ''' Marker block for new items, hidden by default. Because an invisible server control renders
    ''' none of its children, hiding the div hides the image inside it as well.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivartnowosc() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divartnowosc = ctrl
        ctrl.ID = "divartnowosc"
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                &nbsp;" & vbCrLf & "                                                    "))
        parser.AddParsedSubObject(__BuildControlimgNowosc())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllNetto() As Label
        Dim ctrl As New Label()
        lNetto = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lNetto"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Promotional net price label, hidden by default. It sits next to lNetto, separated by
    ''' non-breaking spaces, so showing it puts both net prices on one line.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllnettoPromo() As Label
        Dim ctrl As New Label()
        lnettoPromo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lnettoPromo"
        ctrl.Text = ""
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllBrutto() As Label
        Dim ctrl As New Label()
        lBrutto = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lBrutto"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Promotional brutto label, hidden by default, placed beside lBrutto the same way lnettoPromo
    ''' sits beside lNetto.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllbruttoPromo() As Label
        Dim ctrl As New Label()
        lbruttoPromo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbruttoPromo"
        ctrl.Text = ""
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Caption for the discount value. Its CSS class differs from the value label's, so the two can
    ''' be styled separately.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel5() As Label
        Dim ctrl As New Label()
        Label5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label5"
        ctrl.Text = "Rabat"
        ctrl.CssClass = "lRabatTxt"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllRabat() As Label
        Dim ctrl As New Label()
        lRabat = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lRabat"
        ctrl.Text = ""
        ctrl.CssClass = "lRabat"
        Return ctrl
    End Function

    ''' <summary>
    ''' Discount block, hidden by default and floated left so it sits beside the price block instead
    ''' of below it. The style is set as a raw attribute through IAttributeAccessor and rendered as
    ''' written.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivRabat() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divRabat = ctrl
        ctrl.ID = "divRabat"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float:left")
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        parser.AddParsedSubObject(__BuildControlLabel5())
        parser.AddParsedSubObject(New LiteralControl(" <br />" & vbCrLf & "                                                            "))
        parser.AddParsedSubObject(__BuildControllRabat())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Promotion image, hidden on its own rather than through a parent div, so page code must
    ''' toggle this control directly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlimgPromo() As Image
        Dim ctrl As New Image()
        imgPromo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgPromo"
        ctrl.ImageUrl = "~/Obrazki/promocja_d.gif"
        ctrl.ImageAlign = ImageAlign.Bottom
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Price block: net and brutto values with their promotional counterparts, then the discount
    ''' block and the promotion image in a right-floated div. The literals open a left-floated div
    ''' and a b element that close only after lbruttoPromo, so the calls must keep this order for
    ''' the markup to nest correctly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlDiv1() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Div1 = ctrl
        ctrl.ID = "Div1"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "artinfoelemnts")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "position:relative")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    <div style=""float:left"">" & vbCrLf & "                                                <b>Cena <br />" & vbCrLf & "                                                netto: &nbsp;"))
        parser.AddParsedSubObject(__BuildControllNetto())
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;&nbsp; "))
        parser.AddParsedSubObject(__BuildControllnettoPromo())
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                                                  <br />" & vbCrLf & "                                                brutto: "))
        parser.AddParsedSubObject(__BuildControllBrutto())
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;&nbsp; "))
        parser.AddParsedSubObject(__BuildControllbruttoPromo())
        parser.AddParsedSubObject(New LiteralControl(" &nbsp;" & vbCrLf & "                                                </b>" & vbCrLf & "                                                        " & vbCrLf & "                                                    </div>" & vbCrLf & "                                                    "))
        parser.AddParsedSubObject(__BuildControldivRabat())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                  <div style=""float:right"">"))
        parser.AddParsedSubObject(__BuildControlimgPromo())
        parser.AddParsedSubObject(New LiteralControl("</div> " & vbCrLf & "                                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllPunkty() As Label
        Dim ctrl As New Label()
        lPunkty = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lPunkty"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgPunkty() As Image
        Dim ctrl As New Image()
        imgPunkty = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgPunkty"
        ctrl.ImageUrl = "~/Obrazki/punkty_d.gif"
        ctrl.ImageAlign = ImageAlign.Middle
        Return ctrl
    End Function

    ''' <summary>
    ''' Points block, hidden by default. clear:both starts it below the floated price and discount
    ''' blocks.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivartpunkty() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divartpunkty = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "clear:both")
        ctrl.ID = "divartpunkty"
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "artinfoelemnts")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <br />" & vbCrLf & "                                                <b>Ilość punktów za zakup:</b> "))
        parser.AddParsedSubObject(__BuildControllPunkty())
        ' The image's wrapper div is floated right and shifted up by relative positioning, so it
        ' lines up beside the points text.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <div style=""float:right; position:relative;bottom:8px; vertical-align:middle"">"))
        parser.AddParsedSubObject(__BuildControlimgPunkty())
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                                                <br/>" & vbCrLf & "                                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllDostepne() As Label
        Dim ctrl As New Label()
        lDostepne = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lDostepne"
        ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Stock block, hidden by default, with the same clearing style and class as the points block.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivartstany() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divartstany = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "clear:both")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "artinfoelemnts")
        ctrl.ID = "divartstany"
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <br />" & vbCrLf & "                                                <b>Dostępne:</b> "))
        parser.AddParsedSubObject(__BuildControllDostepne())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Literal with no text or skin. Whatever page code puts in Text is written with no enclosing
    ''' tag, and in its default mode a Literal does not HTML-encode it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlli1() As Literal
        Dim ctrl As New Literal()
        li1 = ctrl
        ctrl.ID = "li1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Container for li1. Unlike the neighbouring blocks it is visible from the start, so only the
    ''' literal's content decides whether anything beyond the line break appears.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltcPola() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        tcPola = ctrl
        ctrl.ID = "tcPola"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "clear:both")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "artinfoelemnts")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <br />" & vbCrLf & "                                                         "))
        parser.AddParsedSubObject(__BuildControlli1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllPokazTxt() As Label
        Dim ctrl As New Label()
        lPokazTxt = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lPokazTxt"
        ctrl.Text = "Pokaż: "
        Return ctrl
    End Function

    ''' <summary>
    ''' Link button that raises a Command event named Zamienniki. The command bubbles up the control
    ''' tree, so a handler can tell this button from lbPowiazane by CommandName alone.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllbZamienniki() As LinkButton
        Dim ctrl As New LinkButton()
        lbZamienniki = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbZamienniki"
        ctrl.CssClass = ""
        ctrl.Font.Underline = True
        ctrl.CommandName = "Zamienniki"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("zamienniki"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Separator text between the two link buttons. It is a separate control, so page code can hide
    ''' it on its own when only one button should show.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControllPrzec() As Label
        Dim ctrl As New Label()
        lPrzec = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lPrzec"
        ctrl.Text = " , "
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbPowiazane() As LinkButton
        Dim ctrl As New LinkButton()
        lbPowiazane = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbPowiazane"
        ctrl.CssClass = ""
        ctrl.Font.Underline = True
        ctrl.CommandName = "Powiazane"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("art. powiązane"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Panel, rendered as a div and hidden by default, holding the caption, both link buttons and
    ''' the separator, so hiding it removes all of them at once.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlcellZamienniki() As Panel
        Dim ctrl As New Panel()
        cellZamienniki = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cellZamienniki"
        ctrl.CssClass = "zamienniki"
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <br />" & vbCrLf & "                                                    "))
        parser.AddParsedSubObject(__BuildControllPokazTxt())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        parser.AddParsedSubObject(__BuildControllbZamienniki())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        parser.AddParsedSubObject(__BuildControllPrzec())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        parser.AddParsedSubObject(__BuildControllbPowiazane())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Second table cell, holding the product details. Top alignment keeps the details at the top
    ''' of the row when the picture cell is taller. divClose calls the client-side function hideArt
    ''' on click and is plain markup, not a server control.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Top
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <div id=""divinfo"">" & vbCrLf & "                                            <div id=""arttitle""><div id=""divClose"" onclick=""hideArt();""> &nbsp;</div> <b> "))
        parser.AddParsedSubObject(__BuildControllNazwaArt())
        parser.AddParsedSubObject(New LiteralControl("</b> </div>" & vbCrLf & "                                            <div id=""artdata"">" & vbCrLf & "                                                "))
        parser.AddParsedSubObject(__BuildControldivartnowosc())
        parser.AddParsedSubObject(__BuildControlDiv1())
        parser.AddParsedSubObject(__BuildControldivartpunkty())
        parser.AddParsedSubObject(__BuildControldivartstany())
        parser.AddParsedSubObject(__BuildControltcPola())
        parser.AddParsedSubObject(__BuildControlcellZamienniki())
        ' The closing markup for this cell comes from the page's embedded string resource instead
        ' of an inline literal. The arguments locate that text and must stay consistent with it.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22354, 263, True))
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the picture cell first and the details cell second, which fixes their left-to-right
    ''' order in the row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control167(cells As TableCellCollection)
        cells.Add(__BuildControl__control168())
        cells.Add(__BuildControl__control173())
    End Sub

    ''' <summary>
    ''' Builds the row holding both cells. The row has no ID or field, so it is reachable only
    ''' through the collection it is added to.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control166() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control167(ctrl.Cells)
        Return ctrl
    End Function

End Class
End Namespace
