''' <summary>
''' Customers, the B2B page, the technical page and the admin sign in and out, with
''' the default accounts of the shop database script. Settings changed here are restored.
''' </summary>
<Collection("site")>
Public Class SignInTests

    ''' <summary>
    ''' Default customer account of the database script. The tests show it signs in as user 2, whose
    ''' open sessions OtwarteSesje counts.
    ''' </summary>
    Private Const Klient As String = "klient@budmax.example"
    Private Const HasloKlienta As String = "Klient123"

    Private Shared Function Sciezka(adres As String) As String
        Return New Uri(New Uri(Site.Adres), adres).PathAndQuery
    End Function

    ''' <summary>
    ''' An open session is a SESJE row of the user with no end date. Tests expect 1 while signed in
    ''' and 0 after sign-out, so a test that signs in also signs out, letting later tests start from
    ''' 0.
    ''' </summary>
    Private Shared Function OtwarteSesje(idUzytkownika As Integer) As Long
        Return CLng(Site.Sql("SELECT COUNT(*) FROM SESJE WHERE ID_UZYTKOWNIKA=@u AND DATA_ZAKONCZENIA IS NULL", New SqlParameter("@u", idUzytkownika)))
    End Function

    <Fact>
    Public Sub CustomerSignsInOnLoginPageAndOut()
        Dim s As New Site()
        ' Events are counted before signing in, because earlier tests leave their own rows. The
        ' last assert expects exactly this count plus two.
        Dim zdarzenia = CLng(Site.Sql("SELECT COUNT(*) FROM ZDARZENIA WHERE ID_UZYTKOWNIKA=2 AND ID_DEFINICJI_ZDARZENIA IN (1, 2)"))
        ' Without a page, Zaloguj posts the form of /login.aspx. Redirects are not followed, so
        ' the answer's Location can be checked as it is.
        Dim odp = s.Zaloguj(Klient, HasloKlienta)
        Assert.Equal("/sklep.aspx?k=0", Sciezka(odp.Przekierowanie))
        Assert.Equal(1L, OtwarteSesje(2))
        ' The master page shows the signed-in customer's menu and sign-out link.
        Dim strona = s.Pobierz("/b2b.aspx").Tresc
        Assert.Contains("Moje konto", strona)
        Assert.Contains("Wyloguj", strona)
        ' A customer gets no admin page.
        Assert.Equal("/sklep.aspx", Sciezka(s.Pobierz("/Admin/defaulta.aspx").Przekierowanie))
        ' Sign-out is raised by posting the control's unique name as __EVENTTARGET with the page's
        ' hidden fields. On this master it is lbZaloguj; the admin master uses lbWyloguj.
        Assert.Equal("/default.aspx", Sciezka(s.Postback("/b2b.aspx", s.Pobierz("/b2b.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbZaloguj").Przekierowanie))
        Assert.Equal(0L, OtwarteSesje(2))
        ' Sign-in (1) and sign-out (2) are recorded as events.
        Assert.Equal(zdarzenia + 2, CLng(Site.Sql("SELECT COUNT(*) FROM ZDARZENIA WHERE ID_UZYTKOWNIKA=2 AND ID_DEFINICJI_ZDARZENIA IN (1, 2)")))
    End Sub

    <Fact>
    Public Sub WrongPasswordOrBlockedAccountGivesPageMessage()
        ' The password is compared case-sensitively.
        Dim odp = New Site().Zaloguj(Klient, HasloKlienta.ToLower())
        ' A failed sign-in answers 200 and shows the message on the same page instead of
        ' redirecting.
        Assert.Equal(200, odp.Status)
        Assert.Contains("Nieprawidłowe dane logowania", odp.Tresc)
        ' An empty login and password get the same message as a wrong password.
        Assert.Contains("Nieprawidłowe dane logowania", New Site().Zaloguj("", "").Tresc)
        Try
            ' The account is blocked directly in the database. Finally unblocks user 2 even if an
            ' assert fails, since every other test signs the same account in.
            Site.Sql("UPDATE UZYTKOWNICY SET CZY_ZABLOKOWANY='TAK' WHERE ID_UZYTKOWNIKA=2")
            odp = New Site().Zaloguj(Klient, HasloKlienta)
            Assert.Equal(200, odp.Status)
            Assert.Contains("Twoje konto jest zablokowane", odp.Tresc)
            ' A blocked account writes no session row.
            Assert.Equal(0L, OtwarteSesje(2))
        Finally
            Site.Sql("UPDATE UZYTKOWNICY SET CZY_ZABLOKOWANY='NIE' WHERE ID_UZYTKOWNIKA=2")
        End Try
    End Sub

    <Fact>
    Public Sub SecondSignInOfSameUserEndsFirstSession()
        ' Each Site has its own cookie container, so these act as two separate browsers.
        Dim pierwsza As New Site(), druga As New Site()
        pierwsza.Zaloguj(Klient, HasloKlienta)
        Assert.Equal(200, pierwsza.Pobierz("/b2b.aspx").Status)
        druga.Zaloguj(Klient, HasloKlienta)
        Assert.Equal(1L, OtwarteSesje(2))
        ' The second sign-in ended the first session. The first browser's next request is
        ' therefore redirected to /Info/info.aspx?id=41 instead of getting the page.
        Assert.Equal("/Info/info.aspx?id=41", Sciezka(pierwsza.Pobierz("/b2b.aspx").Przekierowanie))
        Assert.Contains("Wyloguj", druga.Pobierz("/b2b.aspx").Tresc)
        ' Signs out the surviving session so the account has no open session for later tests.
        druga.Postback("/b2b.aspx", druga.Pobierz("/b2b.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbZaloguj")
    End Sub

    <Fact>
    Public Sub SecondSignInInSameBrowserKeepsOneSessionAndNoAdminRights()
        ' Signing in again ends the user's open session, so a new session row must be written.
        For Each strona In {"/b2b.aspx", "/login.aspx"}
            Dim s As New Site()
            s.Zaloguj(Klient, HasloKlienta, strona)
            s.Zaloguj(Klient, HasloKlienta, strona)
            Assert.Equal(200, s.Pobierz("/b2b.aspx").Status)
            Assert.Equal(1L, OtwarteSesje(2))
            s.Postback("/b2b.aspx", s.Pobierz("/b2b.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbZaloguj")
        Next
        ' The shop hides its form once signed in, so the second sign-in comes from a tab opened before.
        Dim t As New Site()
        ' The shop page is fetched while still signed out, so its form is present. Its hidden
        ' fields are posted back below after the first sign-in, as a tab opened earlier would.
        Dim sklep = t.Pobierz("/sklep.aspx").Tresc
        t.Zaloguj(Klient, HasloKlienta)
        t.Postback("/sklep.aspx", sklep, "ctl00$ContentDane$tbLogin", Klient, "ctl00$ContentDane$tbHaslo", HasloKlienta, "ctl00$ContentDane$bZaloguj", "Zaloguj")
        Assert.Equal(200, t.Pobierz("/b2b.aspx").Status)
        Assert.Equal(1L, OtwarteSesje(2))
        t.Postback("/b2b.aspx", t.Pobierz("/b2b.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbZaloguj")
        ' A customer signing in after the admin in the same browser gets no admin page.
        Dim a = Site.Administrator()
        a.Zaloguj(Klient, HasloKlienta)
        Assert.Equal("/sklep.aspx", Sciezka(a.Pobierz("/Admin/defaulta.aspx").Przekierowanie))
        a.Postback("/b2b.aspx", a.Pobierz("/b2b.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbZaloguj")
    End Sub

    <Fact>
    Public Sub ShopForSignedInUsersOnlySendsGuestToB2BPage()
        Try
            ' Parameters are read at application start, so each change is followed by a restart.
            ' Finally puts back NIE and restarts again even if an assert fails.
            Site.UstawParametr(8, "TAK")
            Site.Restartuj()
            Dim s As New Site()
            Assert.Equal("/b2b.aspx", Sciezka(s.Pobierz("/default.aspx").Przekierowanie))
            ' With this setting a guest asking for the shop is redirected to /default.aspx, which
            ' in turn sends it to /b2b.aspx.
            Assert.Equal("/default.aspx", Sciezka(s.Pobierz("/sklep.aspx").Przekierowanie))
            Dim b2b = s.Pobierz("/b2b.aspx").Tresc
            Assert.Contains("tylko dla zarejestrowanych klientów", b2b)
            ' The B2B page refers to ../b2b.html, which must itself be served (checked next).
            Assert.Contains("src=""../b2b.html""", b2b)
            Assert.Equal(200, s.Pobierz("/b2b.html").Status)
            ' A wrong password on the B2B page's form gives the same message as on the login page.
            Assert.Contains("Nieprawidłowe dane logowania", s.Zaloguj(Klient, "zle", "/b2b.aspx").Tresc)
            Assert.Equal("/sklep.aspx?k=0", Sciezka(s.Zaloguj(Klient, HasloKlienta, "/b2b.aspx").Przekierowanie))
            s.Postback("/b2b.aspx", s.Pobierz("/b2b.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbZaloguj")
        Finally
            Site.UstawParametr(8, "NIE")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub TechnicalModeShowsMessageAndLetsOnlyAdminIn()
        Try
            ' Same setting-and-restart pattern as the guest-only test, here for parameter 32.
            Site.UstawParametr(32, "TAK")
            Site.Restartuj()
            Dim s As New Site()
            Assert.Equal("/tech.aspx", Sciezka(s.Pobierz("/default.aspx").Przekierowanie))
            Dim tech = s.Pobierz("/tech.aspx").Tresc
            Assert.Contains("Trwa przerwa techniczna", tech)
            Assert.Contains("src=""tech.html""", tech)
            Assert.Equal(200, s.Pobierz("/tech.html").Status)
            ' A customer stays on the technical page.
            Dim odp = s.Zaloguj(Klient, HasloKlienta, "/tech.aspx")
            Assert.Equal(200, odp.Status)
            Assert.Equal(0L, OtwarteSesje(2))
            ' The admin signs in through the technical page's form and is sent on to the admin
            ' start page.
            Assert.Equal("/Admin/defaulta.aspx", Sciezka(s.Zaloguj("admin", "Admin123", "/tech.aspx").Przekierowanie))
            Assert.Equal(200, s.Pobierz("/Admin/defaulta.aspx").Status)
            ' The admin master's sign-out control is lbWyloguj.
            s.Postback("/Admin/defaulta.aspx", s.Pobierz("/Admin/defaulta.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbWyloguj")
        Finally
            Site.UstawParametr(32, "NIE")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub AdminSignsInToAdminMasterAndOut()
        Dim s As New Site()
        Assert.Equal("/Admin/defaulta.aspx", Sciezka(s.Zaloguj("admin", "Admin123").Przekierowanie))
        Dim strona = s.Pobierz("/Admin/defaulta.aspx").Tresc
        ' Texts expected on the admin start page: a version label, the last replication, the
        ' session counter and a link to the users page.
        Assert.Contains(">2014.1.1<", strona)
        Assert.Contains("Ostatnia replikacja", strona)
        Assert.Contains("Licznik sesji [wszystkie: ", strona)
        Assert.Contains("uzytkownicy.aspx", strona)
        ' The admin is user 1.
        Assert.Equal(1L, OtwarteSesje(1))
        Assert.Equal("/default.aspx", Sciezka(s.Postback("/Admin/defaulta.aspx", s.Pobierz("/Admin/defaulta.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentLogin$lbWyloguj").Przekierowanie))
        Assert.Equal(0L, OtwarteSesje(1))
        ' The ended session leaves the admin pages.
        Assert.NotEqual(200, s.Pobierz("/Admin/defaulta.aspx").Status)
    End Sub

    <Fact>
    Public Sub SignInGivesClientGroupSettingsDiscountAndSalesBlock()
        ' Calls SH_LogowanieUzytkownika directly with the customer's credentials. The eight
        ' outputs are VarChar(50), so numbers come back as text and are read with ToString or
        ' CDec. Skip(3) drops the three inputs, and each key is an output's name without "@".
        Dim Wywolaj = Function(rabatNaZam As String) As Dictionary(Of String, Object)
                          Dim wyj = {"id_uzytkownika", "id_grupy", "id_klienta", "czy_grupy_cen", "czy_pokazywac_rabat", "rabat_kontr", "czy_blokada_sprzedazy", "czy_promo"}
                          Dim pars As New List(Of SqlParameter) From {
                              New SqlParameter("@login", Klient), New SqlParameter("@haslo", HasloKlienta),
                              New SqlParameter("@czy_rabat_na_zam", rabatNaZam)}
                          For Each n In wyj
                              pars.Add(New SqlParameter("@" & n, SqlDbType.VarChar, 50) With {.Direction = ParameterDirection.Output})
                          Next
                          Site.Sql("SH_LogowanieUzytkownika", pars.ToArray())
                          Return pars.Skip(3).ToDictionary(Function(p) p.ParameterName.Substring(1), Function(p) p.Value)
                      End Function
        Try
            ' The client's discount is set to 5. With @czy_rabat_na_zam NIE, rabat_kontr still
            ' comes back 0; with TAK it comes back 5.
            Site.Sql("UPDATE KLIENCI SET RABAT=5 WHERE ID_KLIENTA=1")
            Dim w = Wywolaj("NIE")
            Assert.Equal("2", w("id_uzytkownika").ToString())
            Assert.Equal("2", w("id_grupy").ToString())
            Assert.Equal("1", w("id_klienta").ToString())
            Assert.Equal("TAK", w("czy_grupy_cen"))
            Assert.Equal("TAK", w("czy_pokazywac_rabat"))
            Assert.Equal(0D, CDec(w("rabat_kontr")))
            Assert.Equal("NIE", w("czy_blokada_sprzedazy"))
            ' Group prices: promotions only as parameter 41 says (NIE by default).
            Assert.Equal("NIE", w("czy_promo"))
            Assert.Equal(5D, CDec(Wywolaj("TAK")("rabat_kontr")))
            ' The contractor blocked in the warehouse blocks the client's sales.
            Site.Sql("UPDATE MAG_KONTRAHENT SET CZY_ZABLOKOWANY=1 WHERE ID_KONTRAHENTA=2")
            Assert.Equal("TAK", Wywolaj("NIE")("czy_blokada_sprzedazy"))
        Finally
            Site.Sql("UPDATE KLIENCI SET RABAT=0 WHERE ID_KLIENTA=1")
            Site.Sql("UPDATE MAG_KONTRAHENT SET CZY_ZABLOKOWANY=0 WHERE ID_KONTRAHENTA=2")
        End Try
    End Sub

    <Fact>
    Public Sub SessionCounterLeavesOutLocalSessionsWhenAsked()
        ' A UUID from the database gives a session id that does not clash with existing rows. The
        ' second row uses the same id with 'z' appended.
        Dim id = Site.Sql("SELECT UUID()").ToString()
        ' SH_LicznikSesji returns all sessions and active sessions as outputs. The third argument
        ' chooses whether local sessions are counted.
        Dim Licz = Function(lokalne As String) As Decimal()
                       Dim wszystkie As New SqlParameter("@licznik_sesji", SqlDbType.Decimal) With {.Direction = ParameterDirection.Output}
                       Dim aktywne As New SqlParameter("@licznik_sesji_akytwnych", SqlDbType.Decimal) With {.Direction = ParameterDirection.Output}
                       Site.Sql("SH_LicznikSesji", wszystkie, aktywne, New SqlParameter("@czy_sesje_lokalne", lokalne))
                       Return {CDec(wszystkie.Value), CDec(aktywne.Value)}
                   End Function
        Try
            Dim przed = Licz("NIE"), przedWszystkie = Licz("TAK")
            Site.Sql("INSERT INTO SESJE (ID_SESJI, NUMER_IP, DATA_SESJI) VALUES (@id, '127.0.0.1', NOW()), (CONCAT(@id, 'z'), '203.0.113.9', NOW())", New SqlParameter("@id", id))
            Dim po = Licz("NIE")
            Assert.Equal(przed(0) + 1, po(0))
            Assert.Equal(przed(1) + 1, po(1))
            Assert.Equal(przedWszystkie(0) + 2, Licz("TAK")(0))
        Finally
            ' Removes both inserted rows even when an assert fails.
            Site.Sql("DELETE FROM SESJE WHERE ID_SESJI IN (@id, CONCAT(@id, 'z'))", New SqlParameter("@id", id))
        End Try
    End Sub
End Class
