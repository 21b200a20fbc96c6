' Shows a numbered message page and handles the link back to the shop. On first load the id
' request parameter chooses both the message text and its CSS class through Komunikaty, and a
' postback that arrives in a fresh session is redirected with k=28. Clicking the shop link
' registers a new database session for the visitor's IP and stores it in Session("idSesji"). For a
' logged-in user with no cart in the session, it also tries to reattach an unconfirmed cart,
' reprice it and open it. Each data access calls a stored procedure on a connection from Conn,
' closed in a Finally block, and several helpers read their inputs from Session, so the click
' handler sets those keys before calling them.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Drawing.Color
Imports System.Web.UI.WebControls
Partial Public Class info
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Read when the page object is constructed, from Request.Params, which merges query string,
    ''' form, cookie and server variable values. Page_Load later converts it to a message number.
    ''' </summary>
    Private idWiadomosci As String = HttpContext.Current.Request.Params("id")
    Private serwer As String = OperacjeXml.Odczytaj("serwer")
    Private baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private uzytkownik As String = "dbuser"
    Private haslo As String = "<db-password>"
    Private bazamag As String = OperacjeXml.Odczytaj("bazamag")

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' The browser title is a configured value from Param(22) followed by the fixed suffix " -
        ' informacje".
        Page.Header.Title = Param(22) & " - informacje"

    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the first request fills the label. Postbacks come from the shop link, so they only
        ' need the expired-session check.
        If Not Page.IsPostBack Then
            Try
                ' A non-numeric or out-of-range id makes CInt throw, and the Catch shows a fixed
                ' invalid-address text instead of a message. A numeric id with no matching Case
                ' gets an empty text and the class obszKomInfo.
                Dim idKomunikatu As Int32 = CInt(idWiadomosci)
                ' Class and text come from the same number. For example, id=9 gives the class
                ' obszKomWazne and the text about returning to an unconfirmed cart.
                lInfo.CssClass = Komunikaty.Styl(idKomunikatu)
                ' The message strings contain HTML tags such as <br />, and the label renders them
                ' as markup.
                lInfo.Text = Komunikaty.Odczytaj(idKomunikatu)
            Catch ex As Exception
                lInfo.Text = "Niepoprawny adres."

            End Try


        Else
            ' A postback in a new session means the earlier session state is gone. The redirect
            ' uses k=28, the number whose Komunikaty text says the session has expired.
            If HttpContext.Current.Session.IsNewSession = True Then
                HttpContext.Current.Response.Redirect("~/sklep.aspx?k=28")


            End If

        End If

    End Sub
    Private Function ZawinTekst(ByVal tekst As String) As String

        ' Environment.NewLine is "\r\n" on Windows, so "a\r\nb" becomes "a<br/>b", while a lone
        ' "\n" is left unchanged.
        Dim linia As String = System.Environment.NewLine
        Dim wynik As String
        wynik = tekst.Replace(linia, "<br/>")

        Return wynik

    End Function
    ''' <summary>
    ''' Returns the first column of the first row from SH_SelectNaglowekFirmy. An empty result makes
    ''' Rows(0) throw after the connection has been closed.
    ''' </summary>
    Protected Function OdczytajNaglowek() As String
        Dim dataSet As DataTable = New DataTable()
        Dim ad As SqlDataAdapter = New SqlDataAdapter
        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("SH_SelectNaglowekFirmy", cn)
        cm.CommandType = CommandType.StoredProcedure
        ad.SelectCommand = cm
        Try
            cn.Open()
            ad.Fill(dataSet)
        Finally
            ad.Dispose()
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        Dim tekst As String = CType(dataSet.Rows(0)(0), String)
        Return tekst

    End Function
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("SH_SelectParametr", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim idParametru As SqlParameter = New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        idParametru.Value = parametr
        cm.Parameters.Add(idParametru)

        Dim wartosc As SqlParameter = New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        wartosc.Direction = ParameterDirection.Output
        cm.Parameters.Add(wartosc)

        Dim s As String
        Try
            cn.Open()
            cm.ExecuteNonQuery()

        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        ' The output value can be read only after ExecuteNonQuery has finished. A NULL arrives as
        ' DBNull, which cannot be cast to String.
        If IsDBNull(wartosc.Value) Then
            s = ""
        Else
            s = CType(wartosc.Value, String)
        End If

        Return s

    End Function
    ''' <summary>
    ''' Logs an event for the current session, user and cart through SH_InsertZdarzenie.
    ''' Session("idSesji") must already hold the session to charge the event to.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal)
        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("SH_InsertZdarzenie", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim idSesji As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesji.Value = HttpContext.Current.Session("idSesji")
        cm.Parameters.Add(idSesji)

        Dim idDefinicjiZdarzenia As SqlParameter = New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        idDefinicjiZdarzenia.Value = idZdarzenia
        cm.Parameters.Add(idDefinicjiZdarzenia)

        Dim idUzytkownika As SqlParameter = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' When no user is logged in, the event is stored with user id 0, not NULL.
        If HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            idUzytkownika.Value = 0
        Else
            idUzytkownika.Value = HttpContext.Current.Session("idUzytkownika")
        End If

        cm.Parameters.Add(idUzytkownika)

        ' @czas and @uzytkownik are outputs filled by the procedure. Events 7 and 8 use them to
        ' build an e-mail.
        Dim czas As SqlParameter = New SqlParameter("@czas", SqlDbType.VarChar, 19)
        czas.Direction = ParameterDirection.Output
        cm.Parameters.Add(czas)

        Dim uzytkownik As SqlParameter = New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        uzytkownik.Direction = ParameterDirection.Output
        cm.Parameters.Add(uzytkownik)

        Dim idKoszyka As SqlParameter = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' When there is no cart in the session, @id_koszyka is sent as NULL. IIf evaluates both
        ' branches, but reading a missing Session key just yields Nothing.
        idKoszyka.Value = IIf(HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, HttpContext.Current.Session("idKoszyka"))
        cm.Parameters.Add(idKoszyka)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
            ' Only event numbers 7 and 8 trigger a mail, and only after the insert has succeeded.
            ' If the insert throws, the mail is skipped and the Finally still closes the
            ' connection.
            If idZdarzenia = 7 Or idZdarzenia = 8 Then
                Dim e As Email = New Email(HttpContext.Current.Session("idSesji"), idZdarzenia, uzytkownik.Value, czas.Value, "", HttpContext.Current.Session("CzyPokazywacRabat"), "")
                Email.WyslijMaila()
            End If
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Chooses one of three paths from Session("idUzytkownika"): above 1 is a logged-in user,
    ''' exactly 1 ends the session outright, and any other value, including 0, is treated as an
    ''' anonymous visitor.
    ''' </summary>
    Private Sub lbSklep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSklep.Click

        If HttpContext.Current.Session("idUzytkownika") > 1 Then
            Dim id As Integer = HttpContext.Current.Session("idUzytkownika")
            Dim sIpUzytkownika As Object
            ' The forwarded-for header is preferred. Without it, REMOTE_ADDR is used with colons
            ' stripped, so "::1" becomes "1". ZapiszSesje sends the result as a VarChar of 15.
            sIpUzytkownika = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If sIpUzytkownika = "" Then
                sIpUzytkownika = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")


            End If
            ' The new session id must be stored in Session before DodajZdarzenie and
            ' OdczytIdNiepotwKoszyka2 run, because both read Session("idSesji").
            Dim idNowejSesji As String = ZapiszSesje(id, sIpUzytkownika)
            If HttpContext.Current.Session("idSesji") IsNot Nothing Then

                HttpContext.Current.Session.Remove("idSesji")


            End If
            HttpContext.Current.Session.Add("idSesji", idNowejSesji)

            ' A cart already held in the session is kept as it is. Only a user without one is
            ' looked up for an unconfirmed cart.
            If HttpContext.Current.Session("idKoszyka") > 0 Then
                DodajZdarzenie(9)
                HttpContext.Current.Response.Redirect("~/default.aspx")
            Else
                Dim rez As Decimal
                ' Searches under the new session id just stored. It returns 0 when the procedure
                ' reports no cart, and it also writes the procedure's message into lInfo.
                rez = OdczytIdNiepotwKoszyka2(id)


                If rez > 0 Then
                    ' Order matters here: the cart is first moved to the new session, then stored
                    ' in Session("idKoszyka"). That key must be set before AktualizacjaCenWKoszyku
                    ' and DodajZdarzenie, which read it. The cart page is then opened with k=9,
                    ' whose text says editing resumed.
                    UpdateKoszykIdSesji(rez, idNowejSesji)

                    HttpContext.Current.Session.Add("idKoszyka", rez)
                    AktualizacjaCenWKoszyku()
                    DodajZdarzenie(9)
                    HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx?k=9")
                Else
                    DodajZdarzenie(9)
                    HttpContext.Current.Response.Redirect("~/default.aspx")
                End If

            End If

        ElseIf HttpContext.Current.Session("idUzytkownika") = 1 Then
            DodajZdarzenie(9)
            ' Abandon runs after the event is logged, because DodajZdarzenie still needs the
            ' session values. Passing True ends the response immediately after the redirect.
            HttpContext.Current.Session.Abandon()
            HttpContext.Current.Response.Redirect("~/default.aspx", True)
        Else
            Dim idNowejSesji As String
            Dim sIpUzytkownika As Object
            sIpUzytkownika = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If sIpUzytkownika = "" Then
                sIpUzytkownika = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")


            End If
            ' An anonymous visitor gets a session with user 0, which ZapiszSesje sends as a NULL
            ' user.
            idNowejSesji = ZapiszSesje(0, sIpUzytkownika)

            If HttpContext.Current.Session("idSesji") IsNot Nothing Then

                HttpContext.Current.Session.Remove("idSesji")


            End If
            HttpContext.Current.Session.Add("idSesji", idNowejSesji)
            DodajZdarzenie(9)
            HttpContext.Current.Response.Redirect("~/default.aspx")

        End If

    End Sub
    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String

        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("SH_InsertSesja", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim idUser As SqlParameter = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        If idUzytkownika > 0 Then
            idUser.Value = idUzytkownika
        Else
            idUser.Value = DBNull.Value
        End If

        cm.Parameters.Add(idUser)

        Dim numerIp As SqlParameter = New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        numerIp.Value = IP
        cm.Parameters.Add(numerIp)

        Dim idSesji As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesji.Direction = ParameterDirection.Output
        cm.Parameters.Add(idSesji)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        Return idSesji.Value

    End Function
    Protected Function OdczytIdNiepotwKoszyka2(ByVal idUzytkownika As Decimal) As Decimal


        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("SH_SelectKoszykNiepotwUser2", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim idSesji As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesji.Value = HttpContext.Current.Session("idSesji")
        cm.Parameters.Add(idSesji)

        Dim idUzyt As SqlParameter = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        idUzyt.Value = idUzytkownika
        cm.Parameters.Add(idUzyt)


        Dim komunikat As SqlParameter = New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        komunikat.Direction = ParameterDirection.Output
        cm.Parameters.Add(komunikat)

        Dim idKoszyka As SqlParameter = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        idKoszyka.Direction = ParameterDirection.Output
        cm.Parameters.Add(idKoszyka)

        Dim idMagazynu As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        idMagazynu.Value = HttpContext.Current.Session("Magazyn")
        cm.Parameters.Add(idMagazynu)


        Dim i As Decimal
        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

            ' Placed in the Finally block, so the label is updated from @komunikat even when
            ' ExecuteNonQuery throws. A NULL message clears the label.
            If IsDBNull(komunikat.Value) Then
                lInfo.Text = ""
            Else
                lInfo.Text = CType(komunikat.Value, String)

            End If
        End Try

        If IsDBNull(idKoszyka.Value) Then
            i = 0
        Else
            i = idKoszyka.Value
        End If

        Return i

    End Function
    ''' <summary>
    ''' Moves the given cart to the given session id through SH_UpdateKoszykIdSesji. No result is
    ''' read back.
    ''' </summary>
    Protected Sub UpdateKoszykIdSesji(ByVal idKoszyka As Decimal, ByVal idSesji As String)

        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("SH_UpdateKoszykIdSesji", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim idKoszykaPar As SqlParameter = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        idKoszykaPar.Value = idKoszyka
        cm.Parameters.Add(idKoszykaPar)

        Dim idSesjiPar As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesjiPar.Value = idSesji
        cm.Parameters.Add(idSesjiPar)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Recalculates the prices of the session's cart through SH_UpdatePozycjeKoszykaCeny. The cart,
    ''' client, promotion, price-group and discount settings all come from Session, so
    ''' Session("idKoszyka") must be set first.
    ''' </summary>
    Protected Sub AktualizacjaCenWKoszyku()

        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("SH_UpdatePozycjeKoszykaCeny", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim idKoszykaPar As SqlParameter = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        idKoszykaPar.Value = HttpContext.Current.Session("idKoszyka")
        cm.Parameters.Add(idKoszykaPar)

        Dim bazamagPar As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazamagPar.Value = bazamag
        cm.Parameters.Add(bazamagPar)

        Dim idKlientaPar As SqlParameter = New SqlParameter("@id_klienta", SqlDbType.Decimal, 12)
        idKlientaPar.Value = HttpContext.Current.Session("idKlienta")
        cm.Parameters.Add(idKlientaPar)

        Dim czy_promoPar As SqlParameter = New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing or empty CzyPromo is sent as an empty string, while CzyGrupyCen and RabatKontr
        ' are passed on as stored.
        czy_promoPar.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))

        cm.Parameters.Add(czy_promoPar)

        Dim czy_grupy_cenPar As SqlParameter = New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)
        czy_grupy_cenPar.Value = HttpContext.Current.Session("CzyGrupyCen")
        cm.Parameters.Add(czy_grupy_cenPar)

        Dim rabatKontrPar As SqlParameter = New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 14)
        rabatKontrPar.Value = HttpContext.Current.Session("RabatKontr")
        cm.Parameters.Add(rabatKontrPar)



        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub

End Class
Public Class Komunikaty

    ''' <summary>
    ''' Maps a message number to HTML text. Cases 6, 101, 102, 105 and 107 read stored texts from
    ''' the database instead, and 101 to 107 use the number minus 100, for example 105 reads 5. Any
    ''' number without a Case returns an empty string.
    ''' </summary>
    Public Shared Function Odczytaj(ByVal id As Int32) As String

        Dim tekst As String = ""

        Select Case id

            Case 1

                tekst = "Drogi Kliencie!<br />" _
                & "Jeżeli jesteś już w naszym systemie zarejestrowany, zaloguj się. " _
                & "Przyspieszy to obsługę Twojego zamówienia i umożliwi Ci uzyskanie informacji o Twoich transakcjach.<br />" _
                & "Jeżeli nie jesteś jeszcze zarejestrowany, po złożeniu i autoryzacji swojego pierwszego zamówienia, " _
                & "automatycznie otrzymasz swój login i hasło, które umożliwią Ci sprawne korzystanie z naszego systemu."

            Case 2
                tekst = "Drogi Kliencie!<br />" _
                & "Warunkiem składania zamówień internetowych w naszej firmie jest posiadanie konta. Jeżeli nie posiadasz jeszcze konta, skontaktuj się z nami."

            Case 3
                tekst = "Nie jesteś jeszcze zalogowany.<br/>" _
                & "Jeżeli posiadasz już swój login i hasło, skorzystaj z nich teraz. " _
                & "Jeżeli nie jesteś jeszcze zarejestrowany, po złożeniu pierwszego zamówienia automatycznie otrzymasz swój login i hasło, które umożliwią Ci sprawne korzystanie z naszego systemu."


            Case 4
                tekst = "Dziękujemy za przesłanie zamówienia.<br>" _
                & "Pocztą elektroniczną otrzymasz żądanie jego autoryzacji. " _
                & "Jeżeli w ciągu " & Param(2) & "dni nie autoryzujesz swojego zamówienia, zostanie ono automatycznie usunięte."

            Case 5
                tekst = "Twoje pierwsze zamówienie zostało zarejestrowane. Dziękujemy.<br>" _
                & "Automatycznie zostało również założone Twoje konto. " _
                & "Informację o swoim koncie otrzymasz w ciągu kilku minut pocztą elektroniczną."

            Case 6
                ' Message 6 does not use stored text 6; it reads stored text 9.
                tekst = OdczytajInformacje(CDec(9))
            Case 7
                tekst = "W systemie istniało jedno Twoje nie autoryzowane zamówienie. " _
                & "Abyś mógł zarejestrować bieżące zamówienie, tamto zostało automatycznie usunięte."
            Case 8
                tekst = "W systemie istniał nie zatwierdzony koszyk. " _
                & "Jego pozycje zostały dodane do bieżącego koszyka."
            Case 9
                tekst = "W systemie istniał nie zatwierdzony koszyk. " _
                & "System powrócił do jego edycji."
            Case 10
                tekst = "Zamówienie, które autoryzujesz nie istnieje. Być może zostało już ono wcześniej autoryzowane. " _
                & "Może przyczyną jest jakaś awaria. W razie wątpliwości skontaktuj się z nami drogą mailową lub telefoniczną."
            Case 11
                tekst = "Nieprawidłowe dane logowania. " _
                & "Zapomniałeś hasła ? <a href=""" & Param(23) & "/przypomnijhaslo.aspx"">Przejdź do resetowania hasła ... </a>"

            Case 12
                tekst = "Twoje konto jest zablokowane. Aby wyjaśnić przyczyny blokady, skontatuj się z nami."
            Case 24
                ' Cases 24 and 25 insert the timeout in minutes from Param(30). Only case 25 puts
                ' a space before "minut".
                tekst = "Z powodu braku Twojej aktywności przez " & Param(30) & "minut, sesja wygasła.<br/>Twój koszyk został wyczyszczony."
            Case 25
                tekst = "Z powodu braku Twojej aktywności przez " & Param(30) & " minut, sesja wygasła.<br />" _
                & "Po ponownym zalogowaniu będziesz mógł nadal edytować swój koszyk."
            Case 26
                tekst = "Taki użytkownik w tej chwili pracuje w systemie. Nie możesz się teraz zalogować. " _
                & "Spróbuj później."
            Case 27
                tekst = "Twoja sesja wygasła. Aby powrócić do modułu administracyjnego, zaloguj się ponownie."
            Case 28
                tekst = "Twoja sesja wygasła. Jeżeli byłeś zalogowany, a twój koszyk był otwarty, po zalogowaniu system powróci do jego edycji."
            Case 29
                tekst = "Nie udało się wysłać wiadomości o Twoim zamówieniu. Najprawdopodobniej podany przez Ciebie adres e-mail nie istnieje."
            Case 38
                tekst = "Wystąpił błąd w aplikacji"
            Case 39
                tekst = "Logowanie do systemu jest zablokowane ze względu na przerwę techniczną"
            Case 40
                tekst = "Twoje zamówienie nie zostało złożone. Ten koszyk prawdopodobnie został już wysłany."
            Case 41
                tekst = "Ponieważ zalogowałeś się ponownie w innym oknie przeglądarki, aktualna sesja została przerwana. " _
                & " Możesz wrócić do sklepu i zalogować się ponownie."
            Case 42

                tekst = "Wersje aplikacji i bazy danych nie są zgodne. Dalsza praca nie jest możliwa! "

            Case 43
                tekst = "Wybrany artykuł nie istnieje!"

            Case 101
                tekst = OdczytajInformacje(1)
            Case 102
                tekst = OdczytajInformacje(2)
            Case 105
                tekst = OdczytajInformacje(5)
            Case 107
                tekst = OdczytajInformacje(7)

        End Select

        Return tekst

    End Function
    ''' <summary>
    ''' VB evaluates And before Or, so each pair is a range. Tracing: 3 and 31 give obszKomNeutral,
    ''' 9 and 28 give obszKomWazne, 104 gives obszKomNeutral, and 107 gives obszKomBWazne. 24, 25, 0
    ''' and 200 match no earlier branch and get obszKomInfo.
    ''' </summary>
    Public Shared Function Styl(ByVal idKomunikatu As Decimal) As String
        Dim s As String = ""


        If idKomunikatu < 7 And idKomunikatu > 0 Or idKomunikatu = 31 Or idKomunikatu = 36 Then
            s = "obszKomNeutral"

        ElseIf idKomunikatu > 6 And idKomunikatu < 15 Or idKomunikatu = 16 Or idKomunikatu > 17 And idKomunikatu < 23 Or idKomunikatu > 25 And idKomunikatu < 31 Or idKomunikatu > 31 And idKomunikatu < 44 Then
            s = "obszKomWazne"

        ElseIf idKomunikatu > 100 And idKomunikatu < 107 Then
            s = "obszKomNeutral"

        ElseIf idKomunikatu = 107 Then
            s = "obszKomBWazne"

        Else
            s = "obszKomInfo"
        End If

        Return s

    End Function
    ''' <summary>
    ''' Reads a stored message through RT_SelectKomunikaty and returns the first column of the first
    ''' row. If no row exists for the id, Rows(0) throws, and the exception reaches Page_Load's
    ''' Catch.
    ''' </summary>
    Private Shared Function OdczytajInformacje(ByVal idKomunikatu As Decimal) As String
        Dim dataSet As DataTable = New DataTable()
        Dim ad As SqlDataAdapter = New SqlDataAdapter
        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand = New SqlCommand("RT_SelectKomunikaty", cn)
        cm.CommandType = CommandType.StoredProcedure
        ad.SelectCommand = cm

        Dim idKomunikatuParam As SqlParameter = New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        idKomunikatuParam.Value = idKomunikatu
        cm.Parameters.Add(idKomunikatuParam)

        Try
            cn.Open()
            ad.Fill(dataSet)
        Finally
            ad.Dispose()
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        Dim info As String
        If dataSet Is Nothing Then
            info = ""
        Else
            info = CType(dataSet.Rows(0)(0), String)
        End If


        Return info

    End Function
End Class
