' Handles the shop page's login button: it checks the credentials through Login and then signs the
' user in either as an administrator or as an ordinary customer. Along the way it replaces any
' earlier session rows the user has in the database, copies the user's flags into Session, and
' reattaches or reprices a shopping basket. Each helper runs one stored procedure on Conn and
' closes the connection in a Finally block. Most helpers read their inputs from Session, so the
' login handler must fill those keys before calling them. Any earlier session rows are removed
' before a new session row is saved, and the new session id is stored before the basket is rebound
' to it.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Decides between an error message, the admin area, the basket page or the shop page. Every
    ''' successful path ends in a redirect, and the message codes passed to ZaladujKomunikat and the
    ''' k query values tell the target page which case occurred.
    ''' </summary>
    Protected Sub bZaloguj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZaloguj.Click
        If HttpContext.Current.Session.IsNewSession Then
            ' Because endResponse is False, this only queues the redirect, so the handler
            ' returns here for a new session.
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28", False)
            Return
        End If

        ' Login returns one user record as an ArrayList that is read by position: 0 is the user
        ' id, 1 marks an administrator when it equals 1, and 8 is the blocked flag, also stored as
        ' CzyZablokowany. An empty list means no match.
        Dim tblUser As ArrayList = Login(tbLogin.Text, tbHaslo.Text)
        Dim liczba As Integer = tblUser.Count
        Dim k As Decimal = 0
        If liczba = 0 Then
            ZaladujKomunikat(11)
            Return
        ElseIf tblUser(8) = "TAK" Then
            ZaladujKomunikat(12)
            Return
        ElseIf tblUser(1) = 1 Then

            'sprawdzenie czy istnieje sesja usera
            Dim idSesji As String = SprawdzenieSesjiUzytkownika(tblUser(0))
            If idSesji <> "" Then
                'istnieje sesja usera - usuwam pozycje z mssql z tej sesji
                UsunSesjeUsera(tblUser(0))
            End If

            ' The admin session always gets user id 1, not the id from the record, and it gets
            ' fixed loyalty flags. Session.Add overwrites a key that already exists.
            HttpContext.Current.Session.Add("IdUzytkownika", 1)
            HttpContext.Current.Session.Add("Admin", "TAK")
            HttpContext.Current.Session.Add("CzyProgLojal", "TAK")
            HttpContext.Current.Session.Add("RodzProgLojal", tblUser(21))


            ' Prefers the forwarded-for header so that a proxy's own address is not recorded. When
            ' the header is absent it reads as Nothing, which equals "", and the code falls back
            ' to the remote address.
            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If ip = "" Then
                ' Colons are stripped from the address, so the IPv6 loopback "::1" is stored as
                ' "1".
                ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If

            ' A missing key reads as Nothing, which VB treats as equal to "", so a fresh session
            ' also gets a new session row here, as does a user whose earlier rows were removed above.
            If HttpContext.Current.Session("idSesji") = "" OrElse idSesji <> "" Then
                ' The returned id is kept in Session("idSesji") and later used by
                ' OdczytIdNiepotwKoszyka2 and UpdateKoszykIdSesji.
                Dim id_sesji As String = ZapiszSesje(tblUser(0), ip)

                HttpContext.Current.Session.Add("IP", ip)
                HttpContext.Current.Session.Add("idSesji", id_sesji)
            End If

            'zapis zdarzenia do bazy
            DodajZdarzenie(1)

            ' Passing True ends the request here, so the admin path never reaches the shared code
            ' after End If.
            HttpContext.Current.Response.Redirect("~/Admin/defaulta.aspx", True)
        Else
            'Admin na stronie bez zarządania bazą
            '*******************************************************************************
            If Param(32) = "TAK" Then
                ' When Param(32) is "TAK", ordinary users are sent to the technical page before
                ' any session data is written. Passing True ends the request.
                HttpContext.Current.Response.Redirect("~/tech.aspx", True)
            End If
            '*******************************************************************************

            'sprawdzenie czy istnieje sesja usera
            Dim idSesji As String = SprawdzenieSesjiUzytkownika(tblUser(0))
            If idSesji <> "" Then
                'istnieje sesja usera - usuwam pozycje z mssql z tej sesji
                UsunSesjeUsera(tblUser(0))
            End If
            'zwykly user
            HttpContext.Current.Session.Add("IdUzytkownika", tblUser(0))
            ' Record positions 2 to 25 are copied into fixed Session keys, and position 1 is
            ' skipped. Other helpers depend on these key names, such as CzyPromo, CzyGrupyCen and
            ' RabatKontr in AktualizacjaCenWKoszyku.
            HttpContext.Current.Session.Add("CzyMagazyny", tblUser(2))
            HttpContext.Current.Session.Add("CzyStany", tblUser(3))
            HttpContext.Current.Session.Add("CzyZamowienia", tblUser(4))
            HttpContext.Current.Session.Add("CzyFaktury", tblUser(5))
            HttpContext.Current.Session.Add("CzyRozrachunki", tblUser(6))
            HttpContext.Current.Session.Add("CzyRabaty", tblUser(7))
            HttpContext.Current.Session.Add("CzyZablokowany", tblUser(8))
            HttpContext.Current.Session.Add("CzyWszystkieZamowienia", tblUser(9))
            HttpContext.Current.Session.Add("Uzytkownik", tblUser(10))
            ' The warehouse comes from Param(16) rather than from the user record, and both basket
            ' look-ups send it as @id_magazynu.
            HttpContext.Current.Session.Add("Magazyn", Param(16))
            HttpContext.Current.Session.Add("CzyStanRealizacji", tblUser(11))
            HttpContext.Current.Session.Add("CzyGrupyCen", tblUser(12))
            HttpContext.Current.Session.Add("IdKlienta", tblUser(13))
            HttpContext.Current.Session.Add("RabatKontr", tblUser(14))
            HttpContext.Current.Session.Add("LimitKupiecki", tblUser(15))
            HttpContext.Current.Session.Add("Zadluzenie", tblUser(16))
            HttpContext.Current.Session.Add("CzyCeny", tblUser(17))
            HttpContext.Current.Session.Add("CzyWz", tblUser(18))
            HttpContext.Current.Session.Add("CzyPokazywacRabat", tblUser(19))
            HttpContext.Current.Session.Add("CzyProgLojal", tblUser(20))
            HttpContext.Current.Session.Add("RodzProgLojal", tblUser(21))
            HttpContext.Current.Session.Add("IlPunktowLojal", tblUser(22))
            HttpContext.Current.Session.Add("CzyBlokowacSprzedaz", tblUser(23))
            HttpContext.Current.Session.Add("CzyPromo", tblUser(24))
            HttpContext.Current.Session.Add("CzyEksport", tblUser(25))

            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If ip = "" Then
                ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If

            If HttpContext.Current.Session("idSesji") = "" OrElse idSesji <> "" Then
                Dim id_sesji As String = ZapiszSesje(tblUser(0), ip)

                HttpContext.Current.Session.Add("IP", ip)
                HttpContext.Current.Session.Add("idSesji", id_sesji)
                ' The basket hand-over below matches by session id, so the basket moves to the new row.
                If HttpContext.Current.Session("idKoszyka") > 0 Then UpdateKoszykIdSesji(HttpContext.Current.Session("idKoszyka"), id_sesji)
            End If

            'zapis zdarzenia do bazy
            DodajZdarzenie(1)

            ' A positive idKoszyka means a basket was started in this session before login.
            If HttpContext.Current.Session("idKoszyka") > 0 Then
                'istnieją pozycje w koszyku 

                Dim id_k As String = OdczytIdNiepotwKoszyka(HttpContext.Current.Session("idUzytkownika"))
                If id_k <> "" Then
                    'istnieją pozycje w koszyku niepotwierdzone
                    'zapis zdarzenia do bazy
                    DodajZdarzenie(11)
                    ' k = 8 is passed to sklep.aspx to signal unconfirmed items, unless the
                    ' blocked-sales check below replaces it.
                    k = 8
                End If

                'aktualizacja id uzytkownikow w koszykach
                AktualizujIdUzytkownikaKoszyk()
                'aktualizacja cen oraz ilości w koszyku
                AktualizacjaCenWKoszyku()
            Else
                ' With no basket in this session, the code looks for an unconfirmed basket saved
                ' under this user. A result of 0 means none was found.
                Dim id_k2 As Decimal = OdczytIdNiepotwKoszyka2(HttpContext.Current.Session("idUzytkownika"))
                If id_k2 > 0 Then
                    'istnieje koszyk niepotwierdzony
                    'aktualizacja id sesji
                    UpdateKoszykIdSesji(id_k2, HttpContext.Current.Session("idSesji"))

                    'wpisanie id koszyka niepotwierdzonego do sesji
                    HttpContext.Current.Session.Add("idKoszyka", id_k2)

                    'zapis zdarzenia do bazy
                    DodajZdarzenie(10)

                    'aktualizacja cen przy znalezionym koszyku
                    AktualizacjaCenWKoszyku()
                    ' Redirect without endResponse defaults to ending the request, so a found
                    ' basket always lands on the basket page. It gets k=107 when sales are blocked
                    ' and k=9 otherwise.
                    If HttpContext.Current.Session("CzyBlokowacSprzedaz") = "TAK" Then
                        HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx?k=107")
                    Else
                        HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx?k=9")
                    End If
                End If
            End If
        End If

        lUzytkownik.Text = HttpContext.Current.Session("Uzytkownik")

        mv.SetActiveView(vZalogowany)

        ' A sales block takes precedence over the unconfirmed-items flag. For example, k = 8 set
        ' above becomes 107 here.
        If HttpContext.Current.Session("CzyBlokowacSprzedaz") = "TAK" Then
            k = 107
        End If

        HttpContext.Current.Response.Redirect("~/sklep.aspx?k=" & k, True)
    End Sub

    ''' <summary>
    ''' Calls RT_DeleteSesjaUser to delete the database rows of the user's existing session. The
    ''' login handler calls it whenever SprawdzenieSesjiUzytkownika reports such a session.
    ''' </summary>
    Private Sub UsunSesjeUsera(ByVal idUzytkownika As Integer)
        'Procedura służąca czyszczeniu pozycji sesji
        Dim cn As SqlConnection = Conn
        Dim cm As New SqlCommand("RT_DeleteSesjaUser", cn)
        cm.CommandType = CommandType.StoredProcedure

        ' The Integer id is sent through a Decimal parameter.
        Dim par4 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 18)
        par4.Value = idUzytkownika
        cm.Parameters.Add(par4)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            ' The check on State lets Finally run even when Open itself failed, without closing a
            ' connection that never opened.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up unconfirmed items for this user in the current basket and warehouse. It returns the
    ''' procedure's output message, or "" when the output is DBNull, and the caller treats a
    ''' non-empty result as items found.
    ''' </summary>
    Protected Function OdczytIdNiepotwKoszyka(ByVal idUzytkownika As Decimal) As String
        Dim cn As SqlConnection = Conn
        Dim cm As New SqlCommand("SH_SelectKoszykNiepotwUser", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim param3 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param3.Value = idUzytkownika
        cm.Parameters.Add(param3)

        Dim param2 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param2.Value = HttpContext.Current.Session("idKoszyka")
        cm.Parameters.Add(param2)

        Dim param As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        param.Value = HttpContext.Current.Session("Magazyn")
        cm.Parameters.Add(param)

        Dim param1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param1.Direction = ParameterDirection.Output
        cm.Parameters.Add(param1)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            ' This runs inside Finally, so the label is set even when the procedure call throws,
            ' before the exception continues upward.
            If IsDBNull(param1.Value) Then
                lInfo.Text = ""
            Else
                lInfo.Text = param1.Value
            End If
        End Try

        If IsDBNull(param1.Value) Then Return ("") Else Return (param1.Value)
    End Function

    ''' <summary>
    ''' Returns the message from SH_SelectKoszykiNiepotwUser for the user's unconfirmed baskets in
    ''' the current warehouse and Bazamag database, or "" when the output is DBNull.
    ''' </summary>
    Protected Function ListaNiepotwierdzonychKoszykow() As String
        Dim cn As SqlConnection = Conn
        Dim cm As New SqlCommand("SH_SelectKoszykiNiepotwUser", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim param331 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        ' With no logged-in user, 0 is sent as the user id instead of a null value.
        If Not HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            param331.Value = HttpContext.Current.Session("idUzytkownika")
        Else
            param331.Value = 0
        End If
        cm.Parameters.Add(param331)

        Dim param3 As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        param3.Value = HttpContext.Current.Session("Magazyn")
        cm.Parameters.Add(param3)

        Dim param33 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param33.Value = Bazamag
        cm.Parameters.Add(param33)

        Dim param2 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param2.Direction = ParameterDirection.Output
        cm.Parameters.Add(param2)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

        If IsDBNull(param2.Value) Then Return ("") Else Return (param2.Value)
    End Function

    ''' <summary>
    ''' Reprices the basket in Session("idKoszyka") with the customer's id, price-group flag,
    ''' promotion flag and discount, all read from Session. It must run after those keys are set at
    ''' login.
    ''' </summary>
    Protected Sub AktualizacjaCenWKoszyku()
        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand
        cm = New SqlCommand("SH_UpdatePozycjeKoszykaCeny", cn)
        cm.CommandType = CommandType.StoredProcedure


        Dim paramRECORDSOURCEKoszyk As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        paramRECORDSOURCEKoszyk.Value = HttpContext.Current.Session("idKoszyka")
        cm.Parameters.Add(paramRECORDSOURCEKoszyk)

        Dim par301 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        par301.Value = Bazamag
        cm.Parameters.Add(par301)

        Dim paramIdKlienta As New SqlParameter("@id_klienta", SqlDbType.Decimal, 12)
        paramIdKlienta.Value = HttpContext.Current.Session("idKlienta")
        cm.Parameters.Add(paramIdKlienta)

        Dim paramCzyPromoRabat As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' When CzyPromo is missing it compares equal to Nothing, so "" is sent. IIf evaluates both
        ' branches before choosing one.
        paramCzyPromoRabat.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        cm.Parameters.Add(paramCzyPromoRabat)

        Dim paramCzyGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)
        paramCzyGrupyCen.Value = HttpContext.Current.Session("CzyGrupyCen")
        cm.Parameters.Add(paramCzyGrupyCen)

        Dim paramRabatKontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 14)
        paramRabatKontr.Value = HttpContext.Current.Session("RabatKontr")
        cm.Parameters.Add(paramRabatKontr)

        ' The timeout is raised to 300 seconds from the 30-second default, because repricing runs
        ' over every basket line in a single call.
        cm.CommandTimeout = 300
        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally

            If cn.State = ConnectionState.Open Then cn.Close()

        End Try
    End Sub

    Protected Function OdczytIdNiepotwKoszyka2(ByVal idUzytkownika As Decimal) As Decimal
        Dim cn As SqlConnection = Conn
        Dim cm As New SqlCommand("SH_SelectKoszykNiepotwUser2", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim paramRECORDSOURCEKoszyk As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramRECORDSOURCEKoszyk.Value = HttpContext.Current.Session("idSesji")
        cm.Parameters.Add(paramRECORDSOURCEKoszyk)

        Dim param3 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param3.Value = idUzytkownika
        cm.Parameters.Add(param3)

        Dim param1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param1.Direction = ParameterDirection.Output
        cm.Parameters.Add(param1)

        Dim param2 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param2.Direction = ParameterDirection.Output
        cm.Parameters.Add(param2)

        Dim param333 As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        param333.Value = HttpContext.Current.Session("Magazyn")
        cm.Parameters.Add(param333)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            If IsDBNull(param1.Value) Then
                lInfo.Text = ""
            Else
                lInfo.Text = param1.Value
            End If
        End Try

        ' A DBNull basket id becomes 0, which the caller's "> 0" check reads as no basket found.
        If IsDBNull(param2.Value) Then
            Return 0
        Else
            Return CDec(param2.Value)
        End If

    End Function

    ''' <summary>
    ''' Rebinds a basket to a session id. Login calls it after saving a new session row, or after
    ''' finding an unconfirmed basket, so that later look-ups by session id find the basket.
    ''' </summary>
    Protected Sub UpdateKoszykIdSesji(ByVal idKoszyka As Decimal, ByVal idSesji As String)
        Dim cn As SqlConnection = Conn
        Dim cm As SqlCommand
        cm = New SqlCommand("SH_UpdateKoszykIdSesji", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim param As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param.Value = idKoszyka
        cm.Parameters.Add(param)

        Dim param1 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Value = idSesji
        cm.Parameters.Add(param1)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Asks SH_IfIstniejeZalogowanyUser whether the user already has a logged-in session. It
    ''' returns the output message, or "" for DBNull, and the caller treats a non-empty value as an
    ''' existing session.
    ''' </summary>
    Protected Function SprawdzenieSesjiUzytkownika(ByVal idUzytkownika As Decimal) As String
        Dim cn As SqlConnection = Conn
        Dim cm As New SqlCommand("SH_IfIstniejeZalogowanyUser", cn)
        cm.CommandType = CommandType.StoredProcedure

        Dim param As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param.Value = idUzytkownika
        cm.Parameters.Add(param)

        Dim param1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param1.Direction = ParameterDirection.Output
        cm.Parameters.Add(param1)

        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

        If IsDBNull(param1.Value) Then Return ("") Else Return (param1.Value)
    End Function

End Class
