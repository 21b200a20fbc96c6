Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits torravan.Definicje

    <DebuggerNonUserCode()>
    Private Function __BuildControlpFiltrNumeruH3() As Panel
        Dim ctrl As New Panel()
        Me.pFiltrNumeruH3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pFiltrNumeruH3"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab))
        parser.AddParsedSubObject(Me.__BuildControl__control258())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab))
        parser.AddParsedSubObject(Me.__BuildControl__control266())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control257() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim extender As CollapsiblePanelExtender = Me.__BuildControlcpeFiltrNumeruH3()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(extender)
        parser.AddParsedSubObject(Me.__BuildControlpNFiltrNumeruH3())
        parser.AddParsedSubObject(Me.__BuildControlpFiltrNumeruH3())
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control256(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control257())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control255() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control256(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control253(ByVal __ctrl As TableRowCollection)
        __ctrl.Add(Me.__BuildControlTableRow9())
        __ctrl.Add(Me.__BuildControl__control255())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable5() As Table
        Dim ctrl As New Table()
        Me.Table5 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table5"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.Width = New Unit(980.0R, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellSpacing = 3
        ctrl.CellPadding = 0
        Me.__BuildControl__control253(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell16() As TableCell
        Dim ctrl As New TableCell()
        Me.TableCell16 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell16"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<hr />" & vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control288(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControlTableCell16())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow17() As TableRow
        Dim ctrl As New TableRow()
        Me.TableRow17 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow17"
        Me.__BuildControl__control288(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcpePolaWysz() As CollapsiblePanelExtender
        Dim ctrl As New CollapsiblePanelExtender()
        Me.cpePolaWysz = ctrl
        CType(ctrl, Control).ApplyStyleSheetSkin(Me)
        CType(ctrl, Control).ID = "cpePolaWysz"
        ctrl.Collapsed = True
        ctrl.SuppressPostBack = True
        ctrl.ExpandControlID = "pNPolaWysz"
        ctrl.CollapseControlID = "pNPolaWysz"
        CType(ctrl, ExtenderControl).TargetControlID = "pPolaWysz"
        ctrl.CollapsedText = "Ustawienia pól dla artykułów"
        ctrl.TextLabelID = "lPolaWysz"
        ctrl.ExpandedText = "Ustawienia pól dla artykułów"
        ctrl.ImageControlID = "imgPolaWysz"
        ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlimgPolaWysz() As Image
        Dim ctrl As New Image()
        Me.imgPolaWysz = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgPolaWysz"
        ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllPolaWysz() As Label
        Dim ctrl As New Label()
        Me.lPolaWysz = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lPolaWysz"
        ctrl.Text = "Ustawienia pól"
        ctrl.CssClass = "text13b"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlpNPolaWysz() As Panel
        Dim ctrl As New Panel()
        Me.pNPolaWysz = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "pNPolaWysz"
        ctrl.CssClass = "pNaglowek"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlimgPolaWysz())
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControllPolaWysz())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control295() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15702, 976, False))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control294(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control295())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control293() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control294(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control298() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control297(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControl__control298())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control296() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        Me.__BuildControl__control297(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control292(ByVal __ctrl As TableRowCollection)
        __ctrl.Add(Me.__BuildControl__control293())
        __ctrl.Add(Me.__BuildControl__control296())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable13() As Table
        Dim ctrl As New Table()
        Me.Table13 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table13"
        Me.__BuildControl__control292(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableCell20() As TableCell
        Dim ctrl As New TableCell()
        Me.TableCell20 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell20"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control300(ByVal __ctrl As TableCellCollection)
        __ctrl.Add(Me.__BuildControlTableCell20())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTableRow18() As TableRow
        Dim ctrl As New TableRow()
        Me.TableRow18 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow18"
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        Me.__BuildControl__control300(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control303(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control305() As BoundField
        Dim field As New BoundField()
        field.DataField = "ID_POLA"
        field.SortExpression = "ID_POLA"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control308() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lNazwaMag"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control307(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControl__control308())
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & vbTab & "                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control306() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control307), Nothing)
        field.HeaderText = "Nazwa w Magu"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control311() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lNazwaTorravan"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control310(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControl__control311())
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & vbTab & "                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control313() As TextBox
        Dim ctrl As New TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbNazwaTorravan"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control312(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        parser.AddParsedSubObject(Me.__BuildControl__control313())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & vbTab & "                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control309() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control310), Nothing)
        field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control312), Nothing)
        field.HeaderText = "Nazwa w Torravan"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control316() As CheckBox
        Dim ctrl As New CheckBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbUdostepnianie"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control315(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControl__control316())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control314() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control315), Nothing)
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        field.HeaderText = "Wyszukiwanie"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control319() As CheckBox
        Dim ctrl As New CheckBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbPokazywanieOkno"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control318(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControl__control319())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control317() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control318), Nothing)
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        field.HeaderText = "Pokazywanie w oknie"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control322() As CheckBox
        Dim ctrl As New CheckBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbPokazywanieLista"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control321(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControl__control322())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control320() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control321), Nothing)
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        field.HeaderText = "Pokazywanie na liście"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control325() As CheckBox
        Dim ctrl As New CheckBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbEksportTxt"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control324(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        parser.AddParsedSubObject(Me.__BuildControl__control325())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control323() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control324), Nothing)
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        field.HeaderText = "Eksportuj do pliku"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control326() As BoundField
        Dim field As New BoundField()
        field.DataField = "CZY_UDOSTEPNIAC"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control327() As BoundField
        Dim field As New BoundField()
        field.DataField = "CZY_POKAZYWAC_LISTA"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control328() As BoundField
        Dim field As New BoundField()
        field.DataField = "CZY_POKAZYWAC_OKNO"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control329() As BoundField
        Dim field As New BoundField()
        field.DataField = "CZY_EKSPORT_TXT"
        field.Visible = False
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control332() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibEdit"
        ctrl.ImageUrl = "~/Obrazki/edytuj.gif"
        ctrl.ToolTip = "Edytuj"
        ctrl.CommandName = "Edit"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control331(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        parser.AddParsedSubObject(Me.__BuildControl__control332())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control334() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibOK"
        ctrl.ImageUrl = "~/Obrazki/ok.gif"
        ctrl.ToolTip = "Zatwierdź"
        ctrl.CommandName = "Update"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control335() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ibCancel"
        ctrl.ImageUrl = "~/Obrazki/zamknij.gif"
        ctrl.ToolTip = "Anuluj"
        ctrl.CommandName = "Cancel"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control333(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        parser.AddParsedSubObject(Me.__BuildControl__control334())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        parser.AddParsedSubObject(Me.__BuildControl__control335())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control330() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control331), Nothing)
        field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control333), Nothing)
        Return field
    End Function
End Class
End Namespace
