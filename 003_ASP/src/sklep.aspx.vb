' Builds the server-control tree of the sklep.aspx page in code and stores each created control in
' the page field of the same name (lmeta, tbLogin, mv and so on), so the page's own code can reach
' them. Each __BuildControl function creates one control, applies the skin, sets its ID and
' properties, and returns it. Container builders call their child builders and append the results
' through IParserAccessor.AddParsedSubObject or the Cells/Rows collections, so the call order
' fixes the rendered order. The three Shared fields are filled once, by the first instance
' constructed, and reused by later ones. The markup holds a MultiView switching between a login
' form and a logged-in greeting, and a filter header that a CollapsiblePanelExtender expands and
' collapses.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class sklep_aspx
    Inherits torravan.sklep
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared across all instances; set only after both other Shared fields have been assigned, so
    ''' a True value means they hold their values.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Result of ReadStringResource, read by the first constructed instance and kept for all later
    ''' ones.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Wrapped dependency list built from the page file and its master page, built once in the
    ''' constructor.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base constructor runs first, so the virtual path set on the next line overwrites
        ' anything the base assigned.
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/sklep.aspx"
        ' Only the first instance runs this block; later instances skip it and reuse the Shared
        ' values.
        If Not sklep_aspx.__initialized Then
            sklep_aspx.__stringResource = Me.ReadStringResource()
            ' In VB the bound is the upper index, so dependencies(1) has two slots, 0 and 1, one
            ' for the page and one for Main.Master.
            Dim dependencies(1) As String
            dependencies(0) = "~/sklep.aspx"
            dependencies(1) = "~/Main.Master"
            sklep_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            sklep_aspx.__initialized = True
        End If
        ' ScriptTimeout is in seconds, so 30000000 gives about 347 days (30000000 / 86400 ≈
        ' 347.2); it is set on every construction, not only the first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' CType throws InvalidCastException if the context profile is not a DefaultProfile.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

	''' <summary>
	''' Returning False stops ASP.NET from wiring handlers by name (Page_Load and similar), so page
	''' events fire only through handlers attached explicitly.
	''' </summary>
	Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
		Get
			Return False
		End Get
	End Property

	Protected ReadOnly Property ApplicationInstance() As _global_asax
		Get
			' CType throws InvalidCastException if the running application object is not a
			' _global_asax.
			Return CType(Me.Context.ApplicationInstance, _global_asax)
		End Get
	End Property

    ''' <summary>
    ''' Creates an empty Literal and stores it in lmeta before returning, so page code can fill its
    ''' text later. TemplateControl ties it to this page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllmeta() As System.Web.UI.WebControls.Literal
		Dim ctrl As New System.Web.UI.WebControls.Literal()

		Me.lmeta = ctrl

		ctrl.TemplateControl = Me

		ctrl.ID = "lmeta"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)

		Dim __parser As System.Web.UI.IParserAccessor = __ctrl


		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "    "))

		Dim lmeta1 As System.Web.UI.WebControls.Literal = Me.__BuildControllmeta()

		__parser.AddParsedSubObject(lmeta1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + vbTab + "<link rel=""stylesheet"" href=""css/artykul.css"" type=""t" & _
				"ext/css"" />" + vbCrLf + vbCrLf))


    End Sub

    ''' <summary>
    ''' Creates a span element stored in msg. No skin is applied here, unlike most builders below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlmsg() As System.Web.UI.HtmlControls.HtmlGenericControl
		Dim ctrl As New System.Web.UI.HtmlControls.HtmlGenericControl("span")

		Me.msg = ctrl

		ctrl.TemplateControl = Me

		ctrl.ID = "msg"
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell spanning both columns of the two-column login table. It sits in a 10-pixel row
    ''' and only adds vertical space.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		' The skin is applied before any property is set, so the values assigned afterwards take
		' precedence over skin values.
		__ctrl.ApplyStyleSheetSkin(Me)
		__ctrl.ColumnSpan = 2
		Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the single spanning cell to the row's cell collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control5()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Spacer row whose height is fixed at 10 pixels; its cells come from __BuildControl__control4.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		__ctrl.Height = New System.Web.UI.WebControls.Unit(10.0R, System.Web.UI.WebControls.UnitType.Pixel)
		Me.__BuildControl__control4(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Heading cell with CSS class tytul and the text Logowanie.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)
		__ctrl.CssClass = "tytul"
		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Logowanie" + vbCrLf + vbTab + "        "))
		Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control13()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Row holding only the Logowanie heading cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control12(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Caption cell for the login field; the surrounding whitespace is part of the literal text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)
		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                            Login:     " + vbCrLf + "                        " & _
				"        "))
		Return __ctrl

    End Function

    ''' <summary>
    ''' MaxLength 50 caps the characters the browser lets the user type. Width is fixed at 130
    ''' pixels to match the password box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltbLogin() As System.Web.UI.WebControls.TextBox
		Dim ctrl As New System.Web.UI.WebControls.TextBox()

		Me.tbLogin = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "tbLogin"
		ctrl.CssClass = "textBoxText"
		ctrl.MaxLength = 50
		ctrl.Width = New System.Web.UI.WebControls.Unit(130.0R, System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Points at tbLogin by ID, so both controls must share a naming container; here they sit in
    ''' the same cell. The Login group matches bZaloguj, so this validator runs when that button is
    ''' clicked. Dynamic display reserves no space until the error mark " !" appears.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrfvLogin() As System.Web.UI.WebControls.RequiredFieldValidator
		Dim ctrl As New System.Web.UI.WebControls.RequiredFieldValidator()

		Me.rfvLogin = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "rfvLogin"
		ctrl.ControlToValidate = "tbLogin"
		ctrl.ErrorMessage = " !"
		ctrl.ValidationGroup = "Login"
		ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.Dynamic
		ctrl.CssClass = "obszKomWazne"
        Return ctrl
    End Function

    ''' <summary>
    ''' Places the login text box and then its validator in one cell, so the error mark shows right
    ''' after the box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)

		Dim tbLogin1 As System.Web.UI.WebControls.TextBox = Me.__BuildControltbLogin()

		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(tbLogin1)

		Dim rfvLogin1 As System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlrfvLogin()

		__parser.AddParsedSubObject(rfvLogin1)

		Return __ctrl

    End Function

    ''' <summary>
    ''' Caption cell first, then input cell. This gives the two columns that the spanning spacer
    ''' cell assumes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control19(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control20()

		__ctrl.Add(__ctrl1)
		Dim __ctrl2 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control21()

		__ctrl.Add(__ctrl2)


    End Sub

    ''' <summary>
    ''' Login row: the caption cell and the input cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control19(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Caption cell for the password field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)
		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                            Hasło:" + vbCrLf + "                          " & _
				"      "))
		Return __ctrl

    End Function

    ''' <summary>
    ''' Password mode masks input, and the box does not re-send its value in the page after a
    ''' postback. MaxLength 20 is lower than the login's 50.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltbHaslo() As System.Web.UI.WebControls.TextBox
		Dim ctrl As New System.Web.UI.WebControls.TextBox()

		Me.tbHaslo = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "tbHaslo"
		ctrl.CssClass = "textBoxText"
		ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password
		ctrl.MaxLength = 20
		ctrl.Width = New System.Web.UI.WebControls.Unit(130.0R, System.Web.UI.WebControls.UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' Same group, display mode and CSS class as rfvLogin, so both fields are checked together when
    ''' bZaloguj is clicked.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrfvHaslo() As System.Web.UI.WebControls.RequiredFieldValidator
		Dim ctrl As New System.Web.UI.WebControls.RequiredFieldValidator()

		Me.rfvHaslo = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "rfvHaslo"
		ctrl.ControlToValidate = "tbHaslo"
		ctrl.ErrorMessage = " !"
		ctrl.ValidationGroup = "Login"
		ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.Dynamic
		ctrl.CssClass = "obszKomWazne"
        Return ctrl
    End Function

    ''' <summary>
    ''' Password box followed by its required-field validator in one cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)

		Dim tbHaslo1 As System.Web.UI.WebControls.TextBox = Me.__BuildControltbHaslo()

		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(tbHaslo1)

		Dim rfvHaslo1 As System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlrfvHaslo()

		__parser.AddParsedSubObject(rfvHaslo1)

		Return __ctrl

    End Function

    ''' <summary>
    ''' Caption cell and input cell for the password row, in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control23(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control24()

		__ctrl.Add(__ctrl1)
		Dim __ctrl2 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control25()

		__ctrl.Add(__ctrl2)


    End Sub

    ''' <summary>
    ''' Password row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control23(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Non-breaking space fills the caption column so the button lines up under the input boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)
		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;"))
		Return __ctrl

    End Function

    ''' <summary>
    ''' With UseSubmitBehavior False the button renders as a plain button, and the postback script
    ''' is appended after OnClientClick. If Page_ClientValidate returns true, the script sets
    ''' postbackObj, disables the button and changes its label to Ładowanie... before the postback
    ''' runs. If validation fails, nothing changes and the button stays clickable.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbZaloguj() As System.Web.UI.WebControls.Button
		Dim ctrl As New System.Web.UI.WebControls.Button()

		Me.bZaloguj = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "bZaloguj"
		ctrl.CssClass = "but1"
		ctrl.Text = "Zaloguj"
		ctrl.ValidationGroup = "Login"
		ctrl.UseSubmitBehavior = False
		ctrl.OnClientClick = "javascript :if ( Page_ClientValidate() ) {postbackObj='bZaloguj';this.disabled = true; this.value = '" & _
			"Ładowanie...';}"
        Return ctrl
    End Function

    ''' <summary>
    ''' Cell holding only the login button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)

		Dim bZaloguj1 As System.Web.UI.WebControls.Button = Me.__BuildControlbZaloguj()

		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(bZaloguj1)

		Return __ctrl

    End Function

    ''' <summary>
    ''' Filler cell first, then the button cell, matching the caption/input column layout.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control27(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control28()

		__ctrl.Add(__ctrl1)
		Dim __ctrl2 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control29()

		__ctrl.Add(__ctrl2)


    End Sub

    ''' <summary>
    ''' Button row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control27(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Cell fixed at 5 pixels high that adds a small gap below the button row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)
		__ctrl.Height = New System.Web.UI.WebControls.Unit(5.0R, System.Web.UI.WebControls.UnitType.Pixel)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the single 5-pixel cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control31(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control32()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Row wrapping the 5-pixel cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control31(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Appends the rows in display order: login, password, button, then the 5-pixel gap. Changing
    ''' the call order changes the on-screen order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control18()

		__ctrl.Add(__ctrl1)
		Dim __ctrl2 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control22()

		__ctrl.Add(__ctrl2)
		Dim __ctrl3 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control26()

		__ctrl.Add(__ctrl3)
		Dim __ctrl4 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control30()

		__ctrl.Add(__ctrl4)


    End Sub

    ''' <summary>
    ''' Login form table stretched to the full width of its container. Its rows come from
    ''' __BuildControl__control17.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTable2x() As System.Web.UI.WebControls.Table
		Dim ctrl As New System.Web.UI.WebControls.Table()

		Me.Table2x = ctrl

		ctrl.ApplyStyleSheetSkin(Me)
		ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)

		ctrl.ID = "Table2x"
		Me.__BuildControl__control17(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty label below the login table; page code can set its text at run time.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllInfo() As System.Web.UI.WebControls.Label
		Dim ctrl As New System.Web.UI.WebControls.Label()

		Me.lInfo = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "lInfo"
		ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' DefaultButton makes Enter inside this panel trigger bZaloguj. The ID is looked up at render
    ''' time, so the button must stay reachable from this panel. Content order: whitespace, Table2x,
    ''' then a div wrapping lInfo.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlPanel1x() As System.Web.UI.WebControls.Panel
		Dim ctrl As New System.Web.UI.WebControls.Panel()

		Me.Panel1x = ctrl

		ctrl.ApplyStyleSheetSkin(Me)


		ctrl.ID = "Panel1x"
		ctrl.DefaultButton = "bZaloguj"
		Dim __parser As System.Web.UI.IParserAccessor = ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                        "))

		Dim Table2x1 As System.Web.UI.WebControls.Table = Me.__BuildControlTable2x()

		__parser.AddParsedSubObject(Table2x1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                            <div>" + vbCrLf + "                             "))

		Dim lInfo1 As System.Web.UI.WebControls.Label = Me.__BuildControllInfo()

		__parser.AddParsedSubObject(lInfo1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                            </div>" + vbCrLf + "                            "))

        Return ctrl
    End Function

    ''' <summary>
    ''' View for the not-logged-in state. It contains only the login panel and applies no skin
    ''' itself.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlvNiezalogowany() As System.Web.UI.WebControls.View
		Dim ctrl As New System.Web.UI.WebControls.View()

		Me.vNiezalogowany = ctrl


		ctrl.ID = "vNiezalogowany"
		Dim __parser As System.Web.UI.IParserAccessor = ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl("                " + vbCrLf + "                       "))

		Dim Panel1x1 As System.Web.UI.WebControls.Panel = Me.__BuildControlPanel1x()

		__parser.AddParsedSubObject(Panel1x1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                "))

        Return ctrl
    End Function

    ''' <summary>
    ''' Empty label that page code fills with the logged-in user's name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllUzytkownik() As System.Web.UI.WebControls.Label
		Dim ctrl As New System.Web.UI.WebControls.Label()

		Me.lUzytkownik = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "lUzytkownik"
		ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Cell with CSS class text12 showing the "logged in as" caption, a line break, then the user
    ''' label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)
		__ctrl.CssClass = "text12"
		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "        " + vbTab + vbTab + "Jesteś zalogowany jako:<br />" + vbCrLf + "                "))

		Dim lUzytkownik1 As System.Web.UI.WebControls.Label = Me.__BuildControllUzytkownik()

		__parser.AddParsedSubObject(lUzytkownik1)

		Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the single greeting cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control35(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control36()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Row holding the greeting cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control35(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Table3x gets exactly one row, the greeting.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control33(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control34()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Full-width table for the logged-in view.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTable3x() As System.Web.UI.WebControls.Table
		Dim ctrl As New System.Web.UI.WebControls.Table()

		Me.Table3x = ctrl

		ctrl.ApplyStyleSheetSkin(Me)
		ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)

		ctrl.ID = "Table3x"
		Me.__BuildControl__control33(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' View for the logged-in state, holding Table3x between whitespace literals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlvZalogowany() As System.Web.UI.WebControls.View
		Dim ctrl As New System.Web.UI.WebControls.View()

		Me.vZalogowany = ctrl


		ctrl.ID = "vZalogowany"
		Dim __parser As System.Web.UI.IParserAccessor = ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + vbCrLf + "               "))

		Dim Table3x1 As System.Web.UI.WebControls.Table = Me.__BuildControlTable3x()

		__parser.AddParsedSubObject(Table3x1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "    " + vbTab + "        "))

        Return ctrl
    End Function

    ''' <summary>
    ''' A MultiView takes only View children and drops the whitespace literals, so vNiezalogowany is
    ''' view index 0 and vZalogowany is index 1. Reordering these calls swaps the indices that page
    ''' code selects.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
	Private Function __BuildControlmv() As System.Web.UI.WebControls.MultiView
		Dim ctrl As New System.Web.UI.WebControls.MultiView()

		Me.mv = ctrl


		ctrl.ID = "mv"
		Dim __parser As System.Web.UI.IParserAccessor = ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "               "))

		Dim vNiezalogowany1 As System.Web.UI.WebControls.View = Me.__BuildControlvNiezalogowany()

		__parser.AddParsedSubObject(vNiezalogowany1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " + vbCrLf + "               "))

		Dim vZalogowany1 As System.Web.UI.WebControls.View = Me.__BuildControlvZalogowany()

		__parser.AddParsedSubObject(vZalogowany1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + vbCrLf + "                "))

        Return ctrl
    End Function

    ''' <summary>
    ''' Cell hosting the MultiView, so only the active view's content appears in this table cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)

		Dim mv1 As System.Web.UI.WebControls.MultiView = Me.__BuildControlmv()

		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(mv1)

		Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the MultiView cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control16()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Row holding the MultiView cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control15(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' Heading cell with class tytul and the text Kryteria wyszukiwania.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)
		__ctrl.CssClass = "tytul"
		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Kryteria wyszukiwania"))
		Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the search-criteria heading cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control44(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control45()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Row holding the search-criteria heading.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control44(__ctrl.Cells)
		Return __ctrl

    End Function

    ''' <summary>
    ''' pNpanel1 is both the expand and the collapse control, so clicking it toggles panel1.
    ''' SuppressPostBack keeps the toggle on the client. Collapsed False starts the panel open, so
    ''' the extender initially shows ExpandedText and ExpandedImage. The extender writes that text
    ''' into Labelp and that image into Imagep. All IDs are resolved by the extender, so renaming a
    ''' target breaks the link.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
	Private Function __BuildControlcpeFiltrSklepu() As AjaxControlToolkit.CollapsiblePanelExtender
		Dim ctrl As New AjaxControlToolkit.CollapsiblePanelExtender()

		Me.cpeFiltrSklepu = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "cpeFiltrSklepu"
		ctrl.Collapsed = False
		ctrl.SuppressPostBack = True
		ctrl.ExpandControlID = "pNpanel1"
		ctrl.CollapseControlID = "pNpanel1"
		ctrl.TargetControlID = "panel1"
		ctrl.CollapsedText = "Pokaż filtry"
		ctrl.TextLabelID = "Labelp"
		ctrl.ExpandedText = "Ukryj filtry"
		ctrl.ImageControlID = "Imagep"
		ctrl.CollapsedImage = "~/Obrazki/rozwin.gif"
		ctrl.ExpandedImage = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts with the same image as ExpandedImage, matching the initially expanded panel until the
    ''' extender takes over.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlImagep() As System.Web.UI.WebControls.Image
		Dim ctrl As New System.Web.UI.WebControls.Image()

		Me.Imagep = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "Imagep"
		ctrl.ImageUrl = "~/Obrazki/zwin.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts empty; the extender supplies Pokaż filtry or Ukryj filtry depending on state.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabelp() As System.Web.UI.WebControls.Label
		Dim ctrl As New System.Web.UI.WebControls.Label()

		Me.Labelp = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "Labelp"
		ctrl.Text = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Clickable header with class pNaglowek. It contains the toggle image, then the toggle label,
    ''' and serves as both the expand and collapse control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlpNpanel1() As System.Web.UI.WebControls.Panel
		Dim ctrl As New System.Web.UI.WebControls.Panel()

		Me.pNpanel1 = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "pNpanel1"
		ctrl.CssClass = "pNaglowek"
		Dim __parser As System.Web.UI.IParserAccessor = ctrl

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                    "))

		Dim Imagep1 As System.Web.UI.WebControls.Image = Me.__BuildControlImagep()

		__parser.AddParsedSubObject(Imagep1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(" " + vbCrLf + "                    "))

		Dim Labelp1 As System.Web.UI.WebControls.Label = Me.__BuildControlLabelp()

		__parser.AddParsedSubObject(Labelp1)

		__parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf + "                "))

        Return ctrl
    End Function

    ''' <summary>
    ''' Static caption label for the warehouse choice.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllMagazyny() As System.Web.UI.WebControls.Label
		Dim ctrl As New System.Web.UI.WebControls.Label()

		Me.lMagazyny = ctrl

		ctrl.ApplyStyleSheetSkin(Me)

		ctrl.ID = "lMagazyny"
		ctrl.Text = "Wybór magazynu:"
        Return ctrl
    End Function

    ''' <summary>
    ''' Cell holding only the warehouse caption label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control52() As System.Web.UI.WebControls.TableCell

		Dim __ctrl As New System.Web.UI.WebControls.TableCell()

		__ctrl.ApplyStyleSheetSkin(Me)

		Dim lMagazyny1 As System.Web.UI.WebControls.Label = Me.__BuildControllMagazyny()

		Dim __parser As System.Web.UI.IParserAccessor = __ctrl

		__parser.AddParsedSubObject(lMagazyny1)

		Return __ctrl

    End Function

    ''' <summary>
    ''' Adds the warehouse caption cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control51(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)

		Dim __ctrl1 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control52()

		__ctrl.Add(__ctrl1)


    End Sub

    ''' <summary>
    ''' Row holding the warehouse caption cell; its cells come from __BuildControl__control51.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As System.Web.UI.WebControls.TableRow

		Dim __ctrl As New System.Web.UI.WebControls.TableRow()

		__ctrl.ApplyStyleSheetSkin(Me)
		Me.__BuildControl__control51(__ctrl.Cells)
		Return __ctrl

    End Function

End Class
End Namespace
