' Builds the server control tree for the koszyk page in code: a login form inside a MultiView, a
' second view showing the signed-in user, and the start of a table of order-data fields. Each
' builder function creates one control, stores it in the field of the same name where one exists,
' applies the page's stylesheet skin, sets its properties and then attaches its children in render
' order. A table builder calls its row builders, which call cell builders, which in turn call the
' TextBox, validator and button builders. The constructor fills shared per-type state once,
' guarded by __initialized. The login boxes, their validators and the button are tied together by
' the validation group "Login" and by the IDs tbLogin and tbHaslo.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Partial Public Class KoszykPage
        Inherits torravan.koszyk
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across all instances of the page type, so the string resource and file dependency
        ''' list below are read once per application domain, not once per request. It is set only
        ''' after both shared fields are assigned.
        ''' </summary>
        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            ' Identifies the page by its application-relative path; the same path is listed first
            ' among the file dependencies below.
            Me.AppRelativeVirtualPath = "~/Koszyk/koszyk.aspx"
            If Not __initialized Then
                ' Loaded only on the first construction; later instances reuse the shared
                ' __stringResource field.
                __stringResource = Me.ReadStringResource()
                ' In Visual Basic the bound 1 is the upper index, so this array has two slots: 0
                ' for the page file and 1 for the master page.
                Dim dependencies(1) As String
                dependencies(0) = "~/Koszyk/koszyk.aspx"
                dependencies(1) = "~/Main.Master"
                ' Wraps the two paths into the form the base page keeps for its file dependencies,
                ' so both the page file and Main.Master are recorded against this page type.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Unlike the block above, this runs on every construction, so each new instance sets
            ' Server.ScriptTimeout, which is measured in seconds, to this value.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Shadows the inherited Profile to expose the current request's profile typed as
        ''' DefaultProfile, read from Context on each access.
        ''' </summary>
        Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return Context.Profile
            End Get
        End Property

        ''' <summary>
        ''' Returning False means the page does not hook up Page_Load-style handlers by method name;
        ''' any event handling has to be attached explicitly, for example with Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Context.ApplicationInstance is typed HttpApplication, so the conversion to _global_asax
        ''' happens at run time and throws InvalidCastException if the running application object is
        ''' of another type.
        ''' </summary>
        Protected Shadows ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return Context.ApplicationInstance
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As TableCell
            Dim cell As New TableCell()
            ' ApplyStyleSheetSkin is called before any property is set, so values assigned on the
            ' following lines override whatever the theme skin supplies; every builder in this
            ' class keeps that order.
            cell.ApplyStyleSheetSkin(Me)
            ' Spans both columns of the login table, which has a label column and an input column.
            cell.ColumnSpan = 2
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control5()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            ' Fixed 20-pixel height for a row whose only cell is empty.
            row.Height = New Unit(20.0, UnitType.Pixel)
            __BuildControl__control4(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTableCell12() As TableCell
            Dim cell As New TableCell()
            ' Each named control is stored in its field before further setup, giving page code a
            ' typed reference to it once the tree is built.
            TableCell12 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell12"
            cell.CssClass = "text11b"
            cell.ColumnSpan = 2
            Dim parser As IParserAccessor = cell
            ' AddParsedSubObject appends the literal as a child, the same way static markup text
            ' is added, so it renders as the cell's content.
            parser.AddParsedSubObject(New LiteralControl("Logowanie"))
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control16(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControlTableCell12()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control16(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' The embedded line breaks and spaces reproduce the markup's whitespace around the
            ' caption; browsers collapse them when rendering.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Login:     " & vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltbLogin() As TextBox
            Dim box As New TextBox()
            tbLogin = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbLogin"
            box.CssClass = "textBoxText"
            ' MaxLength is rendered as the input's maxlength attribute, which limits typing in the
            ' browser to 50 characters. A posted value is not trimmed by it, so server code
            ' reading tbLogin.Text must not assume the limit holds.
            box.MaxLength = 50
            box.Width = New Unit(130.0, UnitType.Pixel)
            Return box
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlrfvLogin() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfvLogin = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvLogin"
            ' ControlToValidate is resolved by ID, so it must stay equal to the ID set in
            ' __BuildControltbLogin.
            validator.ControlToValidate = "tbLogin"
            validator.ErrorMessage = " !"
            ' Shares the group "Login" with rfvHaslo and bZaloguj, so clicking that button checks
            ' only these two required fields and not validators in other groups.
            validator.ValidationGroup = "Login"
            ' Dynamic display takes no layout space until validation fails, at which point " !"
            ' appears next to the box.
            validator.Display = ValidatorDisplay.Dynamic
            validator.CssClass = "obszKomWazne"
            Return validator
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The TextBox is added before its validator, so the " !" marker renders after the
            ' input.
            Dim box As TextBox = __BuildControltbLogin()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Dim validator As RequiredFieldValidator = __BuildControlrfvLogin()
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control18(ByVal __ctrl As TableCellCollection)
            ' Label cell first and input cell second, giving the two-column layout that the
            ' spanning cells assume.
            Dim labelCell As TableCell = __BuildControl__control19()
            __ctrl.Add(labelCell)
            Dim inputCell As TableCell = __BuildControl__control20()
            __ctrl.Add(inputCell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control18(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Hasło:" & vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltbHaslo() As TextBox
            Dim box As New TextBox()
            tbHaslo = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbHaslo"
            box.CssClass = "textBoxText"
            ' Password mode renders a masked input, and ASP.NET does not write its Text back into
            ' the page on postback, so the password has to be typed again after any round trip.
            box.TextMode = TextBoxMode.Password
            ' Browser-side cap of 20 characters, set independently of the 50 allowed for the login
            ' box.
            box.MaxLength = 20
            box.Width = New Unit(130.0, UnitType.Pixel)
            Return box
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlrfvHaslo() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfvHaslo = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvHaslo"
            validator.ControlToValidate = "tbHaslo"
            validator.ErrorMessage = " !"
            validator.ValidationGroup = "Login"
            validator.Display = ValidatorDisplay.Dynamic
            validator.CssClass = "obszKomWazne"
            Return validator
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim box As TextBox = __BuildControltbHaslo()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Dim validator As RequiredFieldValidator = __BuildControlrfvHaslo()
            parser.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control22(ByVal __ctrl As TableCellCollection)
            Dim labelCell As TableCell = __BuildControl__control23()
            __ctrl.Add(labelCell)
            Dim inputCell As TableCell = __BuildControl__control24()
            __ctrl.Add(inputCell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control22(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = cell
            ' A non-breaking space keeps the empty first column from collapsing, so the button
            ' lines up under the input column.
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbZaloguj() As Button
            Dim btn As New Button()
            Me.bZaloguj = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bZaloguj"
            btn.CssClass = "but1"
            btn.Text = "Zaloguj"
            btn.ValidationGroup = "Login"
            ' With submit behaviour off, the button renders as a plain button that posts back
            ' through script. This lets the OnClientClick code below run before the postback call.
            btn.UseSubmitBehavior = False
            ' Page_ClientValidate() runs the client-side validators. Only when it returns true is
            ' the button disabled and its caption changed, so a form with an empty required field
            ' leaves the button clickable.
            btn.OnClientClick = "javascript :if ( Page_ClientValidate() ) {this.disabled = true; this.value = 'Ładowanie...';}"
            Return btn
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim btn As Button = __BuildControlbZaloguj()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(btn)
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control26(ByVal __ctrl As TableCellCollection)
            Dim emptyCell As TableCell = __BuildControl__control27()
            __ctrl.Add(emptyCell)
            Dim buttonCell As TableCell = __BuildControl__control28()
            __ctrl.Add(buttonCell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control26(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control14(ByVal __ctrl As TableRowCollection)
            ' Rows are added in display order: heading, login, password, then the button row.
            Dim headerRow As TableRow = __BuildControl__control15()
            __ctrl.Add(headerRow)
            Dim loginRow As TableRow = __BuildControl__control17()
            __ctrl.Add(loginRow)
            Dim passwordRow As TableRow = __BuildControl__control21()
            __ctrl.Add(passwordRow)
            Dim buttonRow As TableRow = __BuildControl__control25()
            __ctrl.Add(buttonRow)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTable2x() As Table
            Dim tbl As New Table()
            Table2x = tbl
            tbl.ApplyStyleSheetSkin(Me)
            tbl.ID = "Table2x"
            __BuildControl__control14(tbl.Rows)
            Return tbl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllInfoLogin() As Label
            Dim lbl As New Label()
            lInfoLogin = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lInfoLogin"
            ' Starts empty, so the div around it shows no message until page code sets one.
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlPanel1x() As Panel
            Dim pnl As New Panel()
            Panel1x = pnl
            pnl.ApplyStyleSheetSkin(Me)
            pnl.ID = "Panel1x"
            ' Pressing Enter inside the panel triggers the button whose ID is bZaloguj. This
            ' string is matched by ID, so renaming the button requires changing it too.
            pnl.DefaultButton = "bZaloguj"
            Dim parser As IParserAccessor = pnl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & vbCrLf & "                        "))
            Dim tbl As Table = __BuildControlTable2x()
            parser.AddParsedSubObject(tbl)
            ' The label is wrapped in a div written as literal markup, so it renders on its own
            ' line below the login table.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div>" & vbCrLf & "                             "))
            Dim lbl As Label = __BuildControllInfoLogin()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            "))
            Return pnl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlvNiezalogowany() As View
            Dim vw As New View()
            ' This is the first View added to mv, so it has index 0 in the MultiView; it holds
            ' only the login panel.
            vNiezalogowany = vw
            vw.ID = "vNiezalogowany"
            Dim parser As IParserAccessor = vw
            parser.AddParsedSubObject(New LiteralControl("                " & vbCrLf & "                       "))
            Dim pnl As Panel = __BuildControlPanel1x()
            parser.AddParsedSubObject(pnl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return vw
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllUzytkownik() As Label
            Dim lbl As New Label()
            lUzytkownik = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lUzytkownik"
            ' Empty until page code fills it with a value.
            lbl.Text = ""
            Return lbl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.CssClass = "text12"
            Dim parser As IParserAccessor = cell
            ' The literal ends with <br />, so the lUzytkownik label added next renders on the
            ' line below the fixed caption.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbTab & vbTab & "Jesteś zalogowany jako:<br />" & vbCrLf & "                "))
            Dim lbl As Label = __BuildControllUzytkownik()
            parser.AddParsedSubObject(lbl)
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control31(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control32()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control31(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control29(ByVal __ctrl As TableRowCollection)
            Dim row As TableRow = __BuildControl__control30()
            __ctrl.Add(row)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTable3x() As Table
            Dim tbl As New Table()
            Table3x = tbl
            tbl.ApplyStyleSheetSkin(Me)
            tbl.ID = "Table3x"
            __BuildControl__control29(tbl.Rows)
            Return tbl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlvZalogowany() As View
            Dim vw As New View()
            ' This is the second View added to mv, so it has index 1; it holds only the one-cell
            ' table containing lUzytkownik.
            vZalogowany = vw
            vw.ID = "vZalogowany"
            Dim parser As IParserAccessor = vw
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "               "))
            Dim tbl As Table = __BuildControlTable3x()
            parser.AddParsedSubObject(tbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & "        "))
            Return vw
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlmv() As MultiView
            Dim multi As New MultiView()
            ' A MultiView renders at most one View, chosen by ActiveViewIndex. This builder does
            ' not set it, so with its default of -1 neither view renders until page code picks
            ' index 0 or 1.
            mv = multi
            multi.ID = "mv"
            Dim parser As IParserAccessor = multi
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               "))
            ' The order of the views fixes their indexes: vNiezalogowany is 0 and vZalogowany is
            ' 1, and reordering them changes what any index-based selection shows.
            Dim anonymousView As View = __BuildControlvNiezalogowany()
            parser.AddParsedSubObject(anonymousView)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "               "))
            Dim signedInView As View = __BuildControlvZalogowany()
            parser.AddParsedSubObject(signedInView)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            Return multi
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim multi As MultiView = __BuildControlmv()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(multi)
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control13()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control11() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control12(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control34(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control35()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            ' 5-pixel spacer row holding a single empty cell.
            row.Height = New Unit(5.0, UnitType.Pixel)
            __BuildControl__control34(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTableCell10() As TableCell
            Dim cell As New TableCell()
            TableCell10 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell10"
            ' The heading spans 2 columns and the empty TableCell11 adds 1, giving 3 columns to
            ' match the span used by the spacer and note rows below.
            cell.ColumnSpan = 2
            cell.CssClass = "text11b"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Dane zamawiającego"))
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTableCell11() As TableCell
            Dim cell As New TableCell()
            TableCell11 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell11"
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control40(ByVal __ctrl As TableCellCollection)
            Dim headerCell As TableCell = __BuildControlTableCell10()
            __ctrl.Add(headerCell)
            Dim emptyCell As TableCell = __BuildControlTableCell11()
            __ctrl.Add(emptyCell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTableRow4() As TableRow
            Dim row As New TableRow()
            TableRow4 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow4"
            __BuildControl__control40(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' Spans all 3 columns of the order-data table, so the row stays a full-width 10-pixel
            ' gap.
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control42(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control43()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            __BuildControl__control42(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 3
            cell.CssClass = "text11"
            Dim parser As IParserAccessor = cell
            ' Explains the asterisk prefix used on labels such as "*Imię:" in TableCell13.
            parser.AddParsedSubObject(New LiteralControl("Pola oznaczone * są obowiązkowe"))
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control45(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control46()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10.0, UnitType.Pixel)
            __BuildControl__control45(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control49() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control48(ByVal __ctrl As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control49()
            __ctrl.Add(cell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control47() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(5.0, UnitType.Pixel)
            __BuildControl__control48(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTableCell13() As TableCell
            Dim cell As New TableCell()
            TableCell13 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell13"
            Dim parser As IParserAccessor = cell
            ' The leading asterisk ties this label to the note row's marking for required fields.
            parser.AddParsedSubObject(New LiteralControl("*Imię:"))
            Return cell
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltbImie() As TextBox
            Dim box As New TextBox()
            tbImie = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbImie"
            box.CssClass = "textBoxText"
            ' Browser-side cap of 30 characters. Unlike the login boxes, no width is set, so the
            ' width comes from the skin or the textBoxText class.
            box.MaxLength = 30
            Return box
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTableCell14() As TableCell
            Dim cell As New TableCell()
            TableCell14 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell14"
            ' The TextBox is the cell's only child and forms the input column beside the caption
            ' in TableCell13.
            Dim box As TextBox = __BuildControltbImie()
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(box)
            Return cell
        End Function
    End Class
End Namespace
