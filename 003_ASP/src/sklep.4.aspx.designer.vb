Option Strict On
Option Explicit On

Namespace ASP
Partial Public Class sklep_aspx
    Inherits Global.torravan.sklep
    Implements Global.System.Web.SessionState.IRequiresSessionState

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control254() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton

        ctrl = New Global.System.Web.UI.WebControls.LinkButton

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "lbPowiazane"

        ctrl.CssClass = ""

        ctrl.Font.Underline = True

        ctrl.CommandName = "Powiazane"

        Dim __parser As Global.System.Web.UI.IParserAccessor = ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("art. powiązane"))

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control250() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel

        ctrl = New Global.System.Web.UI.WebControls.Panel

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "cellZamienniki"

        ctrl.CssClass = "GridPZamienniki"

        Dim __parser As Global.System.Web.UI.IParserAccessor = ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim Label36 As Global.System.Web.UI.WebControls.Label

        Label36 = __BuildControl__control251()
        __parser.AddParsedSubObject(Label36)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim Linkbutton31 As Global.System.Web.UI.WebControls.LinkButton

        Linkbutton31 = __BuildControl__control252()
        __parser.AddParsedSubObject(Linkbutton31)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim Label8 As Global.System.Web.UI.WebControls.Label

        Label8 = __BuildControl__control253()
        __parser.AddParsedSubObject(Label8)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            "))

        Dim lbPowiazane1 As Global.System.Web.UI.WebControls.LinkButton

        lbPowiazane1 = __BuildControl__control254()
        __parser.AddParsedSubObject(lbPowiazane1)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control242(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim p5 As Global.System.Web.UI.WebControls.Panel

        p5 = __BuildControl__control243()
        __parser.AddParsedSubObject(p5)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim cellZamienniki1 As Global.System.Web.UI.WebControls.Panel

        cellZamienniki1 = __BuildControl__control250()
        __parser.AddParsedSubObject(cellZamienniki1)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control241() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control242), Nothing)
        ctrl.HeaderText = "Nazwa artykułu"
        ctrl.SortExpression = "NAZWA"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control257() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image

        ctrl = New Global.System.Web.UI.WebControls.Image

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "bPokaz"

        ctrl.CssClass = "cursorHand"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control256(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim bPokaz As Global.System.Web.UI.WebControls.Image

        bPokaz = __BuildControl__control257()
        __parser.AddParsedSubObject(bPokaz)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control255() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control256), Nothing)
        ctrl.HeaderText = ""
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control258() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "POLE_1"
        ctrl.HeaderText = "Pole1"
        ctrl.SortExpression = "POLE_1"
        ctrl.Visible = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control259() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "POLE_2"
        ctrl.HeaderText = "Pole2"
        ctrl.SortExpression = "POLE_2"
        ctrl.Visible = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control261(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control260() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "DOSTEPNE"
        ctrl.HeaderText = "Dostępne"
        ctrl.SortExpression = "DOSTEPNE"
        __BuildControl__control261(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control263(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control262() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "DOSTEPNE_MASK"
        ctrl.HeaderText = "Dostępne"
        ctrl.SortExpression = "DOSTEPNE_MASK"
        __BuildControl__control263(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control265(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control264() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "DOSTEPNE_TN"
        ctrl.HeaderText = "Dostępne"
        ctrl.SortExpression = "DOSTEPNE_TN"
        __BuildControl__control265(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control268() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image

        ctrl = New Global.System.Web.UI.WebControls.Image

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "iNew"

        ctrl.CssClass = "cursorHelp"

        ctrl.ImageUrl = "~/Obrazki/new.gif"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control267(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim imgNewProd As Global.System.Web.UI.WebControls.Image

        imgNewProd = __BuildControl__control268()
        __parser.AddParsedSubObject(imgNewProd)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control269(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control266() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control267), Nothing)
        __BuildControl__control269(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control272() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image

        ctrl = New Global.System.Web.UI.WebControls.Image

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "iFoto"

        ctrl.CssClass = "cursorHelp"

        ctrl.ImageUrl = "~/Obrazki/promo.gif"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control271(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim imgPromo As Global.System.Web.UI.WebControls.Image

        imgPromo = __BuildControl__control272()
        __parser.AddParsedSubObject(imgPromo)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control273(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control270() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control271), Nothing)
        __BuildControl__control273(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control276() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image

        ctrl = New Global.System.Web.UI.WebControls.Image

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "iPkt"

        ctrl.CssClass = "cursorHelp"

        ctrl.ImageUrl = "~/Obrazki/punkty.gif"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control275(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim imgPkt As Global.System.Web.UI.WebControls.Image

        imgPkt = __BuildControl__control276()
        __parser.AddParsedSubObject(imgPkt)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control277(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control274() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control275), Nothing)
        __BuildControl__control277(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control279(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control278() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "CENA_NETTO"
        ctrl.HeaderText = "Cena netto"
        ctrl.SortExpression = "CENA_NETTO"
        __BuildControl__control279(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control281(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Right
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control280() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "CENA_BRUTTO"
        ctrl.HeaderText = "Cena brutto"
        ctrl.SortExpression = "CENA_BRUTTO"
        __BuildControl__control281(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control284() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton

        ctrl = New Global.System.Web.UI.WebControls.LinkButton

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "l1Txt"

        ctrl.Text = "R%"

        ctrl.CommandName = "Sort"

        ctrl.CommandArgument = "RABAT"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control283(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim l1Txt As Global.System.Web.UI.WebControls.LinkButton

        l1Txt = __BuildControl__control284()
        __parser.AddParsedSubObject(l1Txt)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control286() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label

        ctrl = New Global.System.Web.UI.WebControls.Label

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "Label6"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control286
        Return ctrl
    End Function

    Public Sub __DataBinding__control286(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Target As Global.System.Web.UI.WebControls.Label

        Target = CType(sender, Global.System.Web.UI.WebControls.Label)

        Dim Container As Global.System.Web.UI.IDataItemContainer

        Container = CType(Target.BindingContainer, Global.System.Web.UI.IDataItemContainer)

        Target.Text = Global.System.Convert.ToString(CzyPokazacRabat(CStr(Me.Eval("RABAT"))), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control285(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim lblRabat As Global.System.Web.UI.WebControls.Label

        lblRabat = __BuildControl__control286()
        __parser.AddParsedSubObject(lblRabat)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control282() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.HeaderTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control283))
        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control285), Nothing)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control289() As Global.System.Web.UI.WebControls.TextBox
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox

        ctrl = New Global.System.Web.UI.WebControls.TextBox

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "tbIlosc"

        ctrl.CssClass = "textBoxLiczba"

        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(30.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(15.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ctrl.MaxLength = 10
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control290() As Global.AjaxControlToolkit.FilteredTextBoxExtender
        Dim ctrl As Global.AjaxControlToolkit.FilteredTextBoxExtender

        ctrl = New Global.AjaxControlToolkit.FilteredTextBoxExtender

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "ftbE"

        ctrl.TargetControlID = "tbIlosc"

        ctrl.FilterMode = Global.AjaxControlToolkit.FilterModes.ValidChars

        ctrl.FilterType = CType(System.[Enum].ToObject(GetType(Global.AjaxControlToolkit.FilterTypes), 3), Global.AjaxControlToolkit.FilterTypes)

        ctrl.ValidChars = ","
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control288(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim tbIlosc As Global.System.Web.UI.WebControls.TextBox

        tbIlosc = __BuildControl__control289()
        __parser.AddParsedSubObject(tbIlosc)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim ftbE As Global.AjaxControlToolkit.FilteredTextBoxExtender

        ftbE = __BuildControl__control290()
        __parser.AddParsedSubObject(ftbE)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control291(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control287() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control288), Nothing)
        ctrl.HeaderText = "Ilość"
        __BuildControl__control291(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control294() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label

        ctrl = New Global.System.Web.UI.WebControls.Label

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "Label3"

        ctrl.Text = "Jm."

        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control293(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))

        Dim Label3 As Global.System.Web.UI.WebControls.Label

        Label3 = __BuildControl__control294()
        __parser.AddParsedSubObject(Label3)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control296() As Global.System.Web.UI.WebControls.DropDownList
        Dim ctrl As Global.System.Web.UI.WebControls.DropDownList

        ctrl = New Global.System.Web.UI.WebControls.DropDownList

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "dlJednostka"

        ctrl.AutoPostBack = True

        ctrl.CssClass = "ddlist1"
        RemoveHandler ctrl.SelectedIndexChanged, AddressOf Me.ddl_SelectedIndexChanged
        AddHandler ctrl.SelectedIndexChanged, AddressOf Me.ddl_SelectedIndexChanged
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control295(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                       "))

        Dim dl As Global.System.Web.UI.WebControls.DropDownList

        dl = __BuildControl__control296()
        __parser.AddParsedSubObject(dl)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control292() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.HeaderTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control293))
        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control295), Nothing)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control298(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control297() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "JM"
        ctrl.HeaderText = "Jm."
        ctrl.SortExpression = "JM"
        __BuildControl__control298(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control301() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton

        ctrl = New Global.System.Web.UI.WebControls.ImageButton

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "bDodaj"

        ctrl.CssClass = "cursorHand"

        ctrl.CommandName = "Dodaj"

        ctrl.ImageUrl = "~/Obrazki/dodajk.gif"

        ctrl.ToolTip = "Dodaj pozycję"

        ctrl.AlternateText = "Dodaj"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control302() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image

        ctrl = New Global.System.Web.UI.WebControls.Image

        ctrl.TemplateControl = Me

        ctrl.ApplyStyleSheetSkin(Me)

        ctrl.ID = "imgZabron"

        ctrl.ImageUrl = "~/Obrazki/zabronk.gif"

        ctrl.Visible = False

        ctrl.ToolTip = "Pozycja zablokowana"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control300(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim bDodaj As Global.System.Web.UI.WebControls.ImageButton

        bDodaj = __BuildControl__control301()
        __parser.AddParsedSubObject(bDodaj)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        "))

        Dim imgZabron As Global.System.Web.UI.WebControls.Image

        imgZabron = __BuildControl__control302()
        __parser.AddParsedSubObject(imgZabron)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control303(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control299() As Global.System.Web.UI.WebControls.TemplateField
        Dim ctrl As Global.System.Web.UI.WebControls.TemplateField

        ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control300), Nothing)
        ctrl.HeaderText = ""
        __BuildControl__control303(ctrl.ItemStyle)
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control304() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "JEST_OPIS"
        ctrl.HeaderText = "OPIS"
        ctrl.SortExpression = "OPIS"
        ctrl.Visible = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control305() As Global.System.Web.UI.WebControls.BoundField
        Dim ctrl As Global.System.Web.UI.WebControls.BoundField

        ctrl = New Global.System.Web.UI.WebControls.BoundField

        ctrl.DataField = "INDEKS_KATALOGOWY"
        ctrl.Visible = False
        Return ctrl
    End Function
End Class
End Namespace
