Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits torravan.Definicje

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyZamowienia() As System.Web.UI.WebControls.DropDownList

        Dim ctrl As New System.Web.UI.WebControls.DropDownList

        dlCzyZamowienia = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyZamowienia"
        ctrl.AutoPostBack = True

        Me.__BuildControl__control138(ctrl.Items)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim __ctrldlCzyZamowienia As System.Web.UI.WebControls.DropDownList = Me.__BuildControldlCzyZamowienia

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrldlCzyZamowienia)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)


        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Czy ceny?"))

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "TAK"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control146() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "NIE"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control144(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = Me.__BuildControl__control145
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control146
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyCeny() As System.Web.UI.WebControls.DropDownList

        Dim ctrl As New System.Web.UI.WebControls.DropDownList

        dlCzyCeny = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyCeny"
        ctrl.AutoPostBack = True

        Me.__BuildControl__control144(ctrl.Items)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control143() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim __ctrldlCzyCeny As System.Web.UI.WebControls.DropDownList = Me.__BuildControldlCzyCeny

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrldlCzyCeny)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control135(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

        Dim ctrl As System.Web.UI.WebControls.TableCell

        ctrl = Me.__BuildControl__control136
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control137
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control141
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control142
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control143
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As System.Web.UI.WebControls.TableRow

        Dim ctrl As New System.Web.UI.WebControls.TableRow

        ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control135(ctrl.Cells)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Czy wszystkie zamówienia? "))

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "TAK"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "NIE"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control151(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = Me.__BuildControl__control152
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control153
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyWszystkieZam() As System.Web.UI.WebControls.DropDownList

        Dim ctrl As New System.Web.UI.WebControls.DropDownList

        dlCzyWszystkieZam = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyWszystkieZam"

        Me.__BuildControl__control151(ctrl.Items)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control150() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim __ctrldlCzyWszystkieZam As System.Web.UI.WebControls.DropDownList = Me.__BuildControldlCzyWszystkieZam

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrldlCzyWszystkieZam)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control154() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)


        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control155() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                Czy dokumenty WZ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            "))

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control158() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "TAK"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "NIE"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control157(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = Me.__BuildControl__control158
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control159
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyWz() As System.Web.UI.WebControls.DropDownList

        Dim ctrl As New System.Web.UI.WebControls.DropDownList

        dlCzyWz = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyWz"

        Me.__BuildControl__control157(ctrl.Items)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control156() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim __ctrldlCzyWz As System.Web.UI.WebControls.DropDownList = Me.__BuildControldlCzyWz

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrldlCzyWz)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control148(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

        Dim ctrl As System.Web.UI.WebControls.TableCell

        ctrl = Me.__BuildControl__control149
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control150
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control154
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control155
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control156
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control147() As System.Web.UI.WebControls.TableRow

        Dim ctrl As New System.Web.UI.WebControls.TableRow

        ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control148(ctrl.Cells)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control162() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Czy stany realizacji? "))

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control165() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "TAK"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control166() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "NIE"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control164(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = Me.__BuildControl__control165
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control166
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyStanRealizacji() As System.Web.UI.WebControls.DropDownList

        Dim ctrl As New System.Web.UI.WebControls.DropDownList

        dlCzyStanRealizacji = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyStanRealizacji"

        Me.__BuildControl__control164(ctrl.Items)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control163() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim __ctrldlCzyStanRealizacji As System.Web.UI.WebControls.DropDownList = Me.__BuildControldlCzyStanRealizacji

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrldlCzyStanRealizacji)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control167() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)


        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Czy zablokowany?"))

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "TAK"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As System.Web.UI.WebControls.ListItem

        Dim ctrl As New System.Web.UI.WebControls.ListItem
        ctrl.Text = "NIE"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control170(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        Dim ctrl As System.Web.UI.WebControls.ListItem

        ctrl = Me.__BuildControl__control171
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control172
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldlCzyZablokowany() As System.Web.UI.WebControls.DropDownList

        Dim ctrl As New System.Web.UI.WebControls.DropDownList

        dlCzyZablokowany = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "dlCzyZablokowany"

        Me.__BuildControl__control170(ctrl.Items)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control169() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)

        Dim __ctrldlCzyZablokowany As System.Web.UI.WebControls.DropDownList = Me.__BuildControldlCzyZablokowany

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrldlCzyZablokowany)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control161(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

        Dim ctrl As System.Web.UI.WebControls.TableCell

        ctrl = Me.__BuildControl__control162
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control163
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control167
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control168
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control169
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control160() As System.Web.UI.WebControls.TableRow

        Dim ctrl As New System.Web.UI.WebControls.TableRow

        ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control161(ctrl.Cells)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbUpdateGrupa() As System.Web.UI.WebControls.Button

        Dim ctrl As New System.Web.UI.WebControls.Button

        bUpdateGrupa = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bUpdateGrupa"
        ctrl.CssClass = "but1"
        ctrl.Text = "Uaktualnij"
        ctrl.Visible = False

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbDodajGrupe() As System.Web.UI.WebControls.Button

        Dim ctrl As New System.Web.UI.WebControls.Button

        bDodajGrupe = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bDodajGrupe"
        ctrl.Text = "Dodaj"
        ctrl.CssClass = "but1"
        ctrl.Visible = False

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 5

        Dim __ctrlbUpdateGrupa As System.Web.UI.WebControls.Button = Me.__BuildControlbUpdateGrupa

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrlbUpdateGrupa)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    &nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))

        Dim __ctrlbDodajGrupe As System.Web.UI.WebControls.Button = Me.__BuildControlbDodajGrupe

        parser.AddParsedSubObject(__ctrlbDodajGrupe)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control174(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

        Dim ctrl As System.Web.UI.WebControls.TableCell

        ctrl = Me.__BuildControl__control175
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As System.Web.UI.WebControls.TableRow

        Dim ctrl As New System.Web.UI.WebControls.TableRow

        ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control174(ctrl.Cells)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control101(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)

        Dim ctrl As System.Web.UI.WebControls.TableRow

        ctrl = Me.__BuildControl__control102
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control121
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control134
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control147
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control160
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control173
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable4() As System.Web.UI.WebControls.Table

        Dim ctrl As New System.Web.UI.WebControls.Table

        Table4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table4"

        Me.__BuildControl__control101(ctrl.Rows)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(ByVal __ctrl As System.Web.UI.Control)

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(__ctrl, System.Web.UI.IParserAccessor)

        Dim tmp As System.Web.UI.Control

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))

        tmp = Me.__BuildControlTable3
        parser.AddParsedSubObject(tmp)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         "))

        tmp = Me.__BuildControlTable4
        parser.AddParsedSubObject(tmp)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control177() As System.Web.UI.AsyncPostBackTrigger

        Dim ctrl As New System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "dlCzyZamowienia"
        ctrl.EventName = "SelectedIndexChanged"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control178() As System.Web.UI.AsyncPostBackTrigger

        Dim ctrl As New System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "dlCzyFaktury"
        ctrl.EventName = "SelectedIndexChanged"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As System.Web.UI.AsyncPostBackTrigger

        Dim ctrl As New System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "ibDodajGrupeUprawnien"
        ctrl.EventName = "Click"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control180() As System.Web.UI.AsyncPostBackTrigger

        Dim ctrl As New System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "bDodajGrupe"
        ctrl.EventName = "Click"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control181() As System.Web.UI.AsyncPostBackTrigger

        Dim ctrl As New System.Web.UI.AsyncPostBackTrigger
        ctrl.ControlID = "bUpdateGrupa"
        ctrl.EventName = "Click"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control182() As System.Web.UI.PostBackTrigger

        Dim ctrl As New System.Web.UI.PostBackTrigger
        ctrl.ControlID = "ibUsunGrupeUprawnien"

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control176(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)

        Dim ctrl As System.Web.UI.AsyncPostBackTrigger

        ctrl = Me.__BuildControl__control177
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control178
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control179
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control180
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control181
        __ctrl.Add(ctrl)

        Dim ctrl1 As System.Web.UI.PostBackTrigger
        ctrl1 = Me.__BuildControl__control182
        __ctrl.Add(ctrl1)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As System.Web.UI.UpdatePanel

        Dim ctrl As New System.Web.UI.UpdatePanel

        UpdatePanel2 = ctrl
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control83)
        ctrl.ID = "UpdatePanel2"

        Me.__BuildControl__control176(ctrl.Triggers)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpFiltrNumeruH2() As System.Web.UI.WebControls.Panel

        Dim ctrl As New System.Web.UI.WebControls.Panel

        pFiltrNumeruH2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pFiltrNumeruH2"

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)


        Dim tmp As System.Web.UI.Control

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    "))

        tmp = Me.__BuildControlUpdatePanel2
        parser.AddParsedSubObject(tmp)

        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    "))

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As System.Web.UI.WebControls.TableCell

        Dim ctrl As New System.Web.UI.WebControls.TableCell

        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 4

        Dim __ctrlcpeFiltrNumeruH2 As AjaxControlToolkit.CollapsiblePanelExtender = Me.__BuildControlcpeFiltrNumeruH2

        Dim parser As System.Web.UI.IParserAccessor
        parser = CType(ctrl, System.Web.UI.IParserAccessor)

        parser.AddParsedSubObject(__ctrlcpeFiltrNumeruH2)

        Dim __ctrlpNFiltrNumeruH2 As System.Web.UI.WebControls.Panel = Me.__BuildControlpNFiltrNumeruH2

        parser.AddParsedSubObject(__ctrlpNFiltrNumeruH2)

        Dim __ctrlpFiltrNumeruH2 As System.Web.UI.WebControls.Panel = Me.__BuildControlpFiltrNumeruH2

        parser.AddParsedSubObject(__ctrlpFiltrNumeruH2)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

        Dim ctrl As System.Web.UI.WebControls.TableCell

        ctrl = Me.__BuildControl__control82
        __ctrl.Add(ctrl)

    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As System.Web.UI.WebControls.TableRow

        Dim ctrl As New System.Web.UI.WebControls.TableRow

        ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control81(ctrl.Cells)

        Return ctrl

    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)

        Dim ctrl As System.Web.UI.WebControls.TableRow

        ctrl = Me.__BuildControl__control10
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control13
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control16
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control19
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control22
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control25
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control77
        __ctrl.Add(ctrl)

        ctrl = Me.__BuildControl__control80
        __ctrl.Add(ctrl)

    End Sub

End Class
End Namespace
