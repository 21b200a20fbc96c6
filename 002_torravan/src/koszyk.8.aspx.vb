' Logs a user in from a page's login button and moves any basket in the ASP.NET session over to
' that user. Login runs one stored procedure and returns either an empty list or a 25-item
' ArrayList whose positions the handler reads by index. An empty list gives message 11, a blocked
' flag of "TAK" gives message 12, group id 1 takes the admin path, and any other group takes the
' customer path. Both login paths look up an existing session record with
' SprawdzenieSesjiUzytkownika, delete it with UsunSesjeUsera when found, and write a new one with
' ZapiszSesje, keeping its id under "idSesji". Each database helper opens the connection from
' Conn, runs one stored procedure, closes the connection in a Finally block and only then reads
' the output parameters.
Imports System.Data.SqlClient
Imports System.Web

Partial Public Class koszyk
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Stores results in the session under fixed keys. Later steps read them back, including
    ''' AktualizacjaCenWKoszyku and OdczytIdNiepotwKoszyka, so the keys are set before those calls.
    ''' Session keys are matched case-insensitively, so "idUzytkownika" and "IdUzytkownika" are the
    ''' same entry.
    ''' </summary>
    Protected Sub bZaloguj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZaloguj.Click
        ' Redirect with a single argument ends the response, so a request that opens a new session
        ' never reaches the credential check.
        If HttpContext.Current.Session.IsNewSession = True Then
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If
        ' The indexes used below must match the order of the Add calls at the end of Login;
        ' inserting an item there shifts every later index.
        Dim ListaWynikow As ArrayList = Login(tbLogin.Text, tbHaslo.Text)
        Dim iRozmiar As Integer = ListaWynikow.Count
        ' Sent to the shop page as the k query value. It stays 0 unless an unconfirmed basket is
        ' found, which sets it to 8.
        Dim komunikat As Decimal = 0

        ' The count check must come first, because indexing an empty list throws. The blocked
        ' check then runs before the group check, so a blocked account of any group is stopped
        ' here.
        If iRozmiar = 0 Then
            'bledny login lub haslo
            ZaladujKomunikat(11)

        ElseIf ListaWynikow(8) = "TAK" Then  'zablokowany
            ' Message 12 is shown and no session key is written, so the user stays logged out.
            ZaladujKomunikat(12)

        ElseIf ListaWynikow(1) = 1 Then
            ' Returns the procedure's message, or "" when it is null. A non-empty value is taken
            ' to mean that a session record already exists for this user.
            Dim czyZalogowanyUzytkownik As String = SprawdzenieSesjiUzytkownika(ListaWynikow(0))
            If czyZalogowanyUzytkownik <> "" Then
                'user jest juz zalogowany, wiec usuwamy jego sesje, zalogujemy go ponizej
                UsunSesjeUsera(ListaWynikow(0))
            End If
            'ustawianie sesji
            HttpContext.Current.Session.Add("IdUzytkownika", 1)
            ' Session.Add overwrites an existing key, so logging in again within the same ASP.NET
            ' session replaces these values instead of failing.
            HttpContext.Current.Session.Add("Admin", "TAK")
            HttpContext.Current.Session.Add("CzyProgLojal", "TAK")
            ' Index 21 is the text of the @rodz_prg_lojal output; DBNull becomes "" through
            ' ToString in Login.
            HttpContext.Current.Session.Add("RodzProgLojal", ListaWynikow(21))
            ' The forwarded header is preferred. A missing server variable compares equal to "" in
            ' Visual Basic, so the fallback also covers the case where the header is absent.
            Dim sIpAdres As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If sIpAdres = "" Then
                ' Colons are stripped from the direct address, so an IPv6 loopback "::1" is stored
                ' as "1". The result must fit the 15-character @numer_ip parameter in ZapiszSesje.
                sIpAdres = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            ' A missing key also reads as "", so a session record is written on the first login
            ' within this ASP.NET session, and again when the user's earlier records were removed above.
            If HttpContext.Current.Session("idSesji") = "" OrElse czyZalogowanyUzytkownik <> "" Then
                ' The new record's id comes back from the procedure's @id_sesji output.
                Dim sIdSesja As String = ZapiszSesje(ListaWynikow(0), sIpAdres)
                HttpContext.Current.Session.Add("IP", sIpAdres)
                HttpContext.Current.Session.Add("idSesji", sIdSesja)
            End If
            ' Event code 1 is logged on both login paths, after the session keys are in place.
            DodajZdarzenie(1, "")
            ' Ends the request, so none of the customer-path code runs for an admin.
            HttpContext.Current.Response.Redirect("~/Admin/defaulta.aspx")
        Else
            ' Customers are sent to tech.aspx when Param(32) is "TAK". The admin path above is not
            ' affected by this check. The True argument ends the request before any customer key
            ' is set.
            If Param(32) = "TAK" Then
                HttpContext.Current.Response.Redirect("~/tech.aspx", True)
            End If
            ' Same session-record check as on the admin path, now for the customer's id.
            Dim czyZalogowanyUzytkownik As String = SprawdzenieSesjiUzytkownika(ListaWynikow(0))
            If czyZalogowanyUzytkownik <> "" Then
                'user jest juz zalogowany, wiec usuwamy jego sesje, zalogujemy go ponizej
                UsunSesjeUsera(ListaWynikow(0))
            End If
            'ustawianie sesji
            HttpContext.Current.Session.Add("IdUzytkownika", ListaWynikow(0))
            ' Indexes 2 through 12 are the three-character flag outputs of Login, read as strings.
            HttpContext.Current.Session.Add("CzyMagazyny", ListaWynikow(2))
            HttpContext.Current.Session.Add("CzyStany", ListaWynikow(3))
            HttpContext.Current.Session.Add("CzyZamowienia", ListaWynikow(4))
            HttpContext.Current.Session.Add("CzyFaktury", ListaWynikow(5))
            HttpContext.Current.Session.Add("CzyRozrachunki", ListaWynikow(6))
            HttpContext.Current.Session.Add("CzyRabaty", ListaWynikow(7))
            ' Always the value already checked above, so any customer who reaches this line does
            ' not have "TAK" here.
            HttpContext.Current.Session.Add("CzyZablokowany", ListaWynikow(8))
            HttpContext.Current.Session.Add("CzyWszystkieZamowienia", ListaWynikow(9))
            HttpContext.Current.Session.Add("Uzytkownik", ListaWynikow(10))
            ' The warehouse comes from Param(16), not from the login result.
            ' OdczytIdNiepotwKoszyka later passes this key as @id_magazynu.
            HttpContext.Current.Session.Add("Magazyn", Param(16))
            HttpContext.Current.Session.Add("CzyStanRealizacji", ListaWynikow(11))
            HttpContext.Current.Session.Add("CzyGrupyCen", ListaWynikow(12))
            ' A string, and "0" when the procedure returned no client id. AktualizacjaCenWKoszyku
            ' reads it back as "idKlienta".
            HttpContext.Current.Session.Add("IdKlienta", ListaWynikow(13))
            ' Indexes 14 to 16 and 22 are numbers that Login turns into 0 when the procedure
            ' returns null. For example, a null credit limit is stored here as 0.
            HttpContext.Current.Session.Add("RabatKontr", ListaWynikow(14))
            HttpContext.Current.Session.Add("LimitKupiecki", ListaWynikow(15))
            HttpContext.Current.Session.Add("Zadluzenie", ListaWynikow(16))
            HttpContext.Current.Session.Add("CzyCeny", ListaWynikow(17))
            HttpContext.Current.Session.Add("CzyWz", ListaWynikow(18))
            HttpContext.Current.Session.Add("CzyPokazywacRabat", ListaWynikow(19))
            ' Indexes 20 and 21 are strings, "" when null. They replace the fixed "TAK" the admin
            ' path writes for the same keys.
            HttpContext.Current.Session.Add("CzyProgLojal", ListaWynikow(20))
            HttpContext.Current.Session.Add("RodzProgLojal", ListaWynikow(21))
            HttpContext.Current.Session.Add("IlPunktowLojal", ListaWynikow(22))
            HttpContext.Current.Session.Add("CzyBlokowacSprzedaz", ListaWynikow(23))
            HttpContext.Current.Session.Add("CzyPromo", ListaWynikow(24))

            ' Same IP selection as on the admin path.
            Dim sIpAdres As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If sIpAdres = "" Then
                sIpAdres = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            ' A missing "idSesji" key reads as "", so the first login in this ASP.NET session
            ' always writes a record.
            If HttpContext.Current.Session("idSesji") = "" OrElse czyZalogowanyUzytkownik <> "" Then
                Dim sIdSesja As String = ZapiszSesje(ListaWynikow(0), sIpAdres)
                HttpContext.Current.Session.Add("IP", sIpAdres)
                HttpContext.Current.Session.Add("idSesji", sIdSesja)
                ' The basket hand-over below matches by session id, so the basket moves to the new row.
                If HttpContext.Current.Session("idKoszyka") > 0 Then UpdateKoszykIdSesji(HttpContext.Current.Session("idKoszyka"), sIdSesja)
            End If
            ' Logged after the session record exists, so it runs whether or not a new record was
            ' written.
            DodajZdarzenie(1, "")
            'odczytanie id niepotwierdzonego koszyka aktualnego usera - ktory z usera nie zostal potwierdzony - jest na stronie
            If HttpContext.Current.Session("idKoszyka") > 0 Then
                ' A non-empty result means the procedure reported an unconfirmed basket for this
                ' user. The same text is also put into lInfo.
                Dim czyNiepotwierdzonyKoszyk As String = OdczytIdNiepotwKoszyka(HttpContext.Current.Session("idUzytkownika"))
                If czyNiepotwierdzonyKoszyk <> "" Then
                    ' Sent to the shop page as k=8, with event 11 logged alongside.
                    komunikat = 8
                    DodajZdarzenie(11, "")
                End If
                ' The basket owner is set before repricing, and repricing uses the client id,
                ' promo, price-group and discount keys stored above.
                AktualizujIdUzytkownikaKoszyk()
                ' Reprices the session's basket with this customer's terms.
                AktualizacjaCenWKoszyku()
            Else   'gdy koszyk ma id=0 i user jest zalogowany wczesniej - to gdy mam w koszyku pozycje - a jest niezalogowany
                ' Returns a basket id as a number; any value above 0 is a basket left by this user
                ' that is not in the current session.
                Dim czyNiepotwierdzonyKoszyk As Decimal = OdczytIdNiepotwKoszyka2(HttpContext.Current.Session("idUzytkownika"))
                If czyNiepotwierdzonyKoszyk > 0 Then
                    ' The found basket is moved to the session record written above, so it follows
                    ' this login.
                    UpdateKoszykIdSesji(czyNiepotwierdzonyKoszyk, HttpContext.Current.Session("idSesji"))
                    ' Must be stored before AktualizacjaCenWKoszyku, which reads the basket id
                    ' from the session.
                    HttpContext.Current.Session.Add("idKoszyka", czyNiepotwierdzonyKoszyk)
                    DodajZdarzenie(10, "")
                    AktualizacjaCenWKoszyku()
                    ' Ends the request on the basket page with k=9, so the shop redirect below is
                    ' skipped.
                    HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx?k=9")
                End If
            End If
            lUzytkownik.Text = HttpContext.Current.Session("Uzytkownik")
            mv.SetActiveView(vZalogowany)
            ' A Decimal 0 concatenates as "0", so the usual target is sklep.aspx?k=0, or k=8 when
            ' an unconfirmed basket was found.
            HttpContext.Current.Response.Redirect("~/sklep.aspx?k=" & komunikat)
        End If
    End Sub


    ''' <summary>
    ''' Runs SH_LogowanieUzytkownika with the warehouse database name, the login, the password and
    ''' Param(42), then gathers 25 output parameters into a list in a fixed order. A null user id is
    ''' the only case that gives an empty list, which the handler treats as a wrong login or
    ''' password.
    ''' </summary>
    Public Function Login(ByVal sLogin As String, ByVal sHaslo As String) As ArrayList
        Dim MyCBaza As SqlConnection = Conn
        Dim myCommand As New SqlCommand("SH_LogowanieUzytkownika", MyCBaza)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim param0 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param0.Value = bazamag
        myCommand.Parameters.Add(param0)

        Dim param1 As New SqlParameter("@login", SqlDbType.VarChar, 50)
        param1.Value = sLogin
        myCommand.Parameters.Add(param1)

        Dim param2 As New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        param2.Value = sHaslo
        myCommand.Parameters.Add(param2)

        Dim param3 As New SqlParameter("@czy_rabat_na_zam", SqlDbType.VarChar, 50)
        ' Param(42) goes in as @czy_rabat_na_zam. This is the only input not typed in by the user.
        param3.Value = Param(42)
        myCommand.Parameters.Add(param3)

        Dim paramo0 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paramo0.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo0)

        Dim paramo1 As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        paramo1.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo1)

        Dim paramo2 As New SqlParameter("@id_grupy", SqlDbType.Decimal, 9)
        paramo2.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo2)

        Dim paramo3 As New SqlParameter("@czy_magazyny", SqlDbType.VarChar, 3)
        paramo3.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo3)

        Dim paramo4 As New SqlParameter("@czy_stany", SqlDbType.VarChar, 3)
        paramo4.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo4)

        Dim paramo5 As New SqlParameter("@czy_zamowienia", SqlDbType.VarChar, 3)
        paramo5.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo5)

        Dim paramo6 As New SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.VarChar, 3)
        paramo6.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo6)

        Dim paramo7 As New SqlParameter("@czy_faktury", SqlDbType.VarChar, 3)
        paramo7.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo7)

        Dim paramo8 As New SqlParameter("@czy_rozrachunki", SqlDbType.VarChar, 3)
        paramo8.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo8)

        Dim paramo9 As New SqlParameter("@czy_rabaty", SqlDbType.VarChar, 3)
        paramo9.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo9)

        Dim paramo10 As New SqlParameter("@czy_zablokowany", SqlDbType.VarChar, 3)
        paramo10.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo10)

        Dim paramo11 As New SqlParameter("@czy_stan_realizacji", SqlDbType.VarChar, 3)
        paramo11.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo11)

        Dim paramo12 As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        paramo12.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo12)

        Dim paramo13 As New SqlParameter("@czy_ceny", SqlDbType.VarChar, 3)
        paramo13.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo13)

        Dim paramo14 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 9)
        paramo14.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo14)

        ' Scale 2 keeps two decimal places on the returned amounts, and the same applies to the
        ' next two money outputs.
        Dim paramo15 As New SqlParameter("@zadluzenie", SqlDbType.Decimal, 14)
        paramo15.Direction = ParameterDirection.Output
        paramo15.Scale = 2
        myCommand.Parameters.Add(paramo15)

        Dim paramo16 As New SqlParameter("@limit_kupiecki", SqlDbType.Decimal, 14)
        paramo16.Direction = ParameterDirection.Output
        paramo16.Scale = 2
        myCommand.Parameters.Add(paramo16)

        Dim paramo17 As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        paramo17.Direction = ParameterDirection.Output
        paramo17.Scale = 2
        myCommand.Parameters.Add(paramo17)

        Dim paramo18 As New SqlParameter("@czy_wz", SqlDbType.VarChar, 3)
        paramo18.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo18)

        Dim paramo19 As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.VarChar, 3)
        paramo19.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo19)

        Dim paramo20 As New SqlParameter("@czy_program_lojal", SqlDbType.VarChar, 50)
        paramo20.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo20)

        Dim paramo21 As New SqlParameter("@rodz_prg_lojal", SqlDbType.VarChar, 200)
        paramo21.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo21)

        ' An Int output; null becomes 0 below.
        Dim paramo22 As New SqlParameter("@kontr_lojal_pkt", SqlDbType.Int, 14)
        paramo22.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo22)

        Dim paramo23 As New SqlParameter("@czy_blokada_sprzedazy", SqlDbType.VarChar, 3)
        paramo23.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo23)

        Dim paramo24 As New SqlParameter("@czy_promo", SqlDbType.VarChar, 3)
        paramo24.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(paramo24)


        ' The connection is closed even when the procedure throws, and the exception still reaches
        ' the handler. Output values are read only after the call has finished.
        Try
            MyCBaza.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If MyCBaza.State = ConnectionState.Open Then
                MyCBaza.Close()
            End If
        End Try

        Dim ListaWynikow As New ArrayList()
        ' A null user id ends the method here, and none of the other outputs are read.
        If IsDBNull(paramo0.Value) Then
            Return ListaWynikow
        Else
            Dim readiUzytkownika As Integer = Convert.ToInt32(paramo0.Value)
            Dim readiGrupy As Integer
            ' A null group id is not turned into 1, so such a user is never treated as an admin.
            If IsDBNull(paramo2.Value) Then
                ' Nothing makes this 0, so a user with no group takes the customer path in the
                ' handler.
                readiGrupy = Nothing
            Else
                readiGrupy = Convert.ToInt32(paramo2.Value)
            End If
            Dim readCzyMagazyny As String = paramo3.Value
            Dim readCzyStany As String = paramo4.Value
            Dim readCzyZamowienia As String = paramo5.Value
            Dim readCzyFaktury As String = paramo7.Value
            Dim readCzyRozrachunki As String = paramo8.Value
            Dim readCzyBlokowacSprzedaz As String = paramo23.Value
            Dim readCzyRabaty As String = paramo9.Value
            Dim readCzyZablokowany As String = paramo10.Value
            Dim readCzyWszystkieZam As String = paramo6.Value
            Dim readUzytkownik As String = paramo1.Value
            Dim readStanRealizacji As String = paramo11.Value
            Dim readCzyGrupyCen As String = paramo12.Value
            Dim readCzyCeny As String = paramo13.Value
            Dim czyWz As String = paramo18.Value
            Dim CzyPokazywacRabat As String = paramo19.Value

            ' Nothing assigned to a Decimal or Integer gives 0. A null discount, limit, debt or
            ' points value therefore enters the list as 0, not as DBNull.
            Dim readrabatKontr As Decimal
            If IsDBNull(paramo17.Value) Then
                readrabatKontr = Nothing
            Else
                readrabatKontr = paramo17.Value
            End If

            ' The client id is kept as text, with "0" standing for none.
            Dim readIdKlienta As String
            If IsDBNull(paramo14.Value) Then
                readIdKlienta = "0"
            Else
                readIdKlienta = paramo14.Value
            End If

            Dim readLimit_kupiecki As Decimal
            If IsDBNull(paramo16.Value) Then
                readLimit_kupiecki = Nothing
            Else
                readLimit_kupiecki = paramo16.Value
            End If

            Dim readZadluzenie As Decimal
            If IsDBNull(paramo15.Value) Then
                readZadluzenie = Nothing
            Else
                readZadluzenie = paramo15.Value
            End If

            Dim readIlPunktowLojal As Integer
            If IsDBNull(paramo22.Value) Then
                readIlPunktowLojal = Nothing
            Else
                readIlPunktowLojal = paramo22.Value
            End If

            Dim czyPromo As String
            ' A null promo flag becomes "", which the repricing call passes on unchanged.
            If IsDBNull(paramo24.Value) Then
                czyPromo = ""
            Else
                czyPromo = paramo24.Value
            End If

            ' The position of each Add is its index in the handler. For example, the blocked flag
            ' is the ninth Add, so the handler reads it as ListaWynikow(8).
            ListaWynikow.Add(readiUzytkownika)  '0
            ListaWynikow.Add(readiGrupy)
            ListaWynikow.Add(readCzyMagazyny)  'id=2
            ListaWynikow.Add(readCzyStany)
            ListaWynikow.Add(readCzyZamowienia)
            ListaWynikow.Add(readCzyFaktury)
            ListaWynikow.Add(readCzyRozrachunki)
            ListaWynikow.Add(readCzyRabaty)
            ListaWynikow.Add(readCzyZablokowany)
            ListaWynikow.Add(readCzyWszystkieZam) 'id=9
            ListaWynikow.Add(readUzytkownik)
            ListaWynikow.Add(readStanRealizacji)
            ListaWynikow.Add(readCzyGrupyCen)
            ListaWynikow.Add(readIdKlienta) 'id=13
            ListaWynikow.Add(readrabatKontr)
            ListaWynikow.Add(readLimit_kupiecki)
            ListaWynikow.Add(readZadluzenie)
            ListaWynikow.Add(readCzyCeny)
            ListaWynikow.Add(czyWz)
            ListaWynikow.Add(CzyPokazywacRabat)
            ' DBNull.ToString returns "", so these two outputs never enter the list as DBNull.
            ListaWynikow.Add(paramo20.Value.ToString)
            ListaWynikow.Add(paramo21.Value.ToString)  'id=21
            ListaWynikow.Add(readIlPunktowLojal)
            ListaWynikow.Add(readCzyBlokowacSprzedaz)
            ListaWynikow.Add(czyPromo)

            Return ListaWynikow
        End If
    End Function

    Protected Function SprawdzenieSesjiUzytkownika(ByVal idUzytkownika As Decimal) As String
        Dim MyCBaza As SqlConnection = Conn

        Dim myCommand As New SqlCommand("SH_IfIstniejeZalogowanyUser", MyCBaza)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim param0 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param0.Value = idUzytkownika
        myCommand.Parameters.Add(param0)

        Dim param1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param1.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(param1)

        Try
            MyCBaza.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If MyCBaza.State = ConnectionState.Open Then
                MyCBaza.Close()
            End If
        End Try

        Dim resultkomunikat As String
        If IsDBNull(param1.Value) Then
            resultkomunikat = ""
        Else
            resultkomunikat = param1.Value
        End If
        Return resultkomunikat
    End Function

    ''' <summary>
    ''' Removes the stored session records of one user. The handler calls it only when
    ''' SprawdzenieSesjiUzytkownika reported one, and before ZapiszSesje writes the replacement.
    ''' </summary>
    Private Sub UsunSesjeUsera(ByVal idUzytkownika As Integer)
        Dim MyCBaza As SqlConnection = Conn

        Dim myCommand As New SqlCommand("RT_DeleteSesjaUser", MyCBaza)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim param0 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 18)
        param0.Value = idUzytkownika
        myCommand.Parameters.Add(param0)

        Try
            MyCBaza.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If MyCBaza.State = ConnectionState.Open Then
                MyCBaza.Close()
            End If
        End Try
    End Sub

    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        Dim MyCBaza As SqlConnection = Conn

        Dim myCommand As New SqlCommand("SH_InsertSesja", MyCBaza)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim param0 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        If idUzytkownika > 0 Then
            param0.Value = idUzytkownika
        Else
            param0.Value = DBNull.Value
        End If
        myCommand.Parameters.Add(param0)

        ' The parameter size is 15, so a longer value, such as a forwarded header that lists
        ' several addresses, is cut to its first 15 characters.
        Dim param1 As New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        param1.Value = IP
        myCommand.Parameters.Add(param1)

        Dim param2 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param2.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(param2)

        Try
            MyCBaza.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If MyCBaza.State = ConnectionState.Open Then
                MyCBaza.Close()
            End If
        End Try

        Dim resultSesja As String = param2.Value
        Return resultSesja
    End Function

    ''' <summary>
    ''' Besides returning the message, it writes the same text into lInfo, or clears the label when
    ''' the output is null. The basket id and warehouse are read from the session, so "Magazyn" must
    ''' be set before this call.
    ''' </summary>
    Protected Function OdczytIdNiepotwKoszyka(ByVal idUzytkownika As Decimal) As String
        'porownujemy czy user ma niepotwierdzony koszyk: jesli tak to zwraca id koszyka, jesli nie to zwraca ""
        'jesli jest niepotw. koszyk to nie jesteśmy na stronie Zamowienie.aspx
        Dim MyCBaza As SqlConnection = Conn
        Dim myCommand As New SqlCommand("SH_SelectKoszykNiepotwUser", MyCBaza)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim param0 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param0.Value = idUzytkownika
        myCommand.Parameters.Add(param0)

        Dim param1 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' The handler calls this only when this key is above 0.
        param1.Value = HttpContext.Current.Session("idKoszyka")
        myCommand.Parameters.Add(param1)

        Dim param2 As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        param2.Value = HttpContext.Current.Session("Magazyn")
        myCommand.Parameters.Add(param2)

        Dim param3 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param3.Direction = ParameterDirection.Output
        myCommand.Parameters.Add(param3)

        Try
            MyCBaza.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If MyCBaza.State = ConnectionState.Open Then
                MyCBaza.Close()
            End If
            If IsDBNull(param3.Value) Then
                lInfo.Text = ""
            Else
                lInfo.Text = param3.Value
            End If
        End Try

        Dim resultkomunikat As String
        If IsDBNull(param3.Value) Then
            resultkomunikat = ""
        Else
            resultkomunikat = param3.Value
        End If
        Return resultkomunikat
    End Function

    ''' <summary>
    ''' Reprices the positions of the session's basket from six values: the basket id, the warehouse
    ''' database name and four customer keys set by the handler. It returns nothing, and any failure
    ''' propagates as an exception.
    ''' </summary>
    Protected Sub AktualizacjaCenWKoszyku()
        Dim MyCBaza As SqlConnection = Conn
        Dim myCommand As New SqlCommand("SH_UpdatePozycjeKoszykaCeny", MyCBaza)
        myCommand.CommandType = CommandType.StoredProcedure

        Dim paramIdKoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        paramIdKoszyka.Value = HttpContext.Current.Session("idKoszyka")
        myCommand.Parameters.Add(paramIdKoszyka)

        Dim paramBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaMag.Value = bazamag
        myCommand.Parameters.Add(paramBazaMag)

        Dim paramIdUzytkownika As New SqlParameter("@id_klienta", SqlDbType.Decimal, 12)
        ' Reads the key stored as "IdKlienta", which holds "0" for a user with no client.
        paramIdUzytkownika.Value = HttpContext.Current.Session("idKlienta")
        myCommand.Parameters.Add(paramIdUzytkownika)

        Dim paramCzyPromo As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing "CzyPromo" key is sent as "" rather than as no value.
        paramCzyPromo.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        myCommand.Parameters.Add(paramCzyPromo)

        Dim paramCzyGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)
        paramCzyGrupyCen.Value = HttpContext.Current.Session("CzyGrupyCen")
        myCommand.Parameters.Add(paramCzyGrupyCen)

        Dim paramRabatKontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 14)
        paramRabatKontr.Scale = 2
        paramRabatKontr.Value = HttpContext.Current.Session("RabatKontr")
        ' Precision 18 with scale 2 lets the discount carry up to 16 digits before the decimal
        ' point.
        paramRabatKontr.Precision = 18
        myCommand.Parameters.Add(paramRabatKontr)

        ' Allows the procedure 300 seconds instead of the default 30 before the call times out.
        myCommand.CommandTimeout = 300
        Try
            MyCBaza.Open()
            myCommand.ExecuteNonQuery()
        Finally
            If MyCBaza.State = ConnectionState.Open Then
                MyCBaza.Close()
            End If
        End Try
    End Sub

End Class
