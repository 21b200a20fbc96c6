Namespace ASP
Partial Public Class admin_definicje_aspx
    Inherits Global.torravan.Definicje
    Implements Global.System.Web.SessionState.IRequiresSessionState

    '''<summary>
    '''Rozwijanie BoundField sterowania gvWyszukiwanie.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control304(ByVal __ctrl As Global.System.Web.UI.WebControls.DataControlFieldCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.BoundField
        __ctrl1 = Me.__BuildControl__control305
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Global.System.Web.UI.WebControls.TemplateField
        __ctrl2 = Me.__BuildControl__control306
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As Global.System.Web.UI.WebControls.TemplateField
        __ctrl3 = Me.__BuildControl__control309
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As Global.System.Web.UI.WebControls.TemplateField
        __ctrl4 = Me.__BuildControl__control314
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As Global.System.Web.UI.WebControls.TemplateField
        __ctrl5 = Me.__BuildControl__control317
        __ctrl.Add(__ctrl5)
        Dim __ctrl6 As Global.System.Web.UI.WebControls.TemplateField
        __ctrl6 = Me.__BuildControl__control320
        __ctrl.Add(__ctrl6)
        Dim __ctrl7 As Global.System.Web.UI.WebControls.TemplateField
        __ctrl7 = Me.__BuildControl__control323
        __ctrl.Add(__ctrl7)
        Dim __ctrl8 As Global.System.Web.UI.WebControls.BoundField
        __ctrl8 = Me.__BuildControl__control326
        __ctrl.Add(__ctrl8)
        Dim __ctrl9 As Global.System.Web.UI.WebControls.BoundField
        __ctrl9 = Me.__BuildControl__control327
        __ctrl.Add(__ctrl9)
        Dim __ctrl10 As Global.System.Web.UI.WebControls.BoundField
        __ctrl10 = Me.__BuildControl__control328
        __ctrl.Add(__ctrl10)
        Dim __ctrl11 As Global.System.Web.UI.WebControls.BoundField
        __ctrl11 = Me.__BuildControl__control329
        __ctrl.Add(__ctrl11)
        Dim __ctrl12 As Global.System.Web.UI.WebControls.TemplateField
        __ctrl12 = Me.__BuildControl__control330
        __ctrl.Add(__ctrl12)
    End Sub

    '''<summary>
    '''gvWyszukiwanie control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlgvWyszukiwanie() As Global.System.Web.UI.WebControls.GridView
        Dim __ctrl As Global.System.Web.UI.WebControls.GridView
        __ctrl = New Global.System.Web.UI.WebControls.GridView
        Me.gvWyszukiwanie = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "gvWyszukiwanie"
        __ctrl.GridLines = Global.System.Web.UI.WebControls.GridLines.None
        __ctrl.AlternatingRowStyle.BackColor = Global.System.Drawing.Color.Gainsboro
        __ctrl.HeaderStyle.BackColor = Global.System.Drawing.Color.Gainsboro
        __ctrl.CssClass = "Grid0"
        __ctrl.AutoGenerateColumns = False
        __ctrl.DataKeyNames = New String() {"ID_POLA", "CZY_UDOSTEPNIAC", "CZY_POKAZYWAC_OKNO", "CZY_POKAZYWAC_LISTA", "NAZWA_POLA_TORRAVAN", "NAZWA_POLA_MAG", "CZY_EKSPORT_TXT"}
        Me.__BuildControl__control303(__ctrl.PagerStyle)
        Me.__BuildControl__control304(__ctrl.Columns)
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie sterowania UpdatePanel5.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control302(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "               " & vbCrLf & "   " & vbTab & "            "))

        Dim ctrl As Global.System.Web.UI.WebControls.GridView
        ctrl = Me.__BuildControlgvWyszukiwanie

        __parser.AddParsedSubObject(ctrl)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    " & vbTab & "            " & vbCrLf & "            "))

    End Sub

    '''<summary>
    '''UpdatePanel5 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlUpdatePanel5() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel
        __ctrl = New Global.System.Web.UI.UpdatePanel
        Me.UpdatePanel5 = __ctrl
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control302)
        __ctrl.ID = "UpdatePanel5"
        __ctrl.UpdateMode = Global.System.Web.UI.UpdatePanelUpdateMode.Conditional
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell21 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell21() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell21 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell21"
        __ctrl.VerticalAlign = Global.System.Web.UI.WebControls.VerticalAlign.Top
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        <div id=""divInfo""></div>" & vbCrLf & "            "))

        Dim ctrl As Global.System.Web.UI.UpdatePanel
        ctrl = Me.__BuildControlUpdatePanel5

        __parser.AddParsedSubObject(ctrl)
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableCell sterowania TableRow21.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control301(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControlTableCell21
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''TableRow21 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableRow21() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow21 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableRow21"
        Me.__BuildControl__control301(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell24 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell24() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell24 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell24"
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableCell sterowania TableRow22.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control336(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControlTableCell24
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''TableRow22 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableRow22() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow22 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableRow22"
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(5, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control336(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''lInfo2 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllInfo2() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lInfo2 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lInfo2"
        __ctrl.Text = ""
        __ctrl.CssClass = "error"
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie sterowania UpdatePanel6.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control338(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))

        Dim ctrl As Global.System.Web.UI.WebControls.Label
        ctrl = Me.__BuildControllInfo2

        __parser.AddParsedSubObject(ctrl)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" " & vbCrLf & "        "))

    End Sub

    '''<summary>
    '''UpdatePanel6 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlUpdatePanel6() As Global.System.Web.UI.UpdatePanel
        Dim __ctrl As Global.System.Web.UI.UpdatePanel
        __ctrl = New Global.System.Web.UI.UpdatePanel
        Me.UpdatePanel6 = __ctrl
        __ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control338)
        __ctrl.ID = "UpdatePanel6"
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell25 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell25() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell25 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell25"
        Dim ctrl As Global.System.Web.UI.UpdatePanel
        ctrl = Me.__BuildControlUpdatePanel6

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(ctrl)
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableCell sterowania TableRow23.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control337(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControlTableCell25
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''TableRow23 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableRow23() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow23 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableRow23"
        Me.__BuildControl__control337(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell26 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell26() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell26 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell26"
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableCell sterowania TableRow24.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control339(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControlTableCell26
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''TableRow24 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableRow24() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow24 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableRow24"
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(20, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control339(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableRow sterowania Table14.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control299(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControlTableRow18
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow
        __ctrl2 = Me.__BuildControlTableRow21
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As Global.System.Web.UI.WebControls.TableRow
        __ctrl3 = Me.__BuildControlTableRow22
        __ctrl.Add(__ctrl3)
        Dim __ctrl4 As Global.System.Web.UI.WebControls.TableRow
        __ctrl4 = Me.__BuildControlTableRow23
        __ctrl.Add(__ctrl4)
        Dim __ctrl5 As Global.System.Web.UI.WebControls.TableRow
        __ctrl5 = Me.__BuildControlTableRow24
        __ctrl.Add(__ctrl5)
    End Sub

    '''<summary>
    '''Table14 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTable14() As Global.System.Web.UI.WebControls.Table
        Dim __ctrl As Global.System.Web.UI.WebControls.Table
        __ctrl = New Global.System.Web.UI.WebControls.Table
        Me.Table14 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Table14"
        __ctrl.CssClass = "tabMain"
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellSpacing = 3
        __ctrl.CellPadding = 0
        Me.__BuildControl__control299(__ctrl.Rows)
        Return __ctrl
    End Function

    '''<summary>
    '''pPolaWysz control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpPolaWysz() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.pPolaWysz = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "pPolaWysz"
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab))

        Dim ctrl As Global.System.Web.UI.WebControls.Table
        ctrl = Me.__BuildControlTable13

        __parser.AddParsedSubObject(ctrl)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab))

        Dim ctrl2 As Global.System.Web.UI.WebControls.Table
        ctrl2 = Me.__BuildControlTable14

        __parser.AddParsedSubObject(ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "    "))

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control291() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim ctrl As Global.AjaxControlToolkit.CollapsiblePanelExtender
        ctrl = Me.__BuildControlcpePolaWysz

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(ctrl)

        Dim ctrl2 As Global.System.Web.UI.WebControls.Panel
        ctrl2 = Me.__BuildControlpNPolaWysz

        __parser.AddParsedSubObject(ctrl2)

        Dim ctrl3 As Global.System.Web.UI.WebControls.Panel
        ctrl3 = Me.__BuildControlpPolaWysz

        __parser.AddParsedSubObject(ctrl3)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control290(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control291
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control289() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control290(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableRow sterowania Table12.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control287(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControlTableRow17
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow
        __ctrl2 = Me.__BuildControl__control289
        __ctrl.Add(__ctrl2)
    End Sub

    '''<summary>
    '''Table12 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTable12() As Global.System.Web.UI.WebControls.Table
        Dim __ctrl As Global.System.Web.UI.WebControls.Table
        __ctrl = New Global.System.Web.UI.WebControls.Table
        Me.Table12 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Table12"
        __ctrl.CssClass = "tabMain"
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(980, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellSpacing = 3
        __ctrl.CellPadding = 0
        Me.__BuildControl__control287(__ctrl.Rows)
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell31 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell31() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell31 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell31"
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "<hr />" & vbCrLf))
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableCell sterowania TableRow28.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control341(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControlTableCell31
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''TableRow28 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableRow28() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow28 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableRow28"
        Me.__BuildControl__control341(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''cpeObslugaDrzewa control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcpeObslugaDrzewa() As Global.AjaxControlToolkit.CollapsiblePanelExtender
        Dim __ctrl As Global.AjaxControlToolkit.CollapsiblePanelExtender
        __ctrl = New Global.AjaxControlToolkit.CollapsiblePanelExtender
        Me.cpeObslugaDrzewa = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "cpeObslugaDrzewa"
        __ctrl.Collapsed = True
        __ctrl.SuppressPostBack = True
        __ctrl.ExpandControlID = "pNObslugaDrzewa"
        __ctrl.CollapseControlID = "pNObslugaDrzewa"
        __ctrl.TargetControlID = "pObslugaDrzewa"
        __ctrl.CollapsedText = "Obsługa kategorii wielopoziomowych"
        __ctrl.TextLabelID = "lObslugaDrzewa"
        __ctrl.ExpandedText = "Obsługa kategorii wielopoziomowych"
        __ctrl.ImageControlID = "imgObslugaDrzewa"
        __ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
        __ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''imgObslugaDrzewa control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgObslugaDrzewa() As Global.System.Web.UI.WebControls.Image
        Dim __ctrl As Global.System.Web.UI.WebControls.Image
        __ctrl = New Global.System.Web.UI.WebControls.Image
        Me.imgObslugaDrzewa = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "imgObslugaDrzewa"
        __ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return __ctrl
    End Function

    '''<summary>
    '''lObslugaDrzewa control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllObslugaDrzewa() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lObslugaDrzewa = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lObslugaDrzewa"
        __ctrl.Text = "Ustawienia pól"
        __ctrl.CssClass = "text13b"
        Return __ctrl
    End Function

    '''<summary>
    '''pNObslugaDrzewa control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpNObslugaDrzewa() As Global.System.Web.UI.WebControls.Panel
        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel
        Me.pNObslugaDrzewa = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "pNObslugaDrzewa"
        __ctrl.CssClass = "pNaglowek"
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))

        Dim ctrl As Global.System.Web.UI.WebControls.Image
        ctrl = Me.__BuildControlimgObslugaDrzewa

        __parser.AddParsedSubObject(ctrl)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" " & vbCrLf & "        "))

        Dim ctrl2 As Global.System.Web.UI.WebControls.Label
        ctrl2 = Me.__BuildControllObslugaDrzewa

        __parser.AddParsedSubObject(ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))

        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control348() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16678, 503, False))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control347(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control348
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control346() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control347(__ctrl.Cells)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control351() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control350(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control351
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control349() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(10, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control350(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableRow sterowania Table16.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control345(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControl__control346
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow
        __ctrl2 = Me.__BuildControl__control349
        __ctrl.Add(__ctrl2)
    End Sub

    '''<summary>
    '''Table16 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTable16() As Global.System.Web.UI.WebControls.Table
        Dim __ctrl As Global.System.Web.UI.WebControls.Table
        __ctrl = New Global.System.Web.UI.WebControls.Table
        Me.Table16 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Table16"
        Me.__BuildControl__control345(__ctrl.Rows)
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell32 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell32() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell32 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell32"
        Return __ctrl
    End Function

    '''<summary>
    '''Rozwijanie TableCell sterowania TableRow29.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control353(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControlTableCell32
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''TableRow29 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableRow29() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow29 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableRow29"
        __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(10, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control353(__ctrl.Cells)
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell38 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell38() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell38 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell38"
        __ctrl.CssClass = "tytul"
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Magazyn"))
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control358() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(30, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell39 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell39() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell39 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell39"
        __ctrl.CssClass = "tytul"
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Kategoria"))
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell44 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell44() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell44 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell44"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(30, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell37 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell37() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell37 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell37"
        __ctrl.CssClass = "tytul"
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Edycja gałęzi "))
        Return __ctrl
    End Function

    '''<summary>
    '''TableCell46 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlTableCell46() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell46 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "TableCell46"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(30, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control359() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "tytul"
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Reset"))
        Return __ctrl
    End Function

End Class
End Namespace
