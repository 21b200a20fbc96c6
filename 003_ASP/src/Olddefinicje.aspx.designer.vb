Option Strict Off
Option Explicit On

Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits Global.torravan.Definicje

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllBlad() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label

        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lBlad = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lBlad"
        __ctrl.CssClass = "error"
        __ctrl.Text = ""
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label

        __ctrl1 = Me.__BuildControllBlad

        CType(__ctrl, Global.System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control49

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableCell

        __ctrl2 = Me.__BuildControl__control50

        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.TableCell

        __ctrl3 = Me.__BuildControl__control51

        __ctrl.Add(__ctrl3)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control48(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                Minimalna wartoś" & _
                "ć zamówienia dla bezpłatnej przesyłki: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbMinWartZw() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        __ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.tbMinWartZw = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tbMinWartZw"
        __ctrl.CssClass = "textBoxText"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TextBox

        __ctrl1 = Me.__BuildControltbMinWartZw

        CType(__ctrl, Global.System.Web.UI.IParserAccessor).AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control54

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableCell

        __ctrl2 = Me.__BuildControl__control55

        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.TableCell

        __ctrl3 = Me.__BuildControl__control56

        __ctrl.Add(__ctrl3)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control53(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbUpdateDostawa() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button
        Me.bUpdateDostawa = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "bUpdateDostawa"
        __ctrl.CssClass = "but1"
        __ctrl.Text = "Uaktualnij"
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbZatwierdzDostawa() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button
        Me.bZatwierdzDostawa = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "bZatwierdzDostawa"
        __ctrl.CssClass = "but1"
        __ctrl.Text = "Dodaj"
        __ctrl.Visible = False
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 3

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Button

        __ctrl1 = Me.__BuildControlbUpdateDostawa

        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    &nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))

        Dim __ctrl2 As Global.System.Web.UI.WebControls.Button

        __ctrl2 = Me.__BuildControlbZatwierdzDostawa

        __parser.AddParsedSubObject(__ctrl2)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control59

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control58(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 3
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(10, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control62

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control61(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 3
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14953, 392, False))

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control65

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control64(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control68

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(10, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control67(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbNrUslugi() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        __ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.tbNrUslugi = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tbNrUslugi"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(35, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CssClass = "textBoxText"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlftbUs() As Global.AjaxControlToolkit.FilteredTextBoxExtender
        Dim __ctrl As Global.AjaxControlToolkit.FilteredTextBoxExtender

        __ctrl = New Global.AjaxControlToolkit.FilteredTextBoxExtender
        Me.ftbUs = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ftbUs"
        __ctrl.TargetControlID = "tbNrUslugi"
        __ctrl.FilterMode = Global.AjaxControlToolkit.FilterModes.ValidChars
        __ctrl.FilterType = Global.AjaxControlToolkit.FilterTypes.Numbers
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltbNazwaUslugi() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox

        __ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.tbNazwaUslugi = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tbNazwaUslugi"
        __ctrl.Enabled = False
        __ctrl.CssClass = "textBoxText"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbZapiszNrUslugi() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button
        Me.bZapiszNrUslugi = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "bZapiszNrUslugi"
        __ctrl.CssClass = "but1"
        __ctrl.Text = "Dołącz"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbUsunUsluge() As Global.System.Web.UI.WebControls.Button
        Dim __ctrl As Global.System.Web.UI.WebControls.Button

        __ctrl = New Global.System.Web.UI.WebControls.Button
        Me.bUsunUsluge = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "bUsunUsluge"
        __ctrl.CssClass = "but1"
        __ctrl.Text = "Odłącz"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllUslugaKom() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label

        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lUslugaKom = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lUslugaKom"
        __ctrl.Text = ""
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 3

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TextBox

        __ctrl1 = Me.__BuildControltbNrUslugi

        Dim __ctrl2 As Global.AjaxControlToolkit.FilteredTextBoxExtender

        __ctrl2 = Me.__BuildControlftbUs

        Dim __ctrl3 As Global.System.Web.UI.WebControls.TextBox

        __ctrl3 = Me.__BuildControltbNazwaUslugi

        Dim __ctrl4 As Global.System.Web.UI.WebControls.Button

        __ctrl4 = Me.__BuildControlbZapiszNrUslugi

        Dim __ctrl5 As Global.System.Web.UI.WebControls.Button

        __ctrl5 = Me.__BuildControlbUsunUsluge

        Dim __ctrl6 As Global.System.Web.UI.WebControls.Label

        __ctrl6 = Me.__BuildControllUslugaKom

        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    Nr kartoteki artykułu:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    &nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    &nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    &nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    &nbsp;"))
        __parser.AddParsedSubObject(__ctrl6)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control71

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control70(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow

        __ctrl1 = Me.__BuildControl__control31

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow

        __ctrl2 = Me.__BuildControl__control34

        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.TableRow

        __ctrl3 = Me.__BuildControl__control37

        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As Global.System.Web.UI.WebControls.TableRow

        __ctrl4 = Me.__BuildControl__control42

        __ctrl.Add(__ctrl4)

        Dim __ctrl5 As Global.System.Web.UI.WebControls.TableRow

        __ctrl5 = Me.__BuildControl__control47

        __ctrl.Add(__ctrl5)

        Dim __ctrl6 As Global.System.Web.UI.WebControls.TableRow

        __ctrl6 = Me.__BuildControl__control52

        __ctrl.Add(__ctrl6)

        Dim __ctrl7 As Global.System.Web.UI.WebControls.TableRow

        __ctrl7 = Me.__BuildControl__control57

        __ctrl.Add(__ctrl7)

        Dim __ctrl8 As Global.System.Web.UI.WebControls.TableRow

        __ctrl8 = Me.__BuildControl__control60

        __ctrl.Add(__ctrl8)

        Dim __ctrl9 As Global.System.Web.UI.WebControls.TableRow

        __ctrl9 = Me.__BuildControl__control63

        __ctrl.Add(__ctrl9)

        Dim __ctrl10 As Global.System.Web.UI.WebControls.TableRow

        __ctrl10 = Me.__BuildControl__control66

        __ctrl.Add(__ctrl10)

        Dim __ctrl11 As Global.System.Web.UI.WebControls.TableRow

        __ctrl11 = Me.__BuildControl__control69

        __ctrl.Add(__ctrl11)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As Global.System.Web.UI.WebControls.Table

        Dim __ctrl As Global.System.Web.UI.WebControls.Table

        __ctrl = New Global.System.Web.UI.WebControls.Table
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(970, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control30(__ctrl.Rows)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As Global.System.Web.UI.Control)

        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Table

        __ctrl1 = Me.__BuildControl__control29

        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As Global.System.Web.UI.AsyncPostBackTrigger

        Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger

        __ctrl = New Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl.ControlID = "dlSposDostawy"
        __ctrl.EventName = "SelectedIndexChanged"

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As Global.System.Web.UI.AsyncPostBackTrigger

        Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger

        __ctrl = New Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl.ControlID = "ibDodajDostawa"
        __ctrl.EventName = "Click"

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As Global.System.Web.UI.PostBackTrigger

        Dim __ctrl As Global.System.Web.UI.PostBackTrigger

        __ctrl = New Global.System.Web.UI.PostBackTrigger
        __ctrl.ControlID = "ibUsunDostawa"

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As Global.System.Web.UI.AsyncPostBackTrigger

        Dim __ctrl As Global.System.Web.UI.AsyncPostBackTrigger

        __ctrl = New Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl.ControlID = "bZatwierdzDostawa"
        __ctrl.EventName = "Click"

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)

        Dim __ctrl1 As Global.System.Web.UI.AsyncPostBackTrigger

        __ctrl1 = Me.__BuildControl__control73

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.AsyncPostBackTrigger

        __ctrl2 = Me.__BuildControl__control74

        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.PostBackTrigger

        __ctrl3 = Me.__BuildControl__control75

        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As Global.System.Web.UI.AsyncPostBackTrigger

        __ctrl4 = Me.__BuildControl__control76

        __ctrl.Add(__ctrl4)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As Global.System.Web.UI.UpdatePanel

        Dim __ctrl As Global.System.Web.UI.UpdatePanel

        __ctrl = New Global.System.Web.UI.UpdatePanel
        Me.UpdatePanel1 = __ctrl
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(AddressOf __BuildControl__control28)
        __ctrl.ID = "UpdatePanel1"
        __ctrl.UpdateMode = Global.System.Web.UI.UpdatePanelUpdateMode.Conditional
        Me.__BuildControl__control72(__ctrl.Triggers)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpFiltrNumeruH1() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.pFiltrNumeruH1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pFiltrNumeruH1"
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))

        Dim __ctrl1 As Global.System.Web.UI.UpdatePanel

        __ctrl1 = Me.__BuildControlUpdatePanel1

        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 4

        Dim __ctrl1 As Global.AjaxControlToolkit.CollapsiblePanelExtender

        __ctrl1 = Me.__BuildControlcpeFiltrNumeruH1

        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.Panel

        __ctrl2 = Me.__BuildControlpNFiltrNumeruH1

        __parser.AddParsedSubObject(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.Panel

        __ctrl3 = Me.__BuildControlpFiltrNumeruH1

        __parser.AddParsedSubObject(__ctrl3)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control27

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control26(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 4
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<hr />" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)))

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control79

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control78(__ctrl.Cells)

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcpeFiltrNumeruH2() As Global.AjaxControlToolkit.CollapsiblePanelExtender
        Dim __ctrl As Global.AjaxControlToolkit.CollapsiblePanelExtender

        __ctrl = New Global.AjaxControlToolkit.CollapsiblePanelExtender
        Me.cpeFiltrNumeruH2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cpeFiltrNumeruH2"
        __ctrl.Collapsed = True
        __ctrl.SuppressPostBack = True
        __ctrl.ExpandControlID = "pNFiltrNumeruH2"
        __ctrl.CollapseControlID = "pNFiltrNumeruH2"
        __ctrl.TargetControlID = "pFiltrNumeruH2"
        __ctrl.CollapsedText = ""
        __ctrl.TextLabelID = "Label2H"
        __ctrl.ExpandedText = "Grupy uprawnień użytkowników"
        __ctrl.ImageControlID = "Image2H"
        __ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        __ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage2H() As Global.System.Web.UI.WebControls.Image
        Dim __ctrl As Global.System.Web.UI.WebControls.Image

        __ctrl = New Global.System.Web.UI.WebControls.Image
        Me.Image2H = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Image2H"
        __ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel2H() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label

        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label2H = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label2H"
        __ctrl.Text = "Grupy uprawnień użytkowników"
        __ctrl.CssClass = "text13b"
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpNFiltrNumeruH2() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel

        __ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.pNFiltrNumeruH2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "pNFiltrNumeruH2"
        __ctrl.CssClass = "pNaglowek"
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Image

        __ctrl1 = Me.__BuildControlImage2H

        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))

        Dim __ctrl2 As Global.System.Web.UI.WebControls.Label

        __ctrl2 = Me.__BuildControlLabel2H

        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    "))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell

        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ColumnSpan = 4
        Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15345, 357, False))

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell

        __ctrl1 = Me.__BuildControl__control87

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow

        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control86(__ctrl.Cells)

        Return __ctrl
    End Function

End Class
End Namespace
