Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class admin_konfiguracja_aspx
    Inherits Global.torravan.Konfiguracja
    Implements Global.System.Web.SessionState.IRequiresSessionState
    
    '''<summary>
    '''Control __BuildControl__control43.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control43() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control41.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control41(ByVal __ctrl As Global.System.Web.UI.WebControls.ListItemCollection)
        Dim listItem As Global.System.Web.UI.WebControls.ListItem
        listItem = Me.__BuildControl__control42
        __ctrl.Add(listItem)
        listItem = Me.__BuildControl__control43
        __ctrl.Add(listItem)
    End Sub
    
    '''<summary>
    '''Control __BuildControldlCzyNiedostepneTowary.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldlCzyNiedostepneTowary() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
        __ctrl = New Global.System.Web.UI.WebControls.DropDownList
        Me.dlCzyNiedostepneTowary = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzyNiedostepneTowary"
        __ctrl.AutoPostBack = true
        Me.__BuildControl__control41(__ctrl.Items)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell21.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell21() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell21 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell21"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim dropDownList As Global.System.Web.UI.WebControls.DropDownList
        dropDownList = Me.__BuildControldlCzyNiedostepneTowary
        parser.AddParsedSubObject(dropDownList)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control40.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control40(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControlTableCell20
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControlTableCell21
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control TableRow11.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableRow11() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow11 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableRow11"
        Me.__BuildControl__control40(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label68.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel68() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label68 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label68"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell79.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell79() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell79 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell79"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel68
        parser.AddParsedSubObject(label)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control46.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control46() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control47.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control47() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control45.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control45(ByVal __ctrl As Global.System.Web.UI.WebControls.ListItemCollection)
        Dim listItem As Global.System.Web.UI.WebControls.ListItem
        listItem = Me.__BuildControl__control46
        __ctrl.Add(listItem)
        listItem = Me.__BuildControl__control47
        __ctrl.Add(listItem)
    End Sub
    
    '''<summary>
    '''Control dl68.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldl68() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
        __ctrl = New Global.System.Web.UI.WebControls.DropDownList
        Me.dl68 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dl68"
        Me.__BuildControl__control45(__ctrl.Items)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell80.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell80() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell80 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell80"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim dropDownList As Global.System.Web.UI.WebControls.DropDownList
        dropDownList = Me.__BuildControldl68
        parser.AddParsedSubObject(dropDownList)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control44.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control44(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControlTableCell79
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControlTableCell80
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control TableRow41.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableRow41() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow41 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableRow41"
        Me.__BuildControl__control44(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label33.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel33() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label33 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label33"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell4.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell4() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell4 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell4"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel33
        parser.AddParsedSubObject(label)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control50.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control50() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control51.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control51() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control49.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control49(ByVal __ctrl As Global.System.Web.UI.WebControls.ListItemCollection)
        Dim listItem As Global.System.Web.UI.WebControls.ListItem
        listItem = Me.__BuildControl__control50
        __ctrl.Add(listItem)
        listItem = Me.__BuildControl__control51
        __ctrl.Add(listItem)
    End Sub
    
    '''<summary>
    '''Control dlFiltrDostepne.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldlFiltrDostepne() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
        __ctrl = New Global.System.Web.UI.WebControls.DropDownList
        Me.dlFiltrDostepne = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlFiltrDostepne"
        Me.__BuildControl__control49(__ctrl.Items)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell5.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell5() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell5 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell5"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim dropDownList As Global.System.Web.UI.WebControls.DropDownList
        dropDownList = Me.__BuildControldlFiltrDostepne
        parser.AddParsedSubObject(dropDownList)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control48.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control48(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControlTableCell4
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControlTableCell5
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control TableRow2.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableRow2() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableRow2"
        Me.__BuildControl__control48(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label31.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel31() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label31 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label31"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control54.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control54() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel31
        parser.AddParsedSubObject(label)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control57.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control57() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Value = "0"
        __ctrl.Text = "Bez maski"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control58.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control58() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Value = "1"
        __ctrl.Text = "Stan maskowany"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control59.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control59() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Value = "2"
        __ctrl.Text = "Tylko dostępność"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control56.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control56(ByVal __ctrl As Global.System.Web.UI.WebControls.ListItemCollection)
        Dim listItem As Global.System.Web.UI.WebControls.ListItem
        listItem = Me.__BuildControl__control57
        __ctrl.Add(listItem)
        listItem = Me.__BuildControl__control58
        __ctrl.Add(listItem)
        listItem = Me.__BuildControl__control59
        __ctrl.Add(listItem)
    End Sub
    
    '''<summary>
    '''Control dlCzyStanyMaskowane.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldlCzyStanyMaskowane() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
        __ctrl = New Global.System.Web.UI.WebControls.DropDownList
        Me.dlCzyStanyMaskowane = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzyStanyMaskowane"
        Me.__BuildControl__control56(__ctrl.Items)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control55.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control55() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim dropDownList As Global.System.Web.UI.WebControls.DropDownList
        dropDownList = Me.__BuildControldlCzyStanyMaskowane
        parser.AddParsedSubObject(dropDownList)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control53.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control53(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControl__control54
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControl__control55
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control __BuildControl__control52.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control52() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control53(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label61.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel61() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label61 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label61"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell65.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell65() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell65 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell65"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel61
        parser.AddParsedSubObject(label)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control tb61.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltb61() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox
        __ctrl = New Global.System.Web.UI.WebControls.TextBox
        Me.tb61 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "tb61"
        __ctrl.CssClass = "textBoxText"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(30, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.MaxLength = 1
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control FilteredTextBoxExtender11.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlFilteredTextBoxExtender11() As Global.AjaxControlToolkit.FilteredTextBoxExtender
        Dim __ctrl As Global.AjaxControlToolkit.FilteredTextBoxExtender
        __ctrl = New Global.AjaxControlToolkit.FilteredTextBoxExtender
        Me.FilteredTextBoxExtender11 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "FilteredTextBoxExtender11"
        __ctrl.TargetControlID = "tb61"
        __ctrl.FilterMode = Global.AjaxControlToolkit.FilterModes.ValidChars
        __ctrl.FilterType = Global.AjaxControlToolkit.FilterTypes.Numbers
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell66.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell66() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell66 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell66"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim textBox As Global.System.Web.UI.WebControls.TextBox
        textBox = Me.__BuildControltb61
        parser.AddParsedSubObject(textBox)
        Dim filteredTextBoxExtender As Global.AjaxControlToolkit.FilteredTextBoxExtender
        filteredTextBoxExtender = Me.__BuildControlFilteredTextBoxExtender11
        parser.AddParsedSubObject(filteredTextBoxExtender)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control60.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control60(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControlTableCell65
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControlTableCell66
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control TableRow34.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableRow34() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow34 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableRow34"
        Me.__BuildControl__control60(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label17.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel17() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label17 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label17"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control63.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control63() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel17
        parser.AddParsedSubObject(label)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control66.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control66() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Text = "TAK"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control67.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control67() As Global.System.Web.UI.WebControls.ListItem
        Dim __ctrl As Global.System.Web.UI.WebControls.ListItem
        __ctrl = New Global.System.Web.UI.WebControls.ListItem
        __ctrl.Text = "NIE"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control65.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control65(ByVal __ctrl As Global.System.Web.UI.WebControls.ListItemCollection)
        Dim listItem As Global.System.Web.UI.WebControls.ListItem
        listItem = Me.__BuildControl__control66
        __ctrl.Add(listItem)
        listItem = Me.__BuildControl__control67
        __ctrl.Add(listItem)
    End Sub
    
    '''<summary>
    '''Control dlCzySklejac.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldlCzySklejac() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
        __ctrl = New Global.System.Web.UI.WebControls.DropDownList
        Me.dlCzySklejac = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlCzySklejac"
        Me.__BuildControl__control65(__ctrl.Items)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control64.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control64() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim dropDownList As Global.System.Web.UI.WebControls.DropDownList
        dropDownList = Me.__BuildControldlCzySklejac
        parser.AddParsedSubObject(dropDownList)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control62.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control62(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControl__control63
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControl__control64
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control __BuildControl__control61.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control61() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control62(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label43.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel43() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label43 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label43"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell34.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell34() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell34 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell34"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel43
        parser.AddParsedSubObject(label)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control dlSortujPo.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldlSortujPo() As Global.System.Web.UI.WebControls.DropDownList
        Dim __ctrl As Global.System.Web.UI.WebControls.DropDownList
        __ctrl = New Global.System.Web.UI.WebControls.DropDownList
        Me.dlSortujPo = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "dlSortujPo"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control TableCell35.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableCell35() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        Me.TableCell35 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableCell35"
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim dropDownList As Global.System.Web.UI.WebControls.DropDownList
        dropDownList = Me.__BuildControldlSortujPo
        parser.AddParsedSubObject(dropDownList)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control68.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control68(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControlTableCell34
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControlTableCell35
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control TableRow18.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTableRow18() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        Me.TableRow18 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TableRow18"
        Me.__BuildControl__control68(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label29.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel29() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label29 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label29"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control lLogo.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllLogo() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lLogo = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lLogo"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control71.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control71() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel29
        parser.AddParsedSubObject(label)
        Dim label0 As Global.System.Web.UI.WebControls.Label
        label0 = Me.__BuildControllLogo
        parser.AddParsedSubObject(label0)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control fuLogo.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlfuLogo() As Global.System.Web.UI.WebControls.FileUpload
        Dim __ctrl As Global.System.Web.UI.WebControls.FileUpload
        __ctrl = New Global.System.Web.UI.WebControls.FileUpload
        Me.fuLogo = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "fuLogo"
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control72.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control72() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim fileUpload As Global.System.Web.UI.WebControls.FileUpload
        fileUpload = Me.__BuildControlfuLogo
        parser.AddParsedSubObject(fileUpload)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control70.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control70(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)
        Dim tableCell As Global.System.Web.UI.WebControls.TableCell
        tableCell = Me.__BuildControl__control71
        __ctrl.Add(tableCell)
        tableCell = Me.__BuildControl__control72
        __ctrl.Add(tableCell)
    End Sub
    
    '''<summary>
    '''Control __BuildControl__control69.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control69() As Global.System.Web.UI.WebControls.TableRow
        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control70(__ctrl.Cells)
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control Label10.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlLabel10() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.Label10 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label10"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control lUpload.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllUpload() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        Me.lUpload = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lUpload"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    '''<summary>
    '''Control __BuildControl__control75.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control75() As Global.System.Web.UI.WebControls.TableCell
        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As Global.System.Web.UI.IParserAccessor
        parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
        Dim label As Global.System.Web.UI.WebControls.Label
        label = Me.__BuildControlLabel10
        parser.AddParsedSubObject(label)
        Dim label0 As Global.System.Web.UI.WebControls.Label
        label0 = Me.__BuildControllUpload
        parser.AddParsedSubObject(label0)
        Return __ctrl
    End Function
    
End Class
End Namespace
