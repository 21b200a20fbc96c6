' Signs a shop user in: the button handler passes the typed login and password to a stored
' procedure, gets back a positional list of the user's rights and customer data, and copies that
' list into session values. A user whose group id is 1 is sent to the admin area; any other user
' first passes a Param(32) check that can redirect to tech.aspx, then has an active-session row
' replaced and any basket bound to them and repriced before the redirect. Each database helper
' takes a connection from Conn, runs one stored procedure and closes the connection in Finally, so
' output parameters are read after the close. Several helpers read session keys that the handler
' must have written before calling them.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Web.Mail
Imports System.Web.HttpContext
Imports System
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Collections
Imports System.Web.Configuration

Partial Class login
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Field initialisers run each time the page object is created, which in ASP.NET is once per
    ''' request, so these values are read again on every request.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "shop_user"
    Dim haslo As String = "PASSWORD_PLACEHOLDER"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")


    ''' <summary>
    ''' Runs before Load and before the button's Click event. Redirect is called with endResponse
    ''' False, so the request is not stopped here: the rest of the page lifecycle still runs and the
    ''' redirect is sent when the response ends. Any other value of wersjaOk, including an unset
    ''' one, leaves the page alone.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        If Application("wersjaOk") = "N" Then
            System.Web.HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=N", False)
        ElseIf Application("wersjaOk") = "X" Then
            System.Web.HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=X", False)
        End If
    End Sub
    ''' <summary>
    ''' Nothing happens on load; all the work starts from bZaloguj.Click.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub



    ''' <summary>
    ''' Puts the message with the given id, and the CSS class that goes with it, into the lInfo
    ''' label. The click handler uses 11 when the login returns no user and 12 when the account is
    ''' blocked.
    ''' </summary>
    Private Sub ZaladujKomunikat(ByVal idKomunikatu As Decimal)
        lInfo.CssClass = Komunikaty.Styl(idKomunikatu)
        lInfo.Text = Komunikaty.Odczytaj(idKomunikatu)
    End Sub
    'Metoda wyszukuje kontrolkę w przekazanej jako 1 paramter kontrolce
    Protected Function FindControlRecursive(ByVal root As Control, ByVal id As String) As Control
        ' The root is checked before its children, so a match on the root wins over any match
        ' deeper in the tree.
        If root.ID = id Then
            Return root
        End If

        ' Depth-first search in child order: the first child subtree that holds a match returns
        ' it, and later siblings are not searched. Example: with root A whose children are B
        ' (holding X) and C (also holding X), the X under B is returned.
        For Each Ctl As Control In root.Controls
            Dim foundCtl As Control = FindControlRecursive(Ctl, id)
            If Not foundCtl Is Nothing Then Return foundCtl
        Next

        ' Reached when neither the root nor any descendant has the id, including when root has no
        ' children.
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs SH_LogowanieUzytkownika with four inputs and reads its outputs into an ArrayList with a
    ''' fixed order, indexes 0 through 24. An empty list means the procedure returned no user id.
    ''' bZaloguj_Click reads the entries by index, so adding, removing or reordering Add calls below
    ''' shifts every later index there.
    ''' </summary>
    Public Function Login(ByVal sLogin As String, ByVal sHaslo As String) As ArrayList

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_LogowanieUzytkownika", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim parambaza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parambaza_mag.Value = bazamag
        mycommand.Parameters.Add(parambaza_mag)

        Dim parlogin As New SqlParameter("@login", SqlDbType.VarChar, 50)
        parlogin.Value = sLogin
        mycommand.Parameters.Add(parlogin)

        Dim parhaslo As New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        parhaslo.Value = sHaslo
        mycommand.Parameters.Add(parhaslo)

        Dim parczy_rabat_na_zam As New SqlParameter("@czy_rabat_na_zam", SqlDbType.VarChar, 50)
        ' The value comes from Param(42); it is the only input not typed by the user or read from
        ' the fields.
        parczy_rabat_na_zam.Value = Param(42)
        mycommand.Parameters.Add(parczy_rabat_na_zam)

        ' All parameters from here on are outputs; their values are only filled after
        ' ExecuteNonQuery has run.
        Dim paridu As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paridu.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(paridu)

        Dim paruzytk As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        paruzytk.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(paruzytk)

        Dim paridg As New SqlParameter("@id_grupy", SqlDbType.Decimal, 9)
        paridg.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(paridg)

        Dim parczymagaz As New SqlParameter("@czy_magazyny", SqlDbType.VarChar, 3)
        parczymagaz.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczymagaz)

        Dim parczystany As New SqlParameter("@czy_stany", SqlDbType.VarChar, 3)
        parczystany.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczystany)

        Dim parczyzamow As New SqlParameter("@czy_zamowienia", SqlDbType.VarChar, 3)
        parczyzamow.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczyzamow)

        Dim parczywyszstk As New SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.VarChar, 3)
        parczywyszstk.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczywyszstk)

        Dim parczyfaktury As New SqlParameter("@czy_faktury", SqlDbType.VarChar, 3)
        parczyfaktury.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczyfaktury)

        Dim parczyroanachunki As New SqlParameter("@czy_rozrachunki", SqlDbType.VarChar, 3)
        parczyroanachunki.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczyroanachunki)

        Dim parczyrabaty As New SqlParameter("@czy_rabaty", SqlDbType.VarChar, 3)
        parczyrabaty.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczyrabaty)

        Dim parczyblokada As New SqlParameter("@czy_zablokowany", SqlDbType.VarChar, 3)
        parczyblokada.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczyblokada)

        Dim parczystanyreal As New SqlParameter("@czy_stan_realizacji", SqlDbType.VarChar, 3)
        parczystanyreal.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczystanyreal)

        Dim parczygrupycen As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        parczygrupycen.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczygrupycen)

        Dim parczyceny As New SqlParameter("@czy_ceny", SqlDbType.VarChar, 3)
        parczyceny.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczyceny)

        Dim paridk As New SqlParameter("@id_klienta", SqlDbType.Decimal, 9)
        paridk.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(paridk)

        ' Scale 2 keeps two decimal places on the returned amount, e.g. 1234.56; the same holds
        ' for @limit_kupiecki below.
        Dim parzadlu As New SqlParameter("@zadluzenie", SqlDbType.Decimal, 14)
        parzadlu.Scale = 2
        parzadlu.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parzadlu)

        Dim parlimit As New SqlParameter("@limit_kupiecki", SqlDbType.Decimal, 14)
        parlimit.Scale = 2
        parlimit.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parlimit)

        Dim parrabatk As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        parrabatk.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parrabatk)

        Dim parczywz As New SqlParameter("@czy_wz", SqlDbType.VarChar, 3)
        parczywz.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczywz)

        Dim parczy_pokazywac_rabat As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.VarChar, 3)
        parczy_pokazywac_rabat.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczy_pokazywac_rabat)

        Dim parczy_program_lojal As New SqlParameter("@czy_program_lojal", SqlDbType.VarChar, 50)
        parczy_program_lojal.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczy_program_lojal)

        Dim parrodz_prg_lojal As New SqlParameter("@rodz_prg_lojal", SqlDbType.VarChar, 200)
        parrodz_prg_lojal.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parrodz_prg_lojal)

        Dim parkontr_lojal_pkt As New SqlParameter("@kontr_lojal_pkt", SqlDbType.Int, 14)
        parkontr_lojal_pkt.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parkontr_lojal_pkt)

        Dim parCzyBlokadaSprzedazy As New SqlParameter("@czy_blokada_sprzedazy", SqlDbType.VarChar, 3)
        parCzyBlokadaSprzedazy.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parCzyBlokadaSprzedazy)

        Dim parCzyPromo As New SqlParameter("@czy_promo", SqlDbType.VarChar, 3)
        parCzyPromo.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parCzyPromo)

        ' If the open or the execute throws, Finally still closes the connection and the exception
        ' goes up to the click handler, so no list is returned.
        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()
        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If
        End Try


        Dim arrWyniki As New ArrayList

        ' A null user id is the only failure signal checked: the empty list returned here makes
        ' the caller show message 11. None of the other outputs is read in that case.
        If IsDBNull(paridu.Value) Then
            Return arrWyniki
        End If

        Dim id_uzytkownika As Integer
        Dim id_grupy As Integer
        Dim nazwa_uzytkownika As String
        Dim czy_magazyny As String
        Dim czy_stany As String
        Dim czy_zamowienia As String
        Dim czy_faktury As String
        Dim czy_rozrachunki As String
        Dim czy_rabaty As String
        Dim czy_zablokowany As String
        Dim czy_wszystkie_zamowienia As String
        Dim czy_stan_realizacji As String
        Dim czy_grupy_cen As String
        Dim czy_ceny As String
        Dim CzyWZ As String
        Dim CzyPokazywacRabat As String
        Dim RabatKontr As Integer
        Dim limitkupiecki As Decimal
        Dim zadluzenie As Decimal
        Dim IdKlienta As String
        Dim IlPunktLojal As Integer
        Dim czyBlokadaSprzedazy As String
        Dim CzyPromo As String

        ' The decimal output is converted to Integer by VB's implicit conversion; ids with a
        ' fraction would be rounded.
        id_uzytkownika = paridu.Value

        ' A user without a group gets 0, so the caller's check for group 1 sends that user down
        ' the non-admin path.
        If IsDBNull(paridg.Value) Then
            id_grupy = 0
        Else
            id_grupy = paridg.Value
        End If
        nazwa_uzytkownika = paruzytk.Value

        czy_magazyny = parczymagaz.Value
        czy_stany = parczystany.Value
        czy_zamowienia = parczyzamow.Value
        czy_faktury = parczyfaktury.Value
        czy_rozrachunki = parczyroanachunki.Value
        czy_rabaty = parczyrabaty.Value
        czyBlokadaSprzedazy = parCzyBlokadaSprzedazy.Value
        czy_zablokowany = parczyblokada.Value
        czy_wszystkie_zamowienia = parczywyszstk.Value
        czy_stan_realizacji = parczystanyreal.Value
        czy_grupy_cen = parczygrupycen.Value
        czy_ceny = parczyceny.Value
        CzyWZ = parczywz.Value
        CzyPokazywacRabat = parczy_pokazywac_rabat.Value

        ' The discount is stored as Integer, so a decimal value from the procedure is rounded to a
        ' whole number, and a null becomes 0.
        If IsDBNull(parrabatk.Value) Then
            RabatKontr = 0
        Else
            RabatKontr = parrabatk.Value
        End If

        ' The customer id is kept as a string, with "0" standing for no customer, so index 13
        ' always holds a String.
        If IsDBNull(paridk.Value) Then
            IdKlienta = "0"
        Else
            IdKlienta = paridk.Value
        End If

        ' When the procedure returns null, these two amounts keep the Decimal default of 0.
        If Not IsDBNull(parlimit.Value) Then
            limitkupiecki = parlimit.Value
        End If

        If Not IsDBNull(parzadlu.Value) Then
            zadluzenie = parzadlu.Value
        End If
        If IsDBNull(parkontr_lojal_pkt.Value) Then
            IlPunktLojal = 0
        Else
            IlPunktLojal = parkontr_lojal_pkt.Value
        End If
        ' A null promo flag becomes an empty string rather than DBNull, so later string
        ' comparisons on Session("CzyPromo") work on it.
        If IsDBNull(parCzyPromo.Value) Then
            CzyPromo = ""
        Else
            CzyPromo = parCzyPromo.Value
        End If

        ' The list order differs from the parameter order, e.g. the user name sits at index 10,
        ' after the blocked flag at 8. The trailing comments give the meaning of each position.
        arrWyniki.Add(id_uzytkownika)            'id_uzytkownika
        arrWyniki.Add(id_grupy)                  'id_grupy_uzytkownika
        arrWyniki.Add(czy_magazyny)              'czy_magazyny 
        arrWyniki.Add(czy_stany)                 'czy_stany 
        arrWyniki.Add(czy_zamowienia)            'czy_zamowienia
        arrWyniki.Add(czy_faktury)               'czy_faktury 
        arrWyniki.Add(czy_rozrachunki)           'czy_rozrachunki
        arrWyniki.Add(czy_rabaty)                'czy_rabaty
        arrWyniki.Add(czy_zablokowany)           'czy_zablokowany
        arrWyniki.Add(czy_wszystkie_zamowienia)  'czy_wszystkie_zamowienia 
        arrWyniki.Add(nazwa_uzytkownika)         'nazwa_uzytkownika
        arrWyniki.Add(czy_stan_realizacji)       'czy_stan_realizacji
        arrWyniki.Add(czy_grupy_cen)             'czy_grupy_cen
        arrWyniki.Add(IdKlienta)                 'id_klienta
        arrWyniki.Add(RabatKontr)                'rabat_kontr
        arrWyniki.Add(limitkupiecki)             'limit_kupiecki
        arrWyniki.Add(zadluzenie)                'zadluzenie
        arrWyniki.Add(czy_ceny)                  'czy_ceny
        arrWyniki.Add(CzyWZ)                     'CzyWz
        arrWyniki.Add(CzyPokazywacRabat)         'czy_pokazywac_rabat
        ' DBNull.ToString returns an empty string, so these two loyalty outputs become "" when
        ' null instead of DBNull.
        arrWyniki.Add(parczy_program_lojal.Value.ToString)  'czy_program_lojal
        arrWyniki.Add(parrodz_prg_lojal.Value.ToString)     'rodz_prgr_lojal
        arrWyniki.Add(IlPunktLojal)              'parkontr_lojal_pkt
        arrWyniki.Add(czyBlokadaSprzedazy)
        arrWyniki.Add(CzyPromo)

        Return arrWyniki

    End Function

    ''' <summary>
    ''' The index numbers used below refer to the positions filled by Login: 0 user id, 1 group id,
    ''' 8 blocked flag, 10 user name, 13 customer id, 21 loyalty kind, 24 promo flag.
    ''' </summary>
    Protected Sub bZaloguj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZaloguj.Click
        Dim arrwyniki As ArrayList
        arrwyniki = Login(tbLogin.Text, tbHaslo.Text)
        ' Either 0, meaning no user, or the full 25 entries, so the index reads below are only
        ' reached with a complete list.
        Dim ilewynikow As Integer = arrwyniki.Count
        Dim idkoszyka As Decimal = 0

        If ilewynikow = 0 Then
            ZaladujKomunikat(11)
            Exit Sub
        End If

        ' Blocked users are rejected before any session value is written, so a refused login
        ' leaves the current session unchanged.
        If arrwyniki(8) = "TAK" Then
            ZaladujKomunikat(12)
            Exit Sub
        End If

        ' Group id 1 selects the admin branch, which writes only a few session keys; every other
        ' group takes the customer branch below.
        If arrwyniki(1) = 1 Then
            'zalogowano admina od wprowadzania
            'sprawdzenie czy nie ma wpisu w sesjiaktywne i usuwanie go
            Dim IdSesji As String = SprawdzenieSesjiUzytkownika(arrwyniki(0))

            ' A non-empty message from SprawdzenieSesjiUzytkownika means a session row already
            ' exists for this user; removing it leaves the user with one active row once
            ' ZapiszSesje runs below.
            If IdSesji <> "" Then
                UsunSesjeUsera(arrwyniki(0))
            End If

            ' HttpSessionState.Add replaces an existing key, so logging in again in the same
            ' browser session overwrites these values.
            System.Web.HttpContext.Current.Session.Add("IdUzytkownika", 1)            'id_uzytkownika
            System.Web.HttpContext.Current.Session.Add("Admin", "TAK")
            System.Web.HttpContext.Current.Session.Add("CzyProgLojal", "TAK")         'czy_program_lojal
            System.Web.HttpContext.Current.Session.Add("RodzProgLojal", arrwyniki(21))   'rodz_prgr_lojal

            Dim IP = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If IP = "" Then
                IP = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If

            ' An unset session key compares equal to "" in VB, so a database session row is
            ' created on the first login within this ASP.NET session, and again when the user's
            ' earlier rows were removed above. The local IdSesji receives the new id because VB
            ' names are case-insensitive.
            If System.Web.HttpContext.Current.Session("idSesji") = "" OrElse IdSesji <> "" Then
                'zapamiętanie sesji w bazie
                IdSesji = ZapiszSesje(arrwyniki(0), IP)
                ' Both keys are written only when a new row was created; otherwise the IP and
                ' session id from the earlier login in this ASP.NET session stay in place.
                System.Web.HttpContext.Current.Session.Add("IP", IP)
                System.Web.HttpContext.Current.Session.Add("idSesji", idSesji)

            End If
            ' Logged after the session write so that DodajZdarzenie picks up the current idSesji
            ' from the session.
            DodajZdarzenie(1)

            ' Redirect without the second argument ends the response, so Exit Sub is only a
            ' safeguard.
            System.Web.HttpContext.Current.Response.Redirect("~/Admin/defaulta.aspx")
            Exit Sub

        Else

            ' Checked only for non-admin users and before any of their session values are written;
            ' with True the response ends here, so the rest of the handler does not run.
            If Param(32) = "TAK" Then
                System.Web.HttpContext.Current.Response.Redirect("~/tech.aspx", True)
            End If

            'sprawdzenie czy nie ma wpisu w sesjiaktywne i usuwanie go
            Dim IdSesji As String = SprawdzenieSesjiUzytkownika(arrwyniki(0))

            If IdSesji <> "" Then
                UsunSesjeUsera(arrwyniki(0))
            End If

            ' Session keys are case-insensitive, so later reads of "idUzytkownika" and "idKlienta"
            ' find the values stored here as "IdUzytkownika" and "IdKlienta".
            System.Web.HttpContext.Current.Session.Add("IdUzytkownika", arrwyniki(0))            'id_uzytkownika
            ' Removes the admin flag left by an earlier admin login in the same browser session,
            ' so a customer login cannot keep it.
            System.Web.HttpContext.Current.Session.Remove("Admin")
            System.Web.HttpContext.Current.Session.Add("CzyMagazyny", arrwyniki(2))              'czy_magazyny
            System.Web.HttpContext.Current.Session.Add("CzyStany", arrwyniki(3))                 'czy_stany
            System.Web.HttpContext.Current.Session.Add("CzyZamowienia", arrwyniki(4))            'czy_zamowienia
            System.Web.HttpContext.Current.Session.Add("CzyFaktury", arrwyniki(5))               'czy_faktury
            System.Web.HttpContext.Current.Session.Add("CzyRozrachunki", arrwyniki(6))           'czy_rozrachunki
            System.Web.HttpContext.Current.Session.Add("CzyRabaty", arrwyniki(7))                'czy_rabaty
            System.Web.HttpContext.Current.Session.Add("CzyZablokowany", arrwyniki(8))           'czy_zablokowany
            System.Web.HttpContext.Current.Session.Add("CzyWszystkieZamowienia", arrwyniki(9))   'czy_wszystkie_zamowienia
            System.Web.HttpContext.Current.Session.Add("Uzytkownik", arrwyniki(10))              'nazwa_uzytkownika
            ' Must be set before OdczytIdNiepotwKoszyka and OdczytIdNiepotwKoszyka2 run below,
            ' because both pass Session("Magazyn") as @id_magazynu.
            System.Web.HttpContext.Current.Session.Add("Magazyn", Param(16))                     'Nazwa defaultowego magazynu
            System.Web.HttpContext.Current.Session.Add("CzyStanRealizacji", arrwyniki(11))       'czy_stan_realizacji
            System.Web.HttpContext.Current.Session.Add("CzyGrupyCen", arrwyniki(12))             'czy_grupy_cen
            System.Web.HttpContext.Current.Session.Add("IdKlienta", arrwyniki(13))               'id_klienta
            System.Web.HttpContext.Current.Session.Add("RabatKontr", arrwyniki(14))              'rabat_kontr
            System.Web.HttpContext.Current.Session.Add("LimitKupiecki", arrwyniki(15))           'limit_kupiecki
            System.Web.HttpContext.Current.Session.Add("Zadluzenie", arrwyniki(16))              'zadluzenie
            System.Web.HttpContext.Current.Session.Add("CzyCeny", arrwyniki(17))                 'czy_ceny
            System.Web.HttpContext.Current.Session.Add("CzyWz", arrwyniki(18))                   'CzyWz
            System.Web.HttpContext.Current.Session.Add("CzyPokazywacRabat", arrwyniki(19))       'czy_pokazywac_rabat
            System.Web.HttpContext.Current.Session.Add("CzyProgLojal", arrwyniki(20))            'czy_prog_lojal
            System.Web.HttpContext.Current.Session.Add("RodzProgLojal", arrwyniki(21))           'Rodzprog_lojal
            System.Web.HttpContext.Current.Session.Add("IlPunktowLojal", arrwyniki(22))          'kontr_lojal_pkt
            System.Web.HttpContext.Current.Session.Add("CzyBlokowacSprzedaz", arrwyniki(23))     'czy_blokada_sprzedazy
            System.Web.HttpContext.Current.Session.Add("CzyPromo", arrwyniki(24))     'czy_promo

            ' Same address choice as in the admin branch: forwarded header first, then the direct
            ' address without colons.
            Dim IP = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If IP = "" Then
                IP = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If

            ' Same rule as in the admin branch: a new session row is written on the first login in
            ' this ASP.NET session or after the user's earlier row was deleted above.
            If System.Web.HttpContext.Current.Session("idSesji") = "" OrElse IdSesji <> "" Then
                'zapamiętanie sesji w bazie
                IdSesji = ZapiszSesje(arrwyniki(0), IP)
                System.Web.HttpContext.Current.Session.Add("IP", IP)
                System.Web.HttpContext.Current.Session.Add("idSesji", idSesji)
                ' The basket hand-over below matches by session id, so the basket moves to the new row.
                If System.Web.HttpContext.Current.Session("idKoszyka") > 0 Then UpdateKoszykIdSesji(System.Web.HttpContext.Current.Session("idKoszyka"), IdSesji)

            End If

            ' Logged before the basket handling so that a redirect from the basket branch does not
            ' skip it.
            DodajZdarzenie(1)

            ' A missing idKoszyka compares as 0, so this branch runs only when a basket was
            ' created before login; otherwise the else branch looks for an unconfirmed basket
            ' saved earlier for the user.
            If System.Web.HttpContext.Current.Session("idKoszyka") > 0 Then
                'sprawdzam czy nie ma jakiegoś niepotwierdzonego koszyka wcześniej załadowanego jako niezalogowanego i jeżeli jest to trzeba zapytać czy usunąć 

                Dim KomunikatUzytkownika As String = OdczytIdNiepotwKoszyka(System.Web.HttpContext.Current.Session("idUzytkownika"))
                ' A non-empty message selects the value 8, which is passed as k in the final
                ' redirect; with no message k stays 0, e.g. ~/sklep.aspx?k=0.
                If KomunikatUzytkownika <> "" Then
                    'Kod odpowiedzialny za przekierowanie dla sklepu agent na stronę na którą powinno przechodzić zawsze
                    idkoszyka = 8.0
                End If

                ' Must run after the session id is settled above, since the procedure matches the
                ' basket by Session("idSesji"). The repricing call after it needs the customer id,
                ' promo flag, price-group flag and discount that were stored in the session above.
                AktualizujIdUzytkownikaKoszyk()


                'uwzględnienie cen uzytkownika zalogowanego:
                AktualizacjaCenWKoszyku()

            Else
                'czy sprawdzone już jest czy użytkownik nie ma niepotwierdzonego koszyka ?
                'Sub pobiera idniepotkoszyka zalogowanego uzytkownika i zapisuje go
                Dim idNiepotwKoszyka As Decimal = OdczytIdNiepotwKoszyka2(System.Web.HttpContext.Current.Session("idUzytkownika"))
                ' 0 means no unconfirmed basket was found, including when the procedure returns
                ' null, and the user then goes to the shop page.
                If idNiepotwKoszyka > 0 Then
                    'jer1eżeli jest to należy ten koszyk załadować i podstawić idkoszyka w sesji "idkoszyka"
                    'wtedy nie pojawi się żaden (niepotrzebny) komunikat
                    'Update w tabeli koszyki idsesji dla idniepotwierdzonego koszyka
                    UpdateKoszykIdSesji(idNiepotwKoszyka, System.Web.HttpContext.Current.Session("idSesji"))
                    'Sesja idkoszyka
                    System.Web.HttpContext.Current.Session.Add("idKoszyka", idNiepotwKoszyka)

                    'uwzględnienie cen uzytkownika zalogowanego:
                    AktualizacjaCenWKoszyku()

                    'trzeba przekierować na stronę: koszyk.aspx natomiast samo przekierowanie powoduje, iż na stronie Sklep nie pojawi się
                    'Komunikat jednak powoduje, iż na stronie Koszyk pojawia się dolny koszyk, co wydaje mi się być bardzo praktyczne.
                    System.Web.HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx?k=9")
                End If

            End If

            ' idkoszyka is 0 or 8 at this point, giving k=0 or k=8 in the query string.
            System.Web.HttpContext.Current.Response.Redirect("~/sklep.aspx?k=" & idkoszyka)
        End If

    End Sub

    ''' <summary>
    ''' Deletes the active-session rows recorded for the user through RT_DeleteSesjaUser. It is
    ''' called only when SprawdzenieSesjiUzytkownika has returned a non-empty message.
    ''' </summary>
    Private Sub UsunSesjeUsera(ByVal idUzytkownika As Integer)

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("RT_DeleteSesjaUser", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim paridu As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 18)
        paridu.Value = idUzytkownika
        mycommand.Parameters.Add(paridu)

        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()

        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Asks SH_SelectKoszykNiepotwUser about unconfirmed baskets for the user, sending the current
    ''' basket id and warehouse from the session. It returns the procedure's message, or "" when
    ''' none, and also puts that message into lInfo.
    ''' </summary>
    Protected Function OdczytIdNiepotwKoszyka(ByVal idUzytkownika As Decimal) As String

        Dim retValue As String

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_SelectKoszykNiepotwUser", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure


        Dim paridu As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paridu.Value = idUzytkownika
        mycommand.Parameters.Add(paridu)

        Dim paridkoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        paridkoszyka.Value = System.Web.HttpContext.Current.Session("idKoszyka")
        mycommand.Parameters.Add(paridkoszyka)

        Dim paridmag As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        paridmag.Value = System.Web.HttpContext.Current.Session("Magazyn")
        mycommand.Parameters.Add(paridmag)


        Dim parkom As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        parkom.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parkom)


        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()


        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If
            ' This label update sits in Finally, so it also runs when the procedure call throws,
            ' before the exception leaves the function.
            If IsDBNull(parkom.Value) Then
                lInfo.Text = ""
            Else
                lInfo.Text = parkom.Value
            End If

        End Try

        If IsDBNull(parkom.Value) Then
            retValue = ""
        Else
            retValue = parkom.Value
        End If

        Return retValue
    End Function

    Protected Sub AktualizacjaCenWKoszyku()

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_UpdatePozycjeKoszykaCeny", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim paridkoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        paridkoszyka.Value = System.Web.HttpContext.Current.Session("idKoszyka")
        mycommand.Parameters.Add(paridkoszyka)

        Dim parbaza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parbaza_mag.Value = bazamag
        mycommand.Parameters.Add(parbaza_mag)

        Dim paridklienta As New SqlParameter("@id_klienta", SqlDbType.Decimal, 12)
        paridklienta.Value = System.Web.HttpContext.Current.Session("idKlienta")
        mycommand.Parameters.Add(paridklienta)

        Dim parczypromo As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing or empty promo flag is sent as an empty string instead of null.
        parczypromo.Value = IIf(System.Web.HttpContext.Current.Session("CzyPromo") = Nothing, "", System.Web.HttpContext.Current.Session("CzyPromo"))
        mycommand.Parameters.Add(parczypromo)

        Dim parczygrupycen As New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)
        parczygrupycen.Value = System.Web.HttpContext.Current.Session("CzyGrupyCen")
        mycommand.Parameters.Add(parczygrupycen)

        Dim parrabatKontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 14)
        parrabatKontr.Value = System.Web.HttpContext.Current.Session("RabatKontr")
        mycommand.Parameters.Add(parrabatKontr)

        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()


        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

        End Try


    End Sub
    ''' <summary>
    ''' Returns the id of the user's unconfirmed basket from SH_SelectKoszykNiepotwUser2, or 0 when
    ''' the output is null. The procedure's message goes into lInfo as a side effect.
    ''' </summary>
    Protected Function OdczytIdNiepotwKoszyka2(ByVal idUzytkownika As Decimal) As Decimal

        Dim retValue As Decimal

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_SelectKoszykNiepotwUser2", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        ' Reads Session("idSesji"), so it must be called after the session row has been written
        ' during login.
        Dim paridses As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paridses.Value = System.Web.HttpContext.Current.Session("idSesji")
        mycommand.Parameters.Add(paridses)

        Dim paridu As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paridu.Value = idUzytkownika
        mycommand.Parameters.Add(paridu)


        Dim parkom As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        parkom.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parkom)

        Dim paridkoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        paridkoszyka.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(paridkoszyka)

        Dim paridmag As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        paridmag.Value = System.Web.HttpContext.Current.Session("Magazyn")
        mycommand.Parameters.Add(paridmag)


        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()


        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If
            If IsDBNull(parkom.Value) Then
                lInfo.Text = ""
            Else
                lInfo.Text = parkom.Value
            End If

        End Try

        ' Null maps to 0, which the caller treats as no basket.
        If IsDBNull(paridkoszyka.Value) Then
            retValue = 0
        Else
            retValue = paridkoszyka.Value
        End If

        Return retValue
    End Function

    ''' <summary>
    ''' Rebinds a basket to the given session id through SH_UpdateKoszykIdSesji, so later lookups by
    ''' session find the basket under the new session row.
    ''' </summary>
    Protected Sub UpdateKoszykIdSesji(ByVal idKoszyka As Decimal, ByVal idSesji As String)

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_UpdateKoszykIdSesji", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim paridkoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        paridkoszyka.Value = idKoszyka
        mycommand.Parameters.Add(paridkoszyka)

        Dim paridsesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paridsesji.Value = idSesji
        mycommand.Parameters.Add(paridsesji)

        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()


        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

        End Try

    End Sub
    Protected Function SprawdzenieSesjiUzytkownika(ByVal idUzytkownika As Decimal) As String

        Dim retValue As String
        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_IfIstniejeZalogowanyUser", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim paridUzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paridUzytkownika.Value = idUzytkownika
        mycommand.Parameters.Add(paridUzytkownika)

        Dim paridkomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        paridkomunikat.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(paridkomunikat)

        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()


        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

        End Try

        If IsDBNull(paridkomunikat.Value) Then
            retValue = ""
        Else
            retValue = paridkomunikat.Value
        End If

        Return retValue
    End Function

    ''' <summary>
    ''' Inserts a session row through SH_InsertSesja and returns the session id the procedure
    ''' generates. A user id of 0 or less is sent as null.
    ''' </summary>
    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_InsertSesja", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim paruzytkownik As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        If idUzytkownika > 0 Then
            paruzytkownik.Value = idUzytkownika
        Else
            paruzytkownik.Value = DBNull.Value
        End If
        mycommand.Parameters.Add(paruzytkownik)

        Dim parIpUzytkownika As New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        parIpUzytkownika.Value = IP
        mycommand.Parameters.Add(parIpUzytkownika)


        Dim paridses As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paridses.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(paridses)

        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()


        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

        End Try
        ' The output value is read after the connection is closed; it stays on the parameter
        ' object after the execute.
        Dim sesja As String = paridses.Value
        Return sesja

    End Function

    ''' <summary>
    ''' Records an event with the current session id, user id and basket id from the session. A
    ''' missing user id is sent as 0 and a missing basket id as null.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal)

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_InsertZdarzenie", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim paridses As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paridses.Value = System.Web.HttpContext.Current.Session("idSesji")
        mycommand.Parameters.Add(paridses)

        Dim paridzarzenia As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        paridzarzenia.Value = idZdarzenia
        mycommand.Parameters.Add(paridzarzenia)

        Dim paridu As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        If System.Web.HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            paridu.Value = 0
        Else
            paridu.Value = System.Web.HttpContext.Current.Session("idUzytkownika")
        End If
        mycommand.Parameters.Add(paridu)

        Dim parczas As New SqlParameter("@czas", SqlDbType.VarChar, 19)
        parczas.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parczas)

        Dim parnazwauzyt As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        parnazwauzyt.Direction = ParameterDirection.Output
        mycommand.Parameters.Add(parnazwauzyt)


        Dim paridkoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        paridkoszyka.Value = IIf(System.Web.HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, System.Web.HttpContext.Current.Session("idKoszyka"))
        mycommand.Parameters.Add(paridkoszyka)

        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()

            'Jeżeli zdarzenie to Login to przypadku nieudanej próby logowania sub obsługuje wysłanie maili  ()
            'jeżeli zdarzeniem jest login (id_zdarz = 7), wylogowanie (8) to wtedy wysylaj maila do admina serwera:
            If idZdarzenia = 7 Or idZdarzenia = 8 Then
                Dim Email As New Email(System.Web.HttpContext.Current.Session("idSesji"), idZdarzenia, parnazwauzyt.Value, parczas.Value, "", System.Web.HttpContext.Current.Session("CzyPokazywacRabat"), "")
                Email.WyslijMaila()
            End If

        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Writes Session("idUzytkownika") onto the basket rows linked to Session("idSesji") through
    ''' SH_UpdateKoszykIdUzytkownika. It depends on both keys having been written by the login
    ''' first.
    ''' </summary>
    Private Sub AktualizujIdUzytkownikaKoszyk()

        Dim myconnection As SqlClient.SqlConnection = Conn
        Dim mycommand As New SqlClient.SqlCommand("SH_UpdateKoszykIdUzytkownika", myconnection)
        mycommand.CommandType = CommandType.StoredProcedure

        Dim paridses As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paridses.Value = System.Web.HttpContext.Current.Session("idSesji")
        mycommand.Parameters.Add(paridses)

        Dim paridUzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        paridUzytkownika.Value = System.Web.HttpContext.Current.Session("idUzytkownika")
        mycommand.Parameters.Add(paridUzytkownika)

        Try
            myconnection.Open()
            mycommand.ExecuteNonQuery()

        Finally
            If myconnection.State = ConnectionState.Open Then
                myconnection.Close()
            End If

        End Try

    End Sub

End Class
