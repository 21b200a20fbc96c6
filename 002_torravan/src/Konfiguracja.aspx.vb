' Declares the server-side surface of an ASP.NET page: Protected WithEvents fields for server
' controls laid out in Table rows and cells, namely text boxes, drop-down lists, check boxes, two
' file uploads, a button and an info label, plus two private fields. ASP.NET assigns each field to
' the page control whose ID matches its name when it builds the control tree, before any Load
' handler runs. A field whose name matches no control ID stays Nothing, so renaming a field or a
' control ID breaks that link. Because every control field is WithEvents, a method of the class
' can subscribe to a control's events with a Handles clause. The declarations carry no logic, and
' every reference lives only for the single request that created the page object.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Net.Mail


Partial Public Class Konfiguracja
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The Table, TableRow and TableCell fields let code switch Visible on a whole row or cell. A
    ''' control set to Visible False is left out of the rendered HTML together with all of its
    ''' children, while its server-side object and state remain.
    ''' </summary>
    Protected WithEvents Table0 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' CheckBox.Checked reflects the posted state on a postback. An unchecked box sends nothing in
    ''' the form post, and ASP.NET reads that absence as False.
    ''' </summary>
    Protected WithEvents cbTech As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' For a DropDownList with no items, SelectedIndex is -1 and SelectedValue is an empty string.
    ''' Assigning SelectedValue a value that is not among the items throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Protected WithEvents dlRodzKat As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow37 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell71 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell72 As Global.System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' TextBox.Text returns the posted string, and an empty box gives an empty string rather than
    ''' Nothing. Converting it to a number has to handle that empty case.
    ''' </summary>
    Protected WithEvents tb64 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow38 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell73 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell74 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents tb65 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow39 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell75 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell76 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl66 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow35 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell67 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell68 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents tb62 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow11 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell20 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell21 As Global.System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' The drop-down lists keep their items and selection across postbacks through ViewState.
    ''' Rebinding them on every request replaces the user's choice before event handlers can read
    ''' it.
    ''' </summary>
    Protected WithEvents dlCzyNiedostepneTowary As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow41 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell79 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell80 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl68 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dlFiltrDostepne As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents dlCzyStanyMaskowane As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow34 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell65 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell66 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents tb61 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' A FilteredTextBoxExtender filters keystrokes only in the browser, through script, on the
    ''' text box named by its TargetControlID. The posted Text is not re-checked on the server, so
    ''' parsing code sees whatever string arrives.
    ''' </summary>
    Protected WithEvents FilteredTextBoxExtender11 As Global.AjaxControlToolkit.FilteredTextBoxExtender
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents dlCzySklejac As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow18 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell34 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label43 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell35 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dlSortujPo As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lLogo As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' FileUpload.HasFile is False when no file was chosen or the chosen file has zero bytes. The
    ''' uploaded bytes exist only during the postback that carries them.
    ''' </summary>
    Protected WithEvents fuLogo As Global.System.Web.UI.WebControls.FileUpload
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lUpload As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Both uploads travel in the same form post, so their sizes count together against the request
    ''' length limit. ASP.NET rejects an oversized request before any page code runs.
    ''' </summary>
    Protected WithEvents fuRegulamin As Global.System.Web.UI.WebControls.FileUpload
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell6 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell7 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl34 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell8 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents tb35 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' As with the other extenders, this one only shapes typing in the browser. An empty box still
    ''' posts an empty string.
    ''' </summary>
    Protected WithEvents FilteredTextBoxExtender8 As Global.AjaxControlToolkit.FilteredTextBoxExtender
    Protected WithEvents TableRow53 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell100 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell101 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl73 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow44 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell85 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell86 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl70 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow43 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents tbNazwaSklepu As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' A TextBox posts its raw text, with no format check of its own. Any checks on the value need
    ''' separate validator controls or code.
    ''' </summary>
    Protected WithEvents tbEmail As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lUwierzytelnianie As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' The state of this check box arrives in the same post as the text boxes around it. Code can
    ''' therefore read the box and those values together in one handler.
    ''' </summary>
    Protected WithEvents cbUwierzytelnianie As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents tbLogin As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents tbHaslo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents tbSMTP As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents tbPort As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' This extender's target is fixed by its TargetControlID. A port typed here still arrives as
    ''' text, and converting it to Integer fails on an empty string or on digits that exceed the
    ''' Integer range.
    ''' </summary>
    Protected WithEvents FilteredTextBoxExtender10 As Global.AjaxControlToolkit.FilteredTextBoxExtender
    Protected WithEvents TableRow54 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Like the other check boxes, an unchecked state is inferred from the field being absent in
    ''' the post, so a disabled check box also reads as unchecked after postback.
    ''' </summary>
    Protected WithEvents cb74 As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents tbAdresWWW As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow14 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell26 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell27 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl39 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow36 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell69 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell70 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl63 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow26 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell50 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents label53 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell51 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl53 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow27 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell52 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow20 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell40 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow21 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell41 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow22 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell42 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell43 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl50 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow28 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell53 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell54 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl55 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow29 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell55 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell56 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl56 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow32 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell61 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell62 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dl59 As Global.System.Web.UI.WebControls.DropDownList
    ''' <summary>
    ''' Clicking the button posts the form back, and its Click handlers run after Page Load. Code in
    ''' Load that sets control values on every request, without an IsPostBack check, therefore
    ''' overwrites the posted values before the handler reads them.
    ''' </summary>
    Protected WithEvents bZapisz As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Text assigned to a Label in code is kept in ViewState and shown again on later postbacks
    ''' until code changes it. An old message can therefore linger unless it is cleared.
    ''' </summary>
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Dim at class level makes this field Private. ASP.NET creates a new page object for every
    ''' request, so the field starts as Nothing each time, and anything stored in it is gone once
    ''' the response is sent.
    ''' </summary>
    Dim grKlientow As DataTable
    ''' <summary>
    ''' Like the field above, this Integer is reset to 0 on every request and keeps no value between
    ''' postbacks.
    ''' </summary>
    Dim ilParam As Integer

End Class
