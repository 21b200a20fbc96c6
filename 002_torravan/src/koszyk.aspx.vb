' Declares the server-side side of a shopping-cart checkout page: the controls that ASP.NET binds
' from the page markup by matching ID, plus string fields filled with configuration and request
' values. Two MultiView controls carry the page flow through a login form, a signed-in area, and
' steps for the orderer's details and the shipping address. The string fields are set by
' initializers, so they hold per-request values before any page event runs.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class koszyk
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents on each control field lets handlers elsewhere in the partial class attach through
    ''' Handles clauses. Each field name must match a control ID in the markup, or the field stays
    ''' Nothing.
    ''' </summary>
    Protected WithEvents tPodsumowanie As Table
    ''' <summary>
    ''' Only one View inside a MultiView renders at a time, so the page shows a single step by
    ''' changing the active view.
    ''' </summary>
    Protected WithEvents mv As MultiView
    Protected WithEvents vNiezalogowany As View
    Protected WithEvents Panel1x As Panel
    Protected WithEvents Table2x As Table
    Protected WithEvents TableCell12 As TableCell
    Protected WithEvents tbLogin As TextBox
    Protected WithEvents rfvLogin As RequiredFieldValidator
    Protected WithEvents tbHaslo As TextBox
    Protected WithEvents rfvHaslo As RequiredFieldValidator
    Protected WithEvents bZaloguj As Button
    Protected WithEvents lInfoLogin As Label
    Protected WithEvents vZalogowany As View
    Protected WithEvents Table3x As Table
    Protected WithEvents lUzytkownik As Label
    ''' <summary>
    ''' This MultiView is a separate control from mv, so its active view is chosen independently of
    ''' the one that mv shows.
    ''' </summary>
    Protected WithEvents mvKoszyk As MultiView
    Protected WithEvents vZamawiajacy As View
    Protected WithEvents tZamawiajacy As Table
    Protected WithEvents TableRow4 As TableRow
    Protected WithEvents TableCell10 As TableCell
    Protected WithEvents TableCell11 As TableCell
    Protected WithEvents TableRow5 As TableRow
    Protected WithEvents TableCell13 As TableCell
    Protected WithEvents TableCell14 As TableCell
    Protected WithEvents tbImie As TextBox
    Protected WithEvents TableCell15 As TableCell
    Protected WithEvents rfv1 As RequiredFieldValidator
    Protected WithEvents TableRow6 As TableRow
    Protected WithEvents TableCell16 As TableCell
    Protected WithEvents TableCell17 As TableCell
    Protected WithEvents tbNazwisko As TextBox
    Protected WithEvents TableCell18 As TableCell
    Protected WithEvents rfv2 As RequiredFieldValidator
    Protected WithEvents TableRow7 As TableRow
    Protected WithEvents TableCell19 As TableCell
    Protected WithEvents TableCell20 As TableCell
    Protected WithEvents tbKod As TextBox
    Protected WithEvents TableCell21 As TableCell
    Protected WithEvents rfv3 As RequiredFieldValidator
    Protected WithEvents TableRow8 As TableRow
    Protected WithEvents TableCell22 As TableCell
    Protected WithEvents TableCell23 As TableCell
    Protected WithEvents tbMiejscowosc As TextBox
    Protected WithEvents TableCell24 As TableCell
    Protected WithEvents rfv4 As RequiredFieldValidator
    Protected WithEvents TableRow9 As TableRow
    Protected WithEvents TableCell25 As TableCell
    Protected WithEvents TableCell26 As TableCell
    Protected WithEvents tbUlica As TextBox
    Protected WithEvents TableCell27 As TableCell
    Protected WithEvents rfv5 As RequiredFieldValidator
    Protected WithEvents TableRow10 As TableRow
    Protected WithEvents TableCell28 As TableCell
    Protected WithEvents TableCell29 As TableCell
    Protected WithEvents tbEmail As TextBox
    Protected WithEvents TableCell30 As TableCell
    Protected WithEvents rfv6 As RequiredFieldValidator
    Protected WithEvents TableRow11 As TableRow
    Protected WithEvents TableCell31 As TableCell
    Protected WithEvents TableCell32 As TableCell
    Protected WithEvents tbEmail2 As TextBox
    Protected WithEvents TableCell33 As TableCell
    ''' <summary>
    ''' Unlike tbEmail, tbEmail2 has no RequiredFieldValidator beside it. lvalidator is a plain
    ''' Label, so any message it shows is set from code rather than by the validation framework.
    ''' </summary>
    Protected WithEvents lvalidator As Label
    Protected WithEvents TableRow12 As TableRow
    Protected WithEvents TableCell34 As TableCell
    Protected WithEvents TableCell35 As TableCell
    Protected WithEvents tbTelefon As TextBox
    Protected WithEvents TableCell36 As TableCell
    Protected WithEvents TableRow13 As TableRow
    Protected WithEvents TableCell37 As TableCell
    Protected WithEvents TableCell38 As TableCell
    Protected WithEvents tbNIP As TextBox
    Protected WithEvents TableCell39 As TableCell
    Protected WithEvents TableRow14 As TableRow
    Protected WithEvents TableCell40 As TableCell
    Protected WithEvents TableCell41 As TableCell
    Protected WithEvents tbFirma As TextBox
    Protected WithEvents TableCell42 As TableCell
    Protected WithEvents TableRow3 As TableRow
    Protected WithEvents TableCell3 As TableCell
    Protected WithEvents TableCell7 As TableCell
    Protected WithEvents TableRow15 As TableRow
    Protected WithEvents TableCell43 As TableCell
    Protected WithEvents TableCell44 As TableCell
    Protected WithEvents bDalej As Button
    Protected WithEvents TableCell45 As TableCell
    Protected WithEvents TableRow16 As TableRow
    Protected WithEvents TableCell46 As TableCell
    Protected WithEvents lInfo2 As Label
    Protected WithEvents vWysylka As View
    Protected WithEvents Table2 As Table
    Protected WithEvents TableRow17 As TableRow
    Protected WithEvents TableCell4 As TableCell
    Protected WithEvents Label1 As Label
    Protected WithEvents TableRow18 As TableRow
    Protected WithEvents TableCell6 As TableCell
    Protected WithEvents cbInnyAdres As CheckBox
    Protected WithEvents TableRow19 As TableRow
    Protected WithEvents TableCell8 As TableCell
    Protected WithEvents TableCell9 As TableCell
    Protected WithEvents tbOsoba As TextBox
    Protected WithEvents TableRow20 As TableRow
    Protected WithEvents TableCell47 As TableCell
    Protected WithEvents TableCell48 As TableCell
    Protected WithEvents tbUlicaWysylka As TextBox
    ''' <summary>
    ''' A RegularExpressionValidator passes empty input, so it checks the format only when its
    ''' target control holds text.
    ''' </summary>
    Protected WithEvents rev1 As RegularExpressionValidator

    '29072020
    Dim komunikat As String = HttpContext.Current.Request.Params("k")

    ''' <summary>
    ''' serwer and baza are looked up by key through OperacjeXml.Odczytaj. Each new page instance
    ''' repeats the lookups.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")

    ''' <summary>
    ''' uzytkownik and haslo are fixed literals here, not values read through OperacjeXml like the
    ''' server and database names.
    ''' </summary>
    Dim uzytkownik As String = "<db-user>"
    Dim haslo As String = "<db-password>"

    ''' <summary>
    ''' bazamag is a second database name, read with its own key and held separately from baza.
    ''' </summary>
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    ''' <summary>
    ''' The flag is a String initialised to "NIE", so any check against it compares text rather than
    ''' a Boolean value.
    ''' </summary>
    Dim blokadaSprzedazy As String = "NIE" '' brak mozliwosci dalszych zakupow, gdy True

    Public Sub New()
        ' VB runs the field initializers right after this MyBase.New call, so the Request.Params
        ' read and the OperacjeXml lookups happen here. Request.Params gives Nothing when "k" is
        ' absent. Because ASP.NET builds a new page object for each request, these values are per
        ' request, and HttpContext.Current must be available when the page is constructed.
        MyBase.New()
    End Sub

End Class
