' Builds part of the server control tree for an administration page that inherits
' torravan.Definicje and gets read/write session state through IRequiresSessionState. Each builder
' method creates one control, stores it in a page field when that control has an ID, applies the
' page's stylesheet skin, then calls nested builders and adds their results as children in
' rendering order. The tree nests tables, rows and cells inside panels, collapsible-panel
' extenders and an UpdatePanel whose triggers are matched to other controls by ID string. Renaming
' a control's ID therefore means updating every TargetControlID, ExpandControlID, ControlID or
' other string that refers to it.
Option Strict Off
Option Explicit On

Namespace ASP
    
    Partial Public Class admin_definicje_aspx
        Inherits torravan.Definicje
        Implements System.Web.SessionState.IRequiresSessionState
        
        ''' <summary>
        ''' Creates the drop-down list dlCzyGrupyCen and fills its item list through
        ''' __BuildControl__control235 before returning it, so the list already holds its items when
        ''' its cell adds it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControldlCzyGrupyCen() As System.Web.UI.WebControls.DropDownList
            Dim __ctrl As System.Web.UI.WebControls.DropDownList
            __ctrl = New System.Web.UI.WebControls.DropDownList
            ' Storing the instance in the page field is what lets page code read the selected
            ' value; a local-only control would render but be unreachable from page logic.
            Me.dlCzyGrupyCen = __ctrl
            ' Applies the theme's stylesheet skin for this control type before any explicit
            ' property is set, so the explicit settings below take precedence over the skin.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "dlCzyGrupyCen"
            ' Items are added straight into the list's Items collection rather than as parsed
            ' child controls, because a DropDownList renders its options from that collection.
            Me.__BuildControl__control235(__ctrl.Items)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Wraps the dlCzyGrupyCen drop-down in a table cell; this cell is the second of the eight
        ''' cells in the row built by __BuildControl__control232.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control234() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Dim dlCzyGrupyCen As System.Web.UI.WebControls.DropDownList = Me.__BuildControldlCzyGrupyCen
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(dlCzyGrupyCen)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Empty spacer cell; it has no ID and no field, so page code can only reach it by its
        ''' position in the row's Cells collection.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control238() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Cell holding a static caption for the term field; the carriage returns and spaces around
        ''' the text are plain whitespace that HTML collapses when it renders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control239() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    Termin realizacji zamówienia" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Creates the tbTerminRealizacji text box that the FilteredTextBoxExtender11 builder
        ''' targets by its ID string.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControltbTerminRealizacji() As System.Web.UI.WebControls.TextBox
            Dim __ctrl As System.Web.UI.WebControls.TextBox
            __ctrl = New System.Web.UI.WebControls.TextBox
            Me.tbTerminRealizacji = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "tbTerminRealizacji"
            ' MaxLength 2, combined with the digit-only filter below, limits what can be typed to
            ' at most two digits, so 0 to 99, or an empty box when nothing is entered.
            __ctrl.MaxLength = 2
            ' The single-precision literal 20 gives a fixed 20-pixel width, which is enough for
            ' the two characters allowed by MaxLength.
            __ctrl.Width = New System.Web.UI.WebControls.Unit(20!, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Attaches client-side input filtering to the term text box; the extender does not hold
        ''' the text itself and only acts on the control named in TargetControlID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlFilteredTextBoxExtender11() As AjaxControlToolkit.FilteredTextBoxExtender
            Dim __ctrl As AjaxControlToolkit.FilteredTextBoxExtender
            __ctrl = New AjaxControlToolkit.FilteredTextBoxExtender
            Me.FilteredTextBoxExtender11 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "FilteredTextBoxExtender11"
            ' This string has to stay equal to the text box ID set in
            ' __BuildControltbTerminRealizacji; if either one is renamed alone, the extender
            ' cannot find its target.
            __ctrl.TargetControlID = "tbTerminRealizacji"
            ' ValidChars mode with the Numbers filter type lets the browser accept only digit
            ' keystrokes; the filtering is done by browser script on the client side.
            __ctrl.FilterMode = AjaxControlToolkit.FilterModes.ValidChars
            __ctrl.FilterType = AjaxControlToolkit.FilterTypes.Numbers
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Places the text box first and its extender second in the same cell, so the markup for
        ''' the extender comes after the text box it targets.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control240() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Dim tbTerminRealizacji As System.Web.UI.WebControls.TextBox = Me.__BuildControltbTerminRealizacji
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(tbTerminRealizacji)
            Dim FilteredTextBoxExtender11 As AjaxControlToolkit.FilteredTextBoxExtender = Me.__BuildControlFilteredTextBoxExtender11
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(FilteredTextBoxExtender11)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Empty cell; the local variable in __BuildControl__control232 that receives it is named
        ''' cTerminRealizacji, but this cell has no ID and holds no content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control241() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Another empty cell, the seventh in the row, which keeps the eight-column layout that
        ''' ColumnSpan in TableCell23 relies on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control242() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Last of the eight cells in the row; it is empty.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control243() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Fills one row with eight cells in a fixed order: the cell from control233, the
        ''' drop-down, a spacer, the caption, the text box with its filter, and three empty cells.
        ''' That count of eight is what TableCell23's ColumnSpan of 8 matches.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control232(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim cGrupyCen As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control233
            __ctrl.Add(cGrupyCen)
            Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control234
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control238
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control239
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control240
            __ctrl.Add(__ctrl4)
            ' Despite the local name, this is the empty cell from control241; the term text box
            ' itself is in the cell from control240 that was added just above.
            Dim cTerminRealizacji As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control241
            __ctrl.Add(cTerminRealizacji)
            Dim __ctrl5 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control242
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control243
            __ctrl.Add(__ctrl6)
        End Sub
        
        ''' <summary>
        ''' Row with no ID that holds the eight cells; __BuildControl__control211 adds it as the
        ''' second row of Table11.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control231() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            __ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control232(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' The update button starts hidden; a control with Visible set to False renders no markup
        ''' until page code sets Visible back to True.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlbUpdateGrupyKlientow() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button
            Me.bUpdateGrupyKlientow = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "bUpdateGrupyKlientow"
            __ctrl.CssClass = "but1"
            __ctrl.Text = "Uaktualnij"
            __ctrl.Visible = False
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' The add button also starts hidden, so at first render neither button in TableCell23
        ''' appears and only the &amp;nbsp; between them is output.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlbDodajGrupyKlientow() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button
            Me.bDodajGrupyKlientow = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "bDodajGrupyKlientow"
            __ctrl.Text = "Dodaj"
            __ctrl.CssClass = "but1"
            __ctrl.Visible = False
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Creates the button cell, stored in the TableCell23 field, with the update button, a
        ''' non-breaking space and the add button in that order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTableCell23() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            Me.TableCell23 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell23"
            ' A span of 8 lets this single cell cover the full width of the eight-cell row above
            ' it in Table11.
            __ctrl.ColumnSpan = 8
            Dim bUpdateGrupyKlientow As System.Web.UI.WebControls.Button = Me.__BuildControlbUpdateGrupyKlientow
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(bUpdateGrupyKlientow)
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        &nbsp;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                "))
            Dim bDodajGrupyKlientow As System.Web.UI.WebControls.Button = Me.__BuildControlbDodajGrupyKlientow
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(bDodajGrupyKlientow)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Puts the button cell TableCell23 into the cells of TableRow20 as that row's only cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control244(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim TableCell23 As System.Web.UI.WebControls.TableCell = Me.__BuildControlTableCell23
            __ctrl.Add(TableCell23)
        End Sub
        
        ''' <summary>
        ''' The row is stored in the TableRow20 field, so page code can hide or show the whole
        ''' button row at once.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTableRow20() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            Me.TableRow20 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow20"
            Me.__BuildControl__control244(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Adds Table11's three rows in order: the row from control212, the eight-cell input row
        ''' and the button row TableRow20.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control211(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
            Dim __ctrl1 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control212
            __ctrl.Add(__ctrl1)
            ' The local named TableRow13 is the unnamed row from control231; it is a different
            ' object from the page field TableRow13 set in __BuildControlTableRow13.
            Dim TableRow13 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control231
            __ctrl.Add(TableRow13)
            Dim TableRow20 As System.Web.UI.WebControls.TableRow = Me.__BuildControlTableRow20
            __ctrl.Add(TableRow20)
        End Sub
        
        ''' <summary>
        ''' Creates Table11, the table that sits inside the UpdatePanel's content template.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTable11() As System.Web.UI.WebControls.Table
            Dim __ctrl As System.Web.UI.WebControls.Table
            __ctrl = New System.Web.UI.WebControls.Table
            Me.Table11 = __ctrl
            ' Setting TemplateControl to the page ties this table to the page for resolving paths
            ' and references.
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Table11"
            Me.__BuildControl__control211(__ctrl.Rows)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Content template body for UpdatePanel4: it is called with the panel's content container
        ''' when the template is instantiated, not when __BuildControlUpdatePanel4 runs. It adds the
        ''' table from control199 and Table11, with whitespace literals around them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control198(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))
            Dim __ctrl1 As System.Web.UI.WebControls.Table = Me.__BuildControl__control199
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))
            Dim Table11 As System.Web.UI.WebControls.Table = Me.__BuildControlTable11
            __parser.AddParsedSubObject(Table11)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    "))
        End Sub
        
        ''' <summary>
        ''' Each trigger from here on names a control by ID plus an event name; when that event
        ''' raises an asynchronous postback, UpdatePanel4 refreshes its content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control246() As System.Web.UI.AsyncPostBackTrigger
            Dim __ctrl As System.Web.UI.AsyncPostBackTrigger
            __ctrl = New System.Web.UI.AsyncPostBackTrigger
            __ctrl.ControlID = "ibUsunGrupeKlientow"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control247() As System.Web.UI.AsyncPostBackTrigger
            Dim __ctrl As System.Web.UI.AsyncPostBackTrigger
            __ctrl = New System.Web.UI.AsyncPostBackTrigger
            __ctrl.ControlID = "ibDodajGrupeKlientow"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control248() As System.Web.UI.AsyncPostBackTrigger
            Dim __ctrl As System.Web.UI.AsyncPostBackTrigger
            __ctrl = New System.Web.UI.AsyncPostBackTrigger
            __ctrl.ControlID = "ibEdytujGrupeKlientow"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control249() As System.Web.UI.AsyncPostBackTrigger
            Dim __ctrl As System.Web.UI.AsyncPostBackTrigger
            __ctrl = New System.Web.UI.AsyncPostBackTrigger
            ' The drop-down dlGrupyKlientow triggers on SelectedIndexChanged rather than Click, so
            ' changing the selection refreshes the panel.
            __ctrl.ControlID = "dlGrupyKlientow"
            __ctrl.EventName = "SelectedIndexChanged"
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control250() As System.Web.UI.AsyncPostBackTrigger
            Dim __ctrl As System.Web.UI.AsyncPostBackTrigger
            __ctrl = New System.Web.UI.AsyncPostBackTrigger
            ' Ties the add button built in __BuildControlbDodajGrupyKlientow to the panel; its ID
            ' string must stay equal to that button's ID.
            __ctrl.ControlID = "bDodajGrupyKlientow"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control251() As System.Web.UI.AsyncPostBackTrigger
            Dim __ctrl As System.Web.UI.AsyncPostBackTrigger
            __ctrl = New System.Web.UI.AsyncPostBackTrigger
            ' Ties the update button in TableCell23 to the panel in the same way.
            __ctrl.ControlID = "bUpdateGrupyKlientow"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Registers all six asynchronous triggers on UpdatePanel4, covering three image buttons,
        ''' the dlGrupyKlientow drop-down and the add and update buttons.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control245(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
            Dim __ctrl1 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control246
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control247
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control248
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control249
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control250
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control251
            __ctrl.Add(__ctrl6)
        End Sub
        
        ''' <summary>
        ''' Creates UpdatePanel4 and stores it in a page field, so page code can call its Update
        ''' method.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlUpdatePanel4() As System.Web.UI.UpdatePanel
            Dim __ctrl As System.Web.UI.UpdatePanel
            __ctrl = New System.Web.UI.UpdatePanel
            Me.UpdatePanel4 = __ctrl
            ' The CompiledTemplateBuilder wraps the __BuildControl__control198 delegate, so
            ' Table11 and its controls are built when the template is instantiated into the panel.
            __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control198)
            __ctrl.ID = "UpdatePanel4"
            ' In Conditional mode the panel refreshes during an asynchronous postback only when
            ' one of its triggers fires, one of its own children posts back, or page code calls
            ' Update explicitly.
            __ctrl.UpdateMode = System.Web.UI.UpdatePanelUpdateMode.Conditional
            ' Triggers are added after ContentTemplate and ID are set; this method only fills the
            ' panel's Triggers collection.
            Me.__BuildControl__control245(__ctrl.Triggers)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Cell with top vertical alignment that holds UpdatePanel4; when the panel's content
        ''' changes height, it stays anchored to the top of the cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control197() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.VerticalAlign = System.Web.UI.WebControls.VerticalAlign.Top
            Dim UpdatePanel4 As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel4
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(UpdatePanel4)
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control196(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control197
            __ctrl.Add(__ctrl1)
        End Sub
        
        ''' <summary>
        ''' Row stored in the TableRow13 field; its one cell holds UpdatePanel4.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTableRow13() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            Me.TableRow13 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow13"
            Me.__BuildControl__control196(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Empty cell stored in the TableCell22 field; it is the content of the 3-pixel spacer row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTableCell22() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            Me.TableCell22 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell22"
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control252(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim TableCell22 As System.Web.UI.WebControls.TableCell = Me.__BuildControlTableCell22
            __ctrl.Add(TableCell22)
        End Sub
        
        ''' <summary>
        ''' Spacer row stored in TableRow19; it puts a small vertical gap under the UpdatePanel row
        ''' in Table10.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTableRow19() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            Me.TableRow19 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow19"
            ' A 3-pixel row height makes this a thin separator; there is nothing in the row.
            __ctrl.Height = New System.Web.UI.WebControls.Unit(3!, System.Web.UI.WebControls.UnitType.Pixel)
            Me.__BuildControl__control252(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Table10 gets two rows: the UpdatePanel row first, then the 3-pixel spacer.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control195(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
            Dim TableRow13 As System.Web.UI.WebControls.TableRow = Me.__BuildControlTableRow13
            __ctrl.Add(TableRow13)
            Dim TableRow19 As System.Web.UI.WebControls.TableRow = Me.__BuildControlTableRow19
            __ctrl.Add(TableRow19)
        End Sub
        
        ''' <summary>
        ''' Creates Table10 with no styling beyond the skin; it groups the UpdatePanel row and its
        ''' spacer.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTable10() As System.Web.UI.WebControls.Table
            Dim __ctrl As System.Web.UI.WebControls.Table
            __ctrl = New System.Web.UI.WebControls.Table
            Me.Table10 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Table10"
            Me.__BuildControl__control195(__ctrl.Rows)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Creates panel pGrupyKlientow, stored in a field, that holds Table9 then Table10; the
        ''' literals between them are only tab and line-break whitespace.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlpGrupyKlientow() As System.Web.UI.WebControls.Panel
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = New System.Web.UI.WebControls.Panel
            Me.pGrupyKlientow = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "pGrupyKlientow"
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9)))
            Dim Table9 As System.Web.UI.WebControls.Table = Me.__BuildControlTable9
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(Table9)
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(9)))
            Dim Table10 As System.Web.UI.WebControls.Table = Me.__BuildControlTable10
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(Table10)
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    "))
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Cell holding CollapsiblePanelExtender1, then the panel pNGrupyKlientow, then the panel
        ''' pGrupyKlientow, in that child order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control187() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Dim CollapsiblePanelExtender1 As AjaxControlToolkit.CollapsiblePanelExtender = Me.__BuildControlCollapsiblePanelExtender1
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(CollapsiblePanelExtender1)
            Dim pNGrupyKlientow As System.Web.UI.WebControls.Panel = Me.__BuildControlpNGrupyKlientow
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(pNGrupyKlientow)
            Dim pGrupyKlientow As System.Web.UI.WebControls.Panel = Me.__BuildControlpGrupyKlientow
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(pGrupyKlientow)
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control186(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim TableCell13 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control187
            __ctrl.Add(TableCell13)
        End Sub
        
        ''' <summary>
        ''' Row with no ID wrapping that single cell; __BuildControl__control183 adds it to Table8.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control185() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            __ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control186(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Table8 gets two rows: the row from __BuildControlTableRow12 first, then the row holding
        ''' the collapsible panels.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control183(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
            Dim TableRow12 As System.Web.UI.WebControls.TableRow = Me.__BuildControlTableRow12
            __ctrl.Add(TableRow12)
            Dim TableRow15 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control185
            __ctrl.Add(TableRow15)
        End Sub
        
        ''' <summary>
        ''' Creates Table8, the outer layout table, with a fixed pixel width and centred alignment.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTable8() As System.Web.UI.WebControls.Table
            Dim __ctrl As System.Web.UI.WebControls.Table
            __ctrl = New System.Web.UI.WebControls.Table
            Me.Table8 = __ctrl
            ' As with Table11, TemplateControl is set to this page.
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Table8"
            __ctrl.CssClass = "tabMain"
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
            ' A fixed 980-pixel width with a zero border keeps the layout the same width whatever
            ' the browser window size.
            __ctrl.Width = New System.Web.UI.WebControls.Unit(980!, System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0!, System.Web.UI.WebControls.UnitType.Pixel)
            ' CellSpacing 3 with CellPadding 0 puts 3 pixels between cells but no inner padding,
            ' so cell content sits flush against the cell edges.
            __ctrl.CellSpacing = 3
            __ctrl.CellPadding = 0
            Me.__BuildControl__control183(__ctrl.Rows)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Cell stored in the TableCell12 field, holding only a horizontal rule surrounded by line
        ''' breaks.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTableCell12() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            Me.TableCell12 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableCell12"
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<hr />" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)))
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control254(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim TableCell12 As System.Web.UI.WebControls.TableCell = Me.__BuildControlTableCell12
            __ctrl.Add(TableCell12)
        End Sub
        
        ''' <summary>
        ''' Row stored in the TableRow9 field; it holds just the horizontal-rule cell, acting as a
        ''' visual divider.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlTableRow9() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            Me.TableRow9 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TableRow9"
            Me.__BuildControl__control254(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Creates the extender that collapses and expands panel pFiltrNumeruH3 when header panel
        ''' pNFiltrNumeruH3 is clicked, using Label3H for the text and Image3H for the icon.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlcpeFiltrNumeruH3() As AjaxControlToolkit.CollapsiblePanelExtender
            Dim __ctrl As AjaxControlToolkit.CollapsiblePanelExtender
            __ctrl = New AjaxControlToolkit.CollapsiblePanelExtender
            Me.cpeFiltrNumeruH3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cpeFiltrNumeruH3"
            ' Collapsed True makes the target panel start hidden on first render, so it is shown
            ' only after the user clicks the header.
            __ctrl.Collapsed = True
            ' SuppressPostBack keeps the header click from causing a postback, so expanding and
            ' collapsing is done entirely by browser script.
            __ctrl.SuppressPostBack = True
            ' Because ExpandControlID and CollapseControlID name the same header panel, each click
            ' on it toggles between the two states.
            __ctrl.ExpandControlID = "pNFiltrNumeruH3"
            __ctrl.CollapseControlID = "pNFiltrNumeruH3"
            ' The target ID string must match the ID of the panel being collapsed; renaming that
            ' panel without changing this string breaks the toggle.
            __ctrl.TargetControlID = "pFiltrNumeruH3"
            ' CollapsedText and ExpandedText are the same string, so only the image changes with
            ' the state; the label text stays the same.
            __ctrl.CollapsedText = "Ustawienia startowe filtrów"
            __ctrl.TextLabelID = "Label3H"
            __ctrl.ExpandedText = "Ustawienia startowe filtrów"
            __ctrl.ImageControlID = "Image3H"
            ' The extender switches Image3H between these two app-relative image paths as the
            ' state changes; the ~ prefix is resolved against the application root.
            __ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
            __ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Creates the header icon Image3H, whose ImageUrl the extender changes on the client
        ''' through ImageControlID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlImage3H() As System.Web.UI.WebControls.Image
            Dim __ctrl As System.Web.UI.WebControls.Image
            __ctrl = New System.Web.UI.WebControls.Image
            Me.Image3H = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image3H"
            ' The initial URL is the ExpandedImage path, while the extender's Collapsed setting is
            ' True.
            __ctrl.ImageUrl = "~/Obrazki/zwin.gif"
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Creates the header label Label3H; its Text equals both CollapsedText and ExpandedText on
        ''' the extender.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlLabel3H() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label
            Me.Label3H = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label3H"
            __ctrl.Text = "Ustawienia startowe filtrów"
            __ctrl.CssClass = "text13b"
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Header panel pNFiltrNumeruH3: the image, then a space and line break, then the label;
        ''' the whole panel is the click target for the extender.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControlpNFiltrNumeruH3() As System.Web.UI.WebControls.Panel
            Dim __ctrl As System.Web.UI.WebControls.Panel
            __ctrl = New System.Web.UI.WebControls.Panel
            Me.pNFiltrNumeruH3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "pNFiltrNumeruH3"
            ' The CSS class pNaglowek styles the header; the panel must keep the ID
            ' pNFiltrNumeruH3 that the extender refers to.
            __ctrl.CssClass = "pNaglowek"
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))
            Dim Image3H As System.Web.UI.WebControls.Image = Me.__BuildControlImage3H
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(Image3H)
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl(" " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        "))
            Dim Label3H As System.Web.UI.WebControls.Label = Me.__BuildControlLabel3H
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(Label3H)
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    "))
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Cell holding a static explanatory text literal; the text is output as it stands, with no
        ''' HTML encoding applied.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control262() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, System.Web.UI.IParserAccessor).AddParsedSubObject(New System.Web.UI.LiteralControl("Aby zwrócić uwagę użytkownika na wybrane pozycje ofertowe, możesz ustawić startowe wartości filtrów. Ustawienia te będą używane każdorazowo przy pierwszym ładowaniu strony z ofertą."))
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control261(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control262
            __ctrl.Add(__ctrl1)
        End Sub
        
        ''' <summary>
        ''' Row with no ID containing that single text cell; __BuildControl__control259 adds it
        ''' first.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control260() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            __ctrl.ApplyStyleSheetSkin(Me)
            Me.__BuildControl__control261(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Empty cell that fills the 10-pixel spacer row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control265() As System.Web.UI.WebControls.TableCell
            Dim __ctrl As System.Web.UI.WebControls.TableCell
            __ctrl = New System.Web.UI.WebControls.TableCell
            __ctrl.ApplyStyleSheetSkin(Me)
            Return __ctrl
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control264(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control265
            __ctrl.Add(__ctrl1)
        End Sub
        
        ''' <summary>
        ''' Spacer row with a fixed height of 10 pixels, placed after the explanatory text row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Function __BuildControl__control263() As System.Web.UI.WebControls.TableRow
            Dim __ctrl As System.Web.UI.WebControls.TableRow
            __ctrl = New System.Web.UI.WebControls.TableRow
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Height = New System.Web.UI.WebControls.Unit(10!, System.Web.UI.WebControls.UnitType.Pixel)
            Me.__BuildControl__control264(__ctrl.Cells)
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Adds two rows in order: the explanatory text row and then the 10-pixel spacer below it;
        ''' the local names TableRow17 and TableRow18 are not page fields.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub __BuildControl__control259(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
            Dim TableRow17 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control260
            __ctrl.Add(TableRow17)
            Dim TableRow18 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control263
            __ctrl.Add(TableRow18)
        End Sub
        
    End Class
    
End Namespace
