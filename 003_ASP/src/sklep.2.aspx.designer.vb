Namespace ASP
Partial Public Class sklep_aspx
    Inherits Global.torravan.sklep
    Implements Global.System.Web.SessionState.IRequiresSessionState

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllOstatnieZakupy2() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lOstatnieZakupy2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lOstatnieZakupy2"
        ctrl.Text = "dni"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control92(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "             <!-- eksport  -->" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            <!-- -->" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        " & Global.Microsoft.VisualBasic.ChrW(9) & "    <div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "            "))

        Dim cbPromo As Global.System.Web.UI.WebControls.CheckBox
        cbPromo = Me.__BuildControlcbPromo
        __parser.AddParsedSubObject(cbPromo)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "        </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "        <div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "            "))

        Dim cbWyprz As Global.System.Web.UI.WebControls.CheckBox
        cbWyprz = Me.__BuildControlcbWyprz
        __parser.AddParsedSubObject(cbWyprz)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "        </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "        <div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "            "))

        Dim cbDostepne As Global.System.Web.UI.WebControls.CheckBox
        cbDostepne = Me.__BuildControlcbDostepne
        __parser.AddParsedSubObject(cbDostepne)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                <div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))

        Dim cbTylkoNowosci As Global.System.Web.UI.WebControls.CheckBox
        cbTylkoNowosci = Me.__BuildControlcbTylkoNowosci
        __parser.AddParsedSubObject(cbTylkoNowosci)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                <div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))

        Dim cbTylkoPunkty As Global.System.Web.UI.WebControls.CheckBox
        cbTylkoPunkty = Me.__BuildControlcbTylkoPunkty
        __parser.AddParsedSubObject(cbTylkoPunkty)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                <div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "            "))

        Dim cbRabaty As Global.System.Web.UI.WebControls.CheckBox
        cbRabaty = Me.__BuildControlcbRabaty
        __parser.AddParsedSubObject(cbRabaty)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "        </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    " & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "<div style=""margin-top: 12px;margin-bottom:12px"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))

        Dim lOstatnieZakupy As Global.System.Web.UI.WebControls.Label
        lOstatnieZakupy = Me.__BuildControllOstatnieZakupy
        __parser.AddParsedSubObject(lOstatnieZakupy)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    " & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "    "))

        Dim tbIlDniHist As Global.System.Web.UI.WebControls.TextBox
        tbIlDniHist = Me.__BuildControltbIlDniHist
        __parser.AddParsedSubObject(tbIlDniHist)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        "))

        Dim FilteredTextBoxExtender2 As Global.AjaxControlToolkit.FilteredTextBoxExtender
        FilteredTextBoxExtender2 = Me.__BuildControlFilteredTextBoxExtender2
        __parser.AddParsedSubObject(FilteredTextBoxExtender2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" "))

        Dim lOstatnieZakupy2 As Global.System.Web.UI.WebControls.Label
        lOstatnieZakupy2 = Me.__BuildControllOstatnieZakupy2
        __parser.AddParsedSubObject(lOstatnieZakupy2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "        </div>        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(9) & "       " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "cbPromo"
        ctrl.EventName = "CheckedChanged"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "cbWyprz"
        ctrl.EventName = "CheckedChanged"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control93(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)

        Dim __ctrl1 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl1 = Me.__BuildControl__control94
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl2 = Me.__BuildControl__control95
        __ctrl.Add(__ctrl2)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlupFiltry() As Global.System.Web.UI.UpdatePanel
        Dim ctrl As Global.System.Web.UI.UpdatePanel
        ctrl = New Global.System.Web.UI.UpdatePanel
        Me.upFiltry = ctrl
        ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control92))
        ctrl.ID = "upFiltry"
        ctrl.UpdateMode = Global.System.Web.UI.UpdatePanelUpdateMode.Conditional
        Me.__BuildControl__control93(ctrl.Triggers)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbWyszukaj() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.bWyszukaj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bWyszukaj"
        ctrl.Text = "Filtruj"
        ctrl.CssClass = "but1"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbResetuj() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As Global.System.Web.UI.WebControls.Button
        ctrl = New Global.System.Web.UI.WebControls.Button
        Me.bResetuj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bResetuj"
        ctrl.Text = "Czyść filtry"
        ctrl.CssClass = "but1"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllbEksport() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As Global.System.Web.UI.WebControls.LinkButton
        ctrl = New Global.System.Web.UI.WebControls.LinkButton
        Me.lbEksport = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lbEksport"
        ctrl.Text = "Eksport oferty do pliku"
        ctrl.CausesValidation = False
        ctrl.OnClientClick = "eksportToggle();return false;"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        ctrl.ApplyStyleSheetSkin(Me)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "         <div class=""uprogress""> </div>  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         " & Global.Microsoft.VisualBasic.ChrW(9) & "    <div id=""divEksport"" class=""PopupPanel"" style=" & _
                """display: none;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))

        Dim Table221 As Global.System.Web.UI.WebControls.Table
        Table221 = Me.__BuildControlTable221
        __parser.AddParsedSubObject(Table221)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "            "))

        Dim upFiltry As Global.System.Web.UI.UpdatePanel
        upFiltry = Me.__BuildControlupFiltry
        __parser.AddParsedSubObject(upFiltry)

        Dim bWyszukaj As Global.System.Web.UI.WebControls.Button
        bWyszukaj = Me.__BuildControlbWyszukaj
        __parser.AddParsedSubObject(bWyszukaj)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    &nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))

        Dim bResetuj As Global.System.Web.UI.WebControls.Button
        bResetuj = Me.__BuildControlbResetuj
        __parser.AddParsedSubObject(bResetuj)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    <div style=""margin-top:10px;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "            " & Global.Microsoft.VisualBasic.ChrW(9) & "             "))

        Dim lbEksport As Global.System.Web.UI.WebControls.LinkButton
        lbEksport = Me.__BuildControllbEksport
        __parser.AddParsedSubObject(lbEksport)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "                </div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    "))

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control77

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As Global.System.Web.UI.WebControls.TableRow
        Dim ctrl As Global.System.Web.UI.WebControls.TableRow
        ctrl = New Global.System.Web.UI.WebControls.TableRow
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control76(ctrl.Cells)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControl__control50
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow
        __ctrl2 = Me.__BuildControl__control53
        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.TableRow
        __ctrl3 = Me.__BuildControl__control59
        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As Global.System.Web.UI.WebControls.TableRow
        __ctrl4 = Me.__BuildControl__control62
        __ctrl.Add(__ctrl4)

        Dim __ctrl5 As Global.System.Web.UI.WebControls.TableRow
        __ctrl5 = Me.__BuildControl__control65
        __ctrl.Add(__ctrl5)

        Dim __ctrl6 As Global.System.Web.UI.WebControls.TableRow
        __ctrl6 = Me.__BuildControl__control68
        __ctrl.Add(__ctrl6)

        Dim __ctrl7 As Global.System.Web.UI.WebControls.TableRow
        __ctrl7 = Me.__BuildControl__control72
        __ctrl.Add(__ctrl7)

        Dim __ctrl8 As Global.System.Web.UI.WebControls.TableRow
        __ctrl8 = Me.__BuildControl__control75
        __ctrl.Add(__ctrl8)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltableWyszukaj() As Global.System.Web.UI.WebControls.Table
        Dim ctrl As Global.System.Web.UI.WebControls.Table
        ctrl = New Global.System.Web.UI.WebControls.Table
        Me.tableWyszukaj = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.ID = "tableWyszukaj"
        Me.__BuildControl__control49(ctrl.Rows)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanel1() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel
        ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.panel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "panel1"
        ctrl.DefaultButton = "bWyszukaj"
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    " & Global.Microsoft.VisualBasic.ChrW(9) & "        "))

        Dim tableWyszukaj As Global.System.Web.UI.WebControls.Table
        tableWyszukaj = Me.__BuildControltableWyszukaj
        __parser.AddParsedSubObject(tableWyszukaj)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & "        "))

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        ctrl.ApplyStyleSheetSkin(Me)
        Dim __ctrl As Global.System.Web.UI.Control

        __ctrl = Me.__BuildControlcpeFiltrSklepu
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl)
        __ctrl = Me.__BuildControlpNpanel1
        __parser.AddParsedSubObject(__ctrl)
        __ctrl = Me.__BuildControlpanel1
        __parser.AddParsedSubObject(__ctrl)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control48

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As Global.System.Web.UI.WebControls.TableRow
        Dim ctrl As Global.System.Web.UI.WebControls.TableRow
        ctrl = New Global.System.Web.UI.WebControls.TableRow
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control47(ctrl.Cells)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        ctrl.ApplyStyleSheetSkin(Me)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control97(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control98

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As Global.System.Web.UI.WebControls.TableRow
        Dim ctrl As Global.System.Web.UI.WebControls.TableRow
        ctrl = New Global.System.Web.UI.WebControls.TableRow
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(10.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control97(ctrl.Cells)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllKategorie() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lKategorie = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lKategorie"
        ctrl.Text = "Kategorie"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "tytul"

        Dim lKategorie As Global.System.Web.UI.WebControls.Label
        lKategorie = Me.__BuildControllKategorie
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(lKategorie)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlibZmiana() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        ctrl = New Global.System.Web.UI.WebControls.ImageButton
        Me.ibZmiana = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibZmiana"
        ctrl.CssClass = "cursorHand"
        ctrl.ImageUrl = "~/Obrazki/zmiana.gif"
        ctrl.ToolTip = "Zmiana widoku kategorii"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcellZmien() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.cellZmien = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cellZmien"
        ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Right
        ctrl.CssClass = "tytul"

        Dim ibZmiana As Global.System.Web.UI.WebControls.ImageButton
        ibZmiana = Me.__BuildControlibZmiana
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(ibZmiana)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control105(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control106
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableCell
        __ctrl2 = Me.__BuildControlcellZmien
        __ctrl.Add(__ctrl2)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As Global.System.Web.UI.WebControls.TableRow
        Dim ctrl As Global.System.Web.UI.WebControls.TableRow
        ctrl = New Global.System.Web.UI.WebControls.TableRow
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control105(ctrl.Cells)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control103(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControl__control104
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTable4() As Global.System.Web.UI.WebControls.Table
        Dim ctrl As Global.System.Web.UI.WebControls.Table
        ctrl = New Global.System.Web.UI.WebControls.Table
        Me.Table4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table4"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.CellSpacing = 0
        ctrl.CellPadding = 0
        Me.__BuildControl__control103(ctrl.Rows)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control107(ByVal __ctrl As Global.System.Web.UI.WebControls.TreeNodeStyle)
        __ctrl.CssClass = "tvParent"
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As Global.System.Web.UI.WebControls.TreeNodeStyle
        Dim ctrl As Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl = New Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl.CssClass = "tvLevel1"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control110() As Global.System.Web.UI.WebControls.TreeNodeStyle
        Dim ctrl As Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl = New Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl.CssClass = "tvLevel2"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As Global.System.Web.UI.WebControls.TreeNodeStyle
        Dim ctrl As Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl = New Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl.CssClass = "tvLevel3"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As Global.System.Web.UI.WebControls.TreeNodeStyle
        Dim ctrl As Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl = New Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl.CssClass = "tvLevel4"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As Global.System.Web.UI.WebControls.TreeNodeStyle
        Dim ctrl As Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl = New Global.System.Web.UI.WebControls.TreeNodeStyle
        ctrl.CssClass = "tvLevel5"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control108(ByVal __ctrl As Global.System.Web.UI.WebControls.TreeNodeStyleCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TreeNodeStyle
        __ctrl1 = Me.__BuildControl__control109
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TreeNodeStyle
        __ctrl2 = Me.__BuildControl__control110
        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.TreeNodeStyle
        __ctrl3 = Me.__BuildControl__control111
        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As Global.System.Web.UI.WebControls.TreeNodeStyle
        __ctrl4 = Me.__BuildControl__control112
        __ctrl.Add(__ctrl4)

        Dim __ctrl5 As Global.System.Web.UI.WebControls.TreeNodeStyle
        __ctrl5 = Me.__BuildControl__control113
        __ctrl.Add(__ctrl5)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltvKategorie() As Global.System.Web.UI.WebControls.TreeView
        Dim ctrl As Global.System.Web.UI.WebControls.TreeView
        ctrl = New Global.System.Web.UI.WebControls.TreeView
        Me.tvKategorie = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tvKategorie"
        ctrl.ShowLines = True
        ctrl.PopulateNodesFromClient = False
        ctrl.SelectedNodeStyle.CssClass = "selnode"
        ctrl.NodeStyle.CssClass = "node"
        ctrl.NodeWrap = True
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("OnClientClick", "move();")
        Me.__BuildControl__control107(ctrl.ParentNodeStyle)
        Me.__BuildControl__control108(ctrl.LevelStyles)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control102(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                " & Global.Microsoft.VisualBasic.ChrW(9) & "        "))

        Dim Table4 As Global.System.Web.UI.WebControls.Table
        Table4 = Me.__BuildControlTable4
        __parser.AddParsedSubObject(Table4)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        "))

        Dim tvKategorie As Global.System.Web.UI.WebControls.TreeView
        tvKategorie = Me.__BuildControltvKategorie
        __parser.AddParsedSubObject(tvKategorie)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        "))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim ctrl As Global.System.Web.UI.AsyncPostBackTrigger
        ctrl = New Global.System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "dlMagazyny"
        ctrl.EventName = "SelectedIndexChanged"

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control114(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)

        Dim __ctrl1 As Global.System.Web.UI.AsyncPostBackTrigger
        __ctrl1 = Me.__BuildControl__control115
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel3() As Global.System.Web.UI.UpdatePanel
        Dim ctrl As Global.System.Web.UI.UpdatePanel
        ctrl = New Global.System.Web.UI.UpdatePanel
        Me.UpdatePanel3 = ctrl
        ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control102))
        ctrl.ID = "UpdatePanel3"
        ctrl.UpdateMode = Global.System.Web.UI.UpdatePanelUpdateMode.Conditional
        Me.__BuildControl__control114(ctrl.Triggers)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "cellKat"
        Dim __ctrl As Global.System.Web.UI.Control

        __ctrl = Me.__BuildControlUpdatePanel3
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control100(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control101

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As Global.System.Web.UI.WebControls.TableRow
        Dim ctrl As Global.System.Web.UI.WebControls.TableRow
        ctrl = New Global.System.Web.UI.WebControls.TableRow
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control100(ctrl.Cells)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControl__control43
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow
        __ctrl2 = Me.__BuildControl__control46
        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.TableRow
        __ctrl3 = Me.__BuildControl__control96
        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As Global.System.Web.UI.WebControls.TableRow
        __ctrl4 = Me.__BuildControl__control99
        __ctrl.Add(__ctrl4)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As Global.System.Web.UI.WebControls.Table
        Dim ctrl As Global.System.Web.UI.WebControls.Table
        ctrl = New Global.System.Web.UI.WebControls.Table
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        Me.__BuildControl__control42(ctrl.Rows)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlv1() As Global.System.Web.UI.WebControls.View
        Dim ctrl As Global.System.Web.UI.WebControls.View
        ctrl = New Global.System.Web.UI.WebControls.View

        Me.v1 = ctrl

        ctrl.ID = "v1"
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("      " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           " & Global.Microsoft.VisualBasic.ChrW(9) & " "))

        Dim Table41 As Global.System.Web.UI.WebControls.Table

        Table41 = Me.__BuildControl__control41


        __parser.AddParsedSubObject(Table41)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("       " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            "))

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Global.System.Web.UI.WebControls.Unit(10.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control119(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control120

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As Global.System.Web.UI.WebControls.TableRow
        Dim ctrl As Global.System.Web.UI.WebControls.TableRow
        ctrl = New Global.System.Web.UI.WebControls.TableRow
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control119(ctrl.Cells)

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As Global.System.Web.UI.WebControls.TableCell
        Dim ctrl As Global.System.Web.UI.WebControls.TableCell
        ctrl = New Global.System.Web.UI.WebControls.TableCell
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.CssClass = "tytul"
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" Tryb zamienników"))

        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control122(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control123

        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As Global.System.Web.UI.WebControls.TableRow
        Dim ctrl As Global.System.Web.UI.WebControls.TableRow
        ctrl = New Global.System.Web.UI.WebControls.TableRow
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control122(ctrl.Cells)

        Return ctrl
    End Function

End Class
End Namespace
