' Serves a technical notice page that shows a message read from the database and offers a login
' form through which only users with group id 1 get past. Page_Init checks an application-wide
' flag and may redirect to an error page, and Page_Load fills the notice on the first request. The
' login click calls Login, which runs one stored procedure and packs its output parameters into a
' positional ArrayList. The click then checks that list, replaces any earlier session rows, stores
' session values, writes a session row with ZapiszSesje and logs event 1 with DodajZdarzenie
' before redirecting to the admin area. Each database helper takes GlobalMod.Conn, opens it around
' its command and closes it in a Finally block.
Imports torravan.GlobalMod
Imports torravan.OperacjeXml
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class tech
    Inherits System.Web.UI.Page
    Dim serwer As String = Odczytaj("serwer")
    Dim baza As String = Odczytaj("bazasklep")
    Dim uzytkownik As String = "shopuser"
    Dim haslo As String = "<db-password>"
    Dim bazamag As String = Odczytaj("bazamag")

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' Application("wersjaOk") is compared as an object, so an unset value compares equal to ""
        ' and falls through to the title branch. Redirect with False does not end the request, so
        ' Page_Load still runs after either redirect, and the title is left unset.
        If Application("wersjaOk") = "N" Then
            HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=N", False)
        ElseIf Application("wersjaOk") = "X" Then
            HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=X", False)
        Else
            'ustawienie nazwy sklepu w tytule strony
            Page.Header.Title = Param(22) & " - strona techniczna"
        End If
    End Sub


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ustawieni lbArtykuly jako invisible
        If Not Page.IsPostBack Then
            ' DirectCast yields Nothing when no control in the master has this id, and the next
            ' line then throws, so the master page must contain lbArtykuly as an HtmlAnchor.
            Dim lb As HtmlAnchor = DirectCast(FindControlRecursive(Master, "lbArtykuly"), HtmlAnchor)
            lb.Visible = False
            'odczytanie komunikatu
            lTech.Text = ZawinTekst(OdczytajKomunikatTech())
        End If

    End Sub

    ''' <summary>
    ''' Runs SH_SelectKomunikatTech into a DataTable and returns the first column of the first row,
    ''' so the procedure must return at least one row, since Rows(0) throws on an empty table.
    ''' </summary>
    Protected Function OdczytajKomunikatTech() As String

        Dim adpt As New SqlClient.SqlDataAdapter
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_SelectKomunikatTech", conn)
        cmd.CommandType = CommandType.StoredProcedure
        adpt.SelectCommand = cmd
        Dim dtaGetTech As New DataTable

        Try
            conn.Open()
            adpt.Fill(dtaGetTech)
        Finally
            ' The adapter is disposed and the connection closed even when Fill throws, and the
            ' exception still reaches the caller.
            adpt.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        'zaladowanie komunikatu  z bazy dancyh
        Return dtaGetTech.Rows(0).Item(0)

    End Function

    ''' <summary>
    ''' Only the platform newline sequence is replaced, so on Windows "a" CR LF "b" becomes
    ''' "a&lt;br/&gt;b", while a lone LF stays in the text as it is.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim newline As String = Environment.NewLine
        Dim wynik As String = tekst.Replace(newline, "<br/>")
        Return wynik
    End Function


    ''' <summary>
    ''' Shows message idKomunikatu in the master page's lText label, taking both the CSS class and
    ''' the text from Komunikaty; the click handler passes 11 for an empty Login result and 12 when
    ''' the account is flagged as blocked.
    ''' </summary>
    Private Sub ZaladujKomunikat(ByVal idKomunikatu As Decimal)
        Dim lTekst As Label = DirectCast(FindControlRecursive(Master, "lText"), Label)
        lTekst.CssClass = Komunikaty.Styl(idKomunikatu)
        lTekst.Text = Komunikaty.Odczytaj(idKomunikatu)
    End Sub

    ''' <summary>
    ''' Depth-first search that tests a control before its children and returns the first match in
    ''' child order, or Nothing when no control in the tree has that id.
    ''' </summary>
    Protected Function FindControlRecursive(ByVal root As Control, ByVal id As String) As Control
        If root.ID = id Then
            Return root
        End If
        For Each Ctl As Control In root.Controls
            Dim foundCtl As Control = FindControlRecursive(Ctl, id)
            If foundCtl IsNot Nothing Then
                Return foundCtl
            End If
        Next
        Return Nothing
    End Function


    Protected Function SprawdzenieSesjiUzytkownika(ByVal idUzytkownika As Decimal) As String
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_IfIstniejeZalogowanyUser", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paraIdUzytkownika As New SqlClient.SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paraIdUzytkownika.Value = idUzytkownika
        cmd.Parameters.Add(paraIdUzytkownika)
        Dim paraKomunikat As New SqlClient.SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        paraKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paraKomunikat)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If IsDBNull(paraKomunikat.Value) Then
            Return ""
        Else
            Return paraKomunikat.Value
        End If


    End Function

    ''' <summary>
    ''' Ends in one of four ways: message 11, message 12, no change for users outside group 1, or a
    ''' new admin session followed by a redirect.
    ''' </summary>
    Protected Sub bZaloguj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZaloguj.Click

        ' IsNewSession on a postback means the session was created by this very request, so no
        ' earlier session state is present. The one-argument Redirect ends the request, so nothing
        ' below runs.
        If HttpContext.Current.Session.IsNewSession Then
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If

        ' Login returns an empty list when no user matched; otherwise every position is filled,
        ' and the indexes read below must follow the Add order at the end of Login.
        Dim tablica As ArrayList = Login(tbLogin.Text, tbHaslo.Text)
        Dim liczba As Integer
        Dim wynik As String
        Dim idSesji As String
        liczba = tablica.Count
        wynik = ""
        idSesji = ""

        If liczba = 0 Then
            ZaladujKomunikat(11)
        Else
            If tablica(8) = "TAK" Then
                ZaladujKomunikat(12)
            Else
                ' Only group 1 goes on; any other group leaves the page as it was, with no message
                ' shown.
                If tablica(1) = 1 Then
                    wynik = SprawdzenieSesjiUzytkownika(tablica(0))
                    If wynik <> "" Then
                        UsunSesjeUsera(tablica(0))
                    End If
                    ' Stores the literal 1, not tablica(0). DodajZdarzenie reads it back as
                    ' idUzytkownika, which works because session keys are matched without regard
                    ' to case. Add replaces any value already stored under the same key.
                    HttpContext.Current.Session.Add("IdUzytkownika", 1)
                    HttpContext.Current.Session.Add("Admin", "TAK")
                    HttpContext.Current.Session.Add("CzyProgLojal", "TAK")
                    HttpContext.Current.Session.Add("RodzProgLojal", tablica(21))
                    ' When the header is absent the value is Nothing, which equals "" here, so
                    ' REMOTE_ADDR is used. Removing colons turns an IPv6 address such as ::1 into
                    ' 1, and ZapiszSesje then sends at most 15 characters.
                    Dim IP As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
                    If IP = "" Then
                        IP = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")

                    End If
                    ' An unset item compares equal to "", so the session row is written once per
                    ' ASP.NET session, and again when the user's earlier rows were deleted above.
                    ' Otherwise a repeated login in the same session reuses the stored id.
                    If HttpContext.Current.Session.Item("idSesji") = "" OrElse wynik <> "" Then
                        ' This must come before DodajZdarzenie, because the event row takes its
                        ' session id from Session("idSesji").
                        idSesji = ZapiszSesje(tablica(0), IP)
                        HttpContext.Current.Session.Add("IP", IP)
                        HttpContext.Current.Session.Add("idSesji", idSesji)
                    End If
                    'zapisanie zdarzenia
                    DodajZdarzenie(1)
                    ' The one-argument Redirect ends the request here.
                    HttpContext.Current.Response.Redirect("~/Admin/defaulta.aspx")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs SH_LogowanieUzytkownika with the warehouse database name, login, password and
    ''' Param(42), then reads 26 values from its output parameters. SqlParameter cuts an input
    ''' longer than its Size, so a login over 50 characters or a password over 20 is sent shortened.
    ''' </summary>
    Function Login(ByVal sLogin As String, ByVal sHaslo As String) As ArrayList
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmdLogowanie As New SqlClient.SqlCommand("SH_LogowanieUzytkownika", conn)
        cmdLogowanie.CommandType = CommandType.StoredProcedure
        Dim parBazaMag As New SqlClient.SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBazaMag.Value = bazamag
        cmdLogowanie.Parameters.Add(parBazaMag)
        Dim para1 As New SqlClient.SqlParameter("@login", SqlDbType.VarChar, 50)
        para1.Value = sLogin
        cmdLogowanie.Parameters.Add(para1)
        Dim para2 As New SqlClient.SqlParameter("@haslo", SqlDbType.VarChar, 20)
        para2.Value = sHaslo
        cmdLogowanie.Parameters.Add(para2)
        Dim paraRabat As New SqlClient.SqlParameter("@czy_rabat_na_zam", SqlDbType.VarChar, 50)
        paraRabat.Value = Param(42)
        cmdLogowanie.Parameters.Add(paraRabat)
        Dim para12 As New SqlClient.SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        para12.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para12)
        Dim paraUser As New SqlClient.SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        paraUser.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(paraUser)
        Dim para13 As New SqlClient.SqlParameter("@id_grupy", SqlDbType.Decimal, 9)
        para13.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para13)
        Dim para17 As New SqlClient.SqlParameter("@czy_magazyny", SqlDbType.VarChar, 3)
        para17.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para17)
        Dim para18 As New SqlClient.SqlParameter("@czy_stany", SqlDbType.VarChar, 3)
        para18.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para18)
        Dim para19 As New SqlClient.SqlParameter("@czy_zamowienia", SqlDbType.VarChar, 3)
        para19.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para19)
        Dim para20 As New SqlClient.SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.VarChar, 3)
        para20.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para20)
        Dim para21 As New SqlClient.SqlParameter("@czy_faktury", SqlDbType.VarChar, 3)
        para21.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para21)
        Dim para22 As New SqlClient.SqlParameter("@czy_rozrachunki", SqlDbType.VarChar, 3)
        para22.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para22)
        Dim para23 As New SqlClient.SqlParameter("@czy_rabaty", SqlDbType.VarChar, 3)
        para23.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para23)
        Dim para24 As New SqlClient.SqlParameter("@czy_zablokowany", SqlDbType.VarChar, 3)
        para24.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para24)
        Dim para26 As New SqlClient.SqlParameter("@czy_stan_realizacji", SqlDbType.VarChar, 3)
        para26.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para26)
        Dim para27 As New SqlClient.SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        para27.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para27)
        Dim para32 As New SqlClient.SqlParameter("@czy_ceny", SqlDbType.VarChar, 3)
        para32.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para32)
        Dim para38 As New SqlClient.SqlParameter("@id_klienta", SqlDbType.Decimal, 9)
        para38.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para38)
        Dim para39 As New SqlClient.SqlParameter("@zadluzenie", SqlDbType.Decimal, 14)
        para39.Scale = 2
        para39.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para39)
        Dim para40 As New SqlClient.SqlParameter("@limit_kupiecki", SqlDbType.Decimal, 14)
        para40.Scale = 2
        para40.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para40)
        Dim para42 As New SqlClient.SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        para42.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para42)
        Dim para43 As New SqlClient.SqlParameter("@czy_wz", SqlDbType.VarChar, 3)
        para43.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para43)
        Dim para44 As New SqlClient.SqlParameter("@czy_pokazywac_rabat", SqlDbType.VarChar, 3)
        para44.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para44)
        Dim para45 As New SqlClient.SqlParameter("@czy_program_lojal", SqlDbType.VarChar, 50)
        para45.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para45)
        Dim para46 As New SqlClient.SqlParameter("@rodz_prg_lojal", SqlDbType.VarChar, 200)
        para46.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para46)
        Dim para47 As New SqlClient.SqlParameter("@kontr_lojal_pkt", SqlDbType.Int, 14)
        para47.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para47)
        Dim para49 As New SqlClient.SqlParameter("@czy_blokada_sprzedazy", SqlDbType.VarChar, 3)
        para49.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para49)
        Dim para50 As New SqlClient.SqlParameter("@czy_promo", SqlDbType.VarChar, 3)
        para50.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para50)
        Dim para51 As New SqlClient.SqlParameter("@czy_export_txt", SqlDbType.VarChar, 3)
        para51.Direction = ParameterDirection.Output
        cmdLogowanie.Parameters.Add(para51)

        Try
            conn.Open()
            cmdLogowanie.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim array As New ArrayList()

        ' A NULL user id is the only no-match signal, and the caller detects it through Count = 0.
        If IsDBNull(para12.Value) Then
            Return array
        Else
            Dim idUzytkownika As Integer = para12.Value
            Dim idGrupyUzytkownika As Integer
            If IsDBNull(para13.Value) Then
                idGrupyUzytkownika = 0
            Else
                idGrupyUzytkownika = para13.Value
            End If
            ' These flags have no IsDBNull test. Converting DBNull to String throws, so the
            ' procedure must return a value for each of them whenever it returns a user id.
            Dim czyMagazyny As String = para17.Value
            Dim czyStany As String = para18.Value
            Dim czyZamowienia As String = para19.Value
            Dim czyFaktury As String = para21.Value
            Dim czyRozrachunki As String = para22.Value
            Dim czyRabaty As String = para23.Value
            Dim czyBlokadaSprzedazy As String = para49.Value
            Dim czyZablokowany As String = para24.Value
            Dim czyWszystkieZamowienia As String = para20.Value
            Dim nazwaUzytkownika As String = paraUser.Value
            Dim czyStanRealizacji As String = para26.Value
            Dim czyGrupyCen As String = para27.Value
            Dim czyCeny As String = para32.Value
            Dim czyWZ As String = para43.Value
            Dim czyPokazywacRabat As String = para44.Value
            ' For these outputs a NULL becomes 0, "0" or "", so the list never holds DBNull in
            ' their positions.
            Dim rabatKontr As Integer
            If IsDBNull(para42.Value) Then
                rabatKontr = 0
            Else
                rabatKontr = para42.Value
            End If
            Dim idKlienta As String
            If IsDBNull(para38.Value) Then
                idKlienta = "0"
            Else
                idKlienta = para38.Value
            End If
            Dim limitKupiecki As Decimal
            If IsDBNull(para40.Value) Then
                limitKupiecki = 0
            Else
                limitKupiecki = para40.Value
            End If
            Dim zadluzenie As Decimal
            If IsDBNull(para39.Value) Then
                zadluzenie = 0
            Else
                zadluzenie = para39.Value
            End If
            Dim czyPromo As String
            If IsDBNull(para50.Value) Then
                czyPromo = ""
            Else
                czyPromo = para50.Value
            End If
            Dim czyExportTXT As String
            If IsDBNull(para51.Value) Then
                czyExportTXT = ""
            Else
                czyExportTXT = para51.Value
            End If

            ' The Add order fixes the indexes callers read: 0 user id, 1 group id, 8 blocked flag,
            ' 13 client id, 19 show-discount flag, 21 loyalty type, 25 text-export flag. ToString
            ' on para45 and para46 turns DBNull into "", while para47 is added as returned and may
            ' be DBNull.
            array.Add(idUzytkownika)
            array.Add(idGrupyUzytkownika)
            array.Add(czyMagazyny)
            array.Add(czyStany)
            array.Add(czyZamowienia)
            array.Add(czyFaktury)
            array.Add(czyRozrachunki)
            array.Add(czyRabaty)
            array.Add(czyZablokowany)
            array.Add(czyWszystkieZamowienia)
            array.Add(nazwaUzytkownika)
            array.Add(czyStanRealizacji)
            array.Add(czyGrupyCen)
            array.Add(idKlienta)
            array.Add(rabatKontr)
            array.Add(limitKupiecki)
            array.Add(zadluzenie)
            array.Add(czyCeny)
            array.Add(czyWZ)
            array.Add(czyPokazywacRabat)
            array.Add(para45.Value.ToString)
            array.Add(para46.Value.ToString)
            array.Add(para47.Value)
            array.Add(czyBlokadaSprzedazy)
            array.Add(czyPromo)
            array.Add(czyExportTXT)
            Return array
        End If

    End Function

    ''' <summary>
    ''' Looks up one setting by id through SH_SelectParametr and returns its value, up to 50
    ''' characters, or "" when the procedure returns NULL.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_SelectParametr", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paraIdParam As New SqlClient.SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        paraIdParam.Value = parametr
        cmd.Parameters.Add(paraIdParam)
        Dim paraWartoscParam As New SqlClient.SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        paraWartoscParam.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paraWartoscParam)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If IsDBNull(paraWartoscParam.Value) Then
            Return ""
        Else
            Return paraWartoscParam.Value
        End If

    End Function

    ''' <summary>
    ''' Calls RT_DeleteSesjaUser for the user id. The click handler calls it only when
    ''' SprawdzenieSesjiUzytkownika returned text, and always before the new session row is written.
    ''' </summary>
    Private Sub UsunSesjeUsera(ByVal idUzytkownika As Integer)

        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmdDelSesja As New SqlClient.SqlCommand("RT_DeleteSesjaUser", conn)
        cmdDelSesja.CommandType = CommandType.StoredProcedure
        Dim paraIdUzytkownika As New SqlClient.SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 18)
        paraIdUzytkownika.Value = idUzytkownika
        cmdDelSesja.Parameters.Add(paraIdUzytkownika)

        Try
            conn.Open()
            cmdDelSesja.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_InsertSesja", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paraIdUzytkownika As New SqlClient.SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        If idUzytkownika > 0 Then
            paraIdUzytkownika.Value = idUzytkownika
        Else
            paraIdUzytkownika.Value = DBNull.Value
        End If
        cmd.Parameters.Add(paraIdUzytkownika)
        ' Fifteen characters fit a dotted IPv4 address; longer text, such as a forwarded-for
        ' header that lists several addresses, is cut to 15 characters.
        Dim paraIP As New SqlClient.SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        paraIP.Value = IP
        cmd.Parameters.Add(paraIP)
        Dim paraIdSesji As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paraIdSesji.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paraIdSesji)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim id As String
        ' Assigning a NULL output to a String throws, so the procedure must always set @id_sesji.
        id = paraIdSesji.Value
        Return (id)

    End Function

    ''' <summary>
    ''' Logs event idZdarzenia with the current session id, the user id (0 when none is stored) and
    ''' the basket id, then reads back the time and user name that the procedure returns.
    ''' Session("idSesji") must already hold the id from ZapiszSesje.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal)
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_InsertZdarzenie", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim paraIdSesji As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paraIdSesji.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(paraIdSesji)

        Dim paraIdZdarzenia As New SqlClient.SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        paraIdZdarzenia.Value = idZdarzenia
        cmd.Parameters.Add(paraIdZdarzenia)

        Dim paraIdUzytkownika As New SqlClient.SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        If HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            paraIdUzytkownika.Value = 0
        Else
            paraIdUzytkownika.Value = HttpContext.Current.Session("idUzytkownika")
        End If
        cmd.Parameters.Add(paraIdUzytkownika)


        Dim paraCzas As New SqlClient.SqlParameter("@czas", SqlDbType.VarChar, 19)
        paraCzas.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paraCzas)
        Dim parauzytkownik As New SqlClient.SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        parauzytkownik.Direction = ParameterDirection.Output
        cmd.Parameters.Add(parauzytkownik)
        Dim paraIdKoszyka As New SqlClient.SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' A missing basket is sent as NULL rather than 0, unlike the user id above.
        paraIdKoszyka.Value = IIf(HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, HttpContext.Current.Session("idKoszyka"))
        cmd.Parameters.Add(paraIdKoszyka)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
            'wysylam maila z potwierdzeniem rejestracji
            If idZdarzenia = 7 Or idZdarzenia = 8 Then
                Dim rabat As String = HttpContext.Current.Session("CzyPokazywacRabat")
                Dim mail As Email = New Email(HttpContext.Current.Session("idSesji"), idZdarzenia, parauzytkownik.Value, paraCzas.Value, "", rabat, "")
                mail.WyslijMaila()
            End If

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

End Class
