Imports System.Text.RegularExpressions

''' <summary>
''' The reports (Admin/zestawienia.aspx) and the events (Admin/zdarzenia.aspx) for a
''' signed-in admin, against the site the start command runs. The tests add their own old sessions
''' (ids starting a6-) and delete them again, and put the event addresses back.
''' </summary>
<Collection("site")>
Public Class ReportsEventsTests
    ''' <summary>
    ''' Signs in an admin created on demand and drives the reports and events pages by postbacks,
    ''' checking the rendered counts against the database rows behind them. Tests seed their own
    ''' rows marked by an a6-/A6- prefix (sessions, orders, carts) and delete them by that prefix in
    ''' Finally, so the shared database returns to what it held before. A report is opened by
    ''' Raport, which selects it in the dlStatystyki list. Wyslij then posts the returned HTML back
    ''' with extra fields, so each step carries the state of the page before it. Ilosc reads counts
    ''' from the page's labels.
    ''' </summary>
    Const P As String = "ctl00$AdminContent$"
    ''' <summary>
    ''' The admin is created once by Admin() and never deleted; its own sessions are counted in
    ''' report 5.
    ''' </summary>
    Const Login As String = "admin_a6"

    ''' <summary>An admin named Ewa Raportowa, signed in through the shop's login page.</summary>
    Private Shared Function Admin() As Site
        ' The insert runs only when the login is missing, so repeated runs reuse the same user.
        If Site.Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE LOGIN=@l", New SqlParameter("@l", Login)) = 0 Then
            Site.Sql("INSERT INTO UZYTKOWNICY (ID_GRUPY, LOGIN, HASLO, IMIE_U, NAZWISKO_U) VALUES (1, @l, 'Haslo1!', 'Ewa', 'Raportowa')", New SqlParameter("@l", Login))
        End If
        Return Site.Admin(Login)
    End Function

    ''' <summary>A postback with the page's hidden fields and pola; the page decoded.</summary>
    Private Shared Function Wyslij(s As Site, strona As String, html As String, ParamArray pola() As String) As String
        Dim odp = s.Postback(strona, html, pola)
        ' A redirect or error page fails the test here, rather than later in a text search.
        Assert.Equal(200, odp.Status)
        ' Decoding entities lets the assertions search for the page text as it is written.
        Return WebUtility.HtmlDecode(odp.Tresc)
    End Function

    Private Shared Function Raport(s As Site, numer As String) As String
        ' Naming the list in __EVENTTARGET, with the report number as its value, triggers its
        ' postback on a freshly fetched page.
        Return Wyslij(s, "/Admin/zestawienia.aspx", s.Pobierz("/Admin/zestawienia.aspx").Tresc, "__EVENTTARGET", P & "dlStatystyki", P & "dlStatystyki", numer)
    End Function

    Private Shared Function Ilosc(html As String, tekst As String) As Integer
        ' Reads the digits after "tekst: ". A missing label leaves the group empty, and CInt("")
        ' throws, failing the test.
        Return CInt(Regex.Match(html, tekst & ": (\d+)").Groups(1).Value)
    End Function

    Private Shared Sub StareSesje()
        ' Three sessions without a user: a6-1 and a6-3 fall in the same month, a6-1 a day earlier,
        ' and a6-2 two months later. a6-3 has no end time, so it is the one still active; the
        ' history deletion relies on a6-1 being the only ended session before its cut-off.
        Site.Sql("INSERT INTO SESJE (ID_SESJI, ID_UZYTKOWNIKA, NUMER_IP, DATA_SESJI, DATA_ZAKONCZENIA) VALUES " &
                 "('a6-1', NULL, '10.6.0.1', '2001-05-05 10:00', '2001-05-05 11:00'), ('a6-2', NULL, '10.6.0.2', '2001-07-05 10:00', '2001-07-05 11:00'), " &
                 "('a6-3', NULL, '10.6.0.3', '2001-05-06 10:00', NULL)")
    End Sub

    ''' <summary>"Usuń do daty" of a report: first a date that doesn't exist (the page's message), then data.</summary>
    Private Shared Function UsunDoDaty(s As Site, numer As String, pole As String, przycisk As String, data As String) As String
        ' An impossible calendar day is posted first and must give the format message. Only then
        ' is the real date posted on the returned page.
        Dim html = Wyslij(s, "/Admin/zestawienia.aspx", Raport(s, numer), P & pole, "2001.02.30", P & przycisk, "Usuń do daty")
        Assert.Contains("Błędny format daty. (rrrr.MM.dd)", html)
        Return Wyslij(s, "/Admin/zestawienia.aspx", html, P & pole, data, P & przycisk, "Usuń do daty")
    End Function

    ''' <summary>The shop's records of three old orders of Jan Nowak (BUDMAX) for the warehouse's sample orders 1-3.</summary>
    Private Shared Sub StareZamowienia()
        ' These orders use the same timestamps as the old sessions, so the same cut-offs and month
        ' filters apply to them.
        Site.Sql("INSERT INTO ZAMOWIENIA (ID_UZYTKOWNIKA, NUMER, DATA, ID_ZAMOWIENIA_MAG) VALUES " &
                 "(2, 'A6-1/2001', '2001-05-05 10:00', 1), (2, 'A6-2/2001', '2001-07-05 10:00', 2), (2, 'A6-3/2001', '2001-05-06 10:00', 3)")
    End Sub

    <Fact>
    Public Sub OrdersReportShowsTheShopsOrdersWithItsFilters()
        Try
            StareZamowienia()
            Dim s = Admin()
            Dim html = Raport(s, "2")
            Assert.Matches("A6-2/2001</td><td[^>]*>Jan Nowak</td><td[^>]*>BUDMAX</td><td[^>]*>[^<]+</td><td[^>]*>w realizacji<", html)
            Assert.Contains("<option selected=""selected"" value=""wszystkie"">", html)
            ' Setting the panel's ClientState to false opens the filter panel, so its boxes are
            ' read. Prefix, month and status together leave one row, A6-3: A6-2 falls outside the
            ' month, so A6-1 must be the order the status filter drops.
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, P & "cpeFiltrNumeru$ClientState", "false", P & "dlFiltrZam", "numer", P & "tbNumerZam", "A6-",
                          P & "tbData1", "2001.05.01", P & "tbData2", "2001.05.31", P & "dlStatus", "przyjęte", P & "bFiltruj", "Filtruj")
            Assert.Equal(1, Ilosc(html, "Ilość wierszy"))
            Assert.Contains("A6-3/2001", html)
            ' An impossible day in the end date gives the format message instead of a filtered
            ' list.
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, P & "cpeFiltrNumeru$ClientState", "false", P & "tbData2", "2001.05.32", P & "bFiltruj", "Filtruj")
            Assert.Contains("Błędny format daty. (rrrr.MM.dd)", html)
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, P & "bResetuj", "Czyść filtry")
            ' With filters cleared, every order is listed, matching the table's own count.
            Assert.Equal(CInt(Site.Sql("SELECT COUNT(*) FROM ZAMOWIENIA")), Ilosc(html, "Ilość wierszy"))
        Finally
            Site.Sql("DELETE FROM ZAMOWIENIA WHERE NUMER LIKE 'A6-%'")
        End Try
    End Sub

    <Fact>
    Public Sub OrderDeletionsRemoveTheSelectedAndThoseBeforeTheDate()
        Try
            StareZamowienia()
            Dim s = Admin()
            ' A6-3 lies on the cut-off day and survives, so only the earlier A6-1 is removed and
            ' the count is 1.
            Dim html = UsunDoDaty(s, "2", "tbUsunZamowienia", "bUsunZamowienia", "2001.05.06")
            Assert.Contains("Usunięto zamówień: 1", html)
            ' Takes the checkbox name from the row whose number cell is A6-3. The pattern expects
            ' exactly one cell between the checkbox and the number.
            Dim wiersz = Regex.Match(html, "name=""([^""]+cbZamowienia)""[^<]*</td><td>[^<]*</td><td[^>]*>A6-3/2001<").Groups(1).Value
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, wiersz, "on", P & "bUsunZaznaczone", "Usuń zaznaczone")
            ' GROUP_CONCAT of the remaining A6- numbers must be A6-2 alone.
            Assert.Equal("A6-2/2001", Site.Sql("SELECT GROUP_CONCAT(NUMER) FROM ZAMOWIENIA WHERE NUMER LIKE 'A6-%'"))
            Assert.DoesNotContain("A6-3/2001", html)
        Finally
            Site.Sql("DELETE FROM ZAMOWIENIA WHERE NUMER LIKE 'A6-%'")
        End Try
    End Sub

    <Fact>
    Public Sub CartsReportResendsAndAuthorisesAConfirmedOrderIntoTheWarehouse()
        ' A unique a6- session id keeps this test's cart, orders and events apart from other rows.
        ' It is also written to UWAGI, where the warehouse order is later found by it.
        Dim sesja = "a6-" & Guid.NewGuid().ToString("N")
        Dim adres = "zdarzenie7-" & sesja & "@a6.example"
        Try
            ' Event definition 7 gets an address unique to this run, so its notification mail can
            ' be found.
            Site.Sql("UPDATE DEFINICJE_ZDARZEN SET ADRES_EMAIL = @a WHERE ID_DEFINICJI_ZDARZENIA = 7", New SqlParameter("@a", adres))
            Site.Sql("INSERT INTO KOSZYKI (ID_SESJI, ID_UZYTKOWNIKA, ID_MAGAZYNU, STATUS, DATA_ZATWIERDZENIA, ID_SPOSOBU_DOSTAWY, UWAGI, WARTOSC_BRUTTO) VALUES (@s, 2, 1, 'zatwierdzony', NOW(), 1, @s, 36.9)", New SqlParameter("@s", sesja))
            ' One line of 3 pieces at 12.3 gross gives 3 × 12.3 = 36.9, the cart value set above.
            Site.Sql("INSERT INTO POZYCJE_KOSZYKA (ID_KOSZYKA, ID_ARTYKULU, JM, ILOSC, CENA_NETTO, CENA_BRUTTO) SELECT ID_KOSZYKA, 1, 'szt.', 3, 10, 12.3 FROM KOSZYKI WHERE ID_SESJI = @s", New SqlParameter("@s", sesja))
            Dim s = Admin()
            Dim html = Raport(s, "6")
            ' Captures the control prefix of the checkbox in the row that contains the session id.
            ' The tempered pattern never crosses a </tr>.
            Dim wiersz = Regex.Match(html, "name=""([^""]+)\$RowLevelCheckBox""(?:(?!</tr>)[\s\S])*" & sesja).Groups(1).Value
            ' Image buttons post their click as name.x and name.y coordinates; sending both
            ' triggers the resend button.
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, wiersz & "$ibWyslijMail.x", "1", wiersz & "$ibWyslijMail.y", "1")
            Assert.Contains("Żądanie autoryzacji zostało wysłane ponownie", html)
            ' Exactly one customer mail must carry a confirmation link for this session.
            Assert.Single(Site.Maile("klient@budmax.example", "/potwierdzenie.aspx?id=" & sesja))
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, wiersz & "$ibZatwierdzKoszyk.x", "1", wiersz & "$ibZatwierdzKoszyk.y", "1")
            Assert.Contains("Koszyk został autoryzowany", html)
            Dim numer = CStr(Site.Sql("SELECT z.NUMER FROM ZAMOWIENIA z JOIN KOSZYKI k ON k.ID_KOSZYKA = z.ID_KOSZYKA WHERE k.ID_SESJI = @s AND k.STATUS = 'autoryzowany'", New SqlParameter("@s", sesja)))
            Assert.Contains(">" & numer & "</td>", html)
            ' The warehouse order must show contractor 2 and 36.90, the cart's 36.9 with two
            ' decimals.
            Assert.Equal("2|36.90", Site.Sql("SELECT CONCAT(m.ID_KONTRAHENTA, '|', m.WARTOSC_BRUTTO) FROM MAGAZYN.ZAMOWIENIE m WHERE m.NR_ZAMOWIENIA_KLIENTA = @n AND m.UWAGI LIKE @s", New SqlParameter("@n", numer), New SqlParameter("@s", sesja & "%")))
            ' The event-7 mail must list the article with quantity 3, rendered as 3,000.
            Assert.Contains("<td>Młotek ślusarski 500 g</td><td>3,000</td>", Assert.Single(Site.Maile(adres, "autoryzował poniższe zamówienie.")))
        Finally
            ' Cleanup runs children before parents: warehouse lines and orders in both schemas,
            ' joined through the shop order, then the shop order, cart lines, cart and events. The
            ' address of definition 7 is cleared last.
            For Each t In {"MAGAZYN.POZYCJA_ZAMOWIENIA", "MAGAZYN.ZAMOWIENIE", "MAG_POZYCJA_ZAMOWIENIA", "MAG_ZAMOWIENIE"}
                Site.Sql("DELETE x FROM " & t & " x JOIN ZAMOWIENIA z ON z.ID_ZAMOWIENIA_MAG = x.ID_ZAMOWIENIA JOIN KOSZYKI k ON k.ID_KOSZYKA = z.ID_KOSZYKA WHERE k.ID_SESJI = @s", New SqlParameter("@s", sesja))
            Next
            Site.Sql("DELETE z FROM ZAMOWIENIA z JOIN KOSZYKI k ON k.ID_KOSZYKA = z.ID_KOSZYKA WHERE k.ID_SESJI = @s", New SqlParameter("@s", sesja))
            Site.Sql("DELETE p FROM POZYCJE_KOSZYKA p JOIN KOSZYKI k ON k.ID_KOSZYKA = p.ID_KOSZYKA WHERE k.ID_SESJI = @s", New SqlParameter("@s", sesja))
            Site.Sql("DELETE FROM KOSZYKI WHERE ID_SESJI = @s", New SqlParameter("@s", sesja))
            Site.Sql("DELETE FROM ZDARZENIA WHERE ID_SESJI = @s", New SqlParameter("@s", sesja))
            Site.Sql("UPDATE DEFINICJE_ZDARZEN SET ADRES_EMAIL = '' WHERE ID_DEFINICJI_ZDARZENIA = 7")
        End Try
    End Sub

    <Fact>
    Public Sub EventLogListsTheShopsEventsWithItsFilters()
        Dim s = Admin()
        ' The admin's open session is the one Admin() started. Filtered by its id, the log must
        ' hold exactly one sign-in event.
        Dim sesja = CStr(Site.Sql("SELECT s.ID_SESJI FROM SESJE s JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = s.ID_UZYTKOWNIKA WHERE u.LOGIN=@l AND s.DATA_ZAKONCZENIA IS NULL", New SqlParameter("@l", Login)))
        Dim html = WebUtility.HtmlDecode(s.Pobierz("/Admin/zdarzenia.aspx?id=" & sesja).Tresc)
        Assert.Equal(1, Ilosc(html, "Ilość zdarzeń"))
        Assert.Matches(sesja & "</td>.*Logowanie użytkownika</td>", html)
        ' The same session filtered by a logout status must give no rows.
        html = Wyslij(s, "/Admin/zdarzenia.aspx", html, P & "cpeFiltrNumeru$ClientState", "false",
                      P & "dlFiltrZam", "ID_SESJI", P & "tbNumerZam", sesja, P & "dlStatus", "Wylogowanie użytkownika", P & "bFiltruj", "Filtruj")
        Assert.Equal(0, Ilosc(html, "Ilość zdarzeń"))
        html = Wyslij(s, "/Admin/zdarzenia.aspx", html, P & "cpeFiltrNumeru$ClientState", "false", P & "tbData1", "2001.13.40", P & "bFiltruj", "Filtruj")
        Assert.Contains("Błędny format daty. (rrrr.MM.dd)", html)
        ' LIKE wildcards and brackets are searched as typed.
        For Each tekst In {"50%", "[a"}
            ' Each search starts from a freshly fetched page, so no earlier filter is carried into
            ' it.
            Assert.Equal(0, Ilosc(Wyslij(s, "/Admin/zdarzenia.aspx", s.Pobierz("/Admin/zdarzenia.aspx").Tresc, P & "cpeFiltrNumeru$ClientState", "false", P & "dlFiltrZam", "UZYTKOWNIK", P & "tbNumerZam", tekst, P & "dlStatus", "Wszystkie zdarzenia", P & "bFiltruj", "Filtruj"), "Ilość zdarzeń"))
        Next
        ' With the filter panel collapsed the date boxes are not read, so a sort is not refused.
        Dim zwiniety = Wyslij(s, "/Admin/zdarzenia.aspx", s.Pobierz("/Admin/zdarzenia.aspx").Tresc, P & "cpeFiltrNumeru$ClientState", "true", P & "tbData1", "2001.13.40", "__EVENTTARGET", P & "gvZdarzenia", "__EVENTARGUMENT", "Sort$CZAS")
        Assert.DoesNotContain("Błędny format daty", zwiniety)
        html = Wyslij(s, "/Admin/zdarzenia.aspx", html, P & "bResetuj", "Czyść filtry")
        ' Cleared filters show every event in the table.
        Assert.Equal(CInt(Site.Sql("SELECT COUNT(*) FROM ZDARZENIA")), Ilosc(html, "Ilość zdarzeń"))
    End Sub

    <Fact>
    Public Sub EventDefinitionsKeepTheirNotificationAddresses()
        Try
            Dim s = Admin()
            Dim html = s.Pobierz("/Admin/zdarzenia.aspx").Tresc
            ' One tbEmail box per event definition, so their number must equal the definitions'
            ' count. The test takes boxes 6 and 7 to belong to definitions 7 and 8.
            Dim pola = Regex.Matches(html, "name=""([^""]*tbEmail)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
            Assert.Equal(CInt(Site.Sql("SELECT COUNT(*) FROM DEFINICJE_ZDARZEN")), pola.Count)
            ' The spaces around the first address must be trimmed when it is saved.
            html = Wyslij(s, "/Admin/zdarzenia.aspx", html, pola(6), " zamowienia@a6.example ", pola(7), "konta@a6.example", P & "bZapisz", "Zapisz")
            Assert.Equal("zamowienia@a6.example", Site.Sql("SELECT ADRES_EMAIL FROM DEFINICJE_ZDARZEN WHERE ID_DEFINICJI_ZDARZENIA = 7"))
            Dim adres As New SqlParameter("@adres_email", SqlDbType.VarChar, 100) With {.Direction = ParameterDirection.Output}
            ' The procedure returns the address through the output parameter. A definition left
            ' without an address comes back as an empty string.
            Site.Sql("SH_SelectEmailZdarzenia", New SqlParameter("@id_definicji_zdarzenia", 8), adres)
            Assert.Equal("konta@a6.example", adres.Value)
            Dim brak As New SqlParameter("@adres_email", SqlDbType.VarChar, 100) With {.Direction = ParameterDirection.Output}
            Site.Sql("SH_SelectEmailZdarzenia", New SqlParameter("@id_definicji_zdarzenia", 1), brak)
            Assert.Equal("", brak.Value)
        Finally
            ' Clears every definition's address, not only the two the test set.
            Site.Sql("UPDATE DEFINICJE_ZDARZEN SET ADRES_EMAIL = ''")
        End Try
    End Sub

    <Fact>
    Public Sub SessionReportsShowSessionsAndUsers()
        Try
            StareSesje()
            Dim s = Admin()
            ' The reports start page lists active sessions: the open a6-3 appears, the ended a6-1
            ' does not.
            Dim html = WebUtility.HtmlDecode(s.Pobierz("/Admin/zestawienia.aspx").Tresc)
            Assert.Contains("10.6.0.3", html)
            Assert.DoesNotContain("10.6.0.1", html)
            html = Raport(s, "4")
            ' The IP prefix, one month and ended-only filters leave only a6-1: a6-3 is still
            ' active, and a6-2 falls outside the month.
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, P & "cpeFiltrNumeruH$ClientState", "false", P & "dlFiltrZamH", "NUMER_IP", P & "tbWyszukaj", "10.6.0.",
                          P & "tbData1H", "2001.05.01", P & "tbData2H", "2001.05.31", P & "dlAktywne", "NIE", P & "bFiltrujH", "Filtruj")
            Assert.Equal(1, Ilosc(html, "Ilość wierszy"))
            Assert.Contains("zdarzenia.aspx?id=a6-1", html)
            html = Raport(s, "5")
            Dim sesje = Site.Sql("SELECT COUNT(*) FROM SESJE s JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = s.ID_UZYTKOWNIKA WHERE u.LOGIN=@l", New SqlParameter("@l", Login))
            ' The admin's row in report 5 must show the same number of sessions as the query
            ' counts.
            Assert.Matches("Ewa Raportowa</td><td[^>]*>[^<]*</td><td[^>]*>" & sesje & "<", html)
        Finally
            Site.Sql("DELETE FROM SESJE WHERE ID_SESJI LIKE 'a6-%'")
        End Try
    End Sub

    <Fact>
    Public Sub HistoryDeletionRemovesEndedSessionsBeforeTheDate()
        Try
            StareSesje()
            Dim s = Admin()
            ' The cut-off comes after a6-1 and a6-3 but before a6-2. Only a6-1 is deleted, because
            ' a6-3 has not ended.
            Dim html = UsunDoDaty(s, "4", "tbUsunHistorie", "bUsunHistorie", "2001.06.01")
            Assert.Contains("Usunięto sesji: 1", html)
            ' COUNT(*) comes back as a Long, hence 2L.
            Assert.Equal(2L, Site.Sql("SELECT COUNT(*) FROM SESJE WHERE ID_SESJI IN ('a6-2', 'a6-3')"))
        Finally
            Site.Sql("DELETE FROM SESJE WHERE ID_SESJI LIKE 'a6-%'")
        End Try
    End Sub

    <Fact>
    Public Sub ArticleStatisticsCountEachWarehouse()
        Dim html = Raport(Admin(), "1")
        ' Takes the first warehouse name in order. Both counts below are then made for that
        ' warehouse alone.
        Dim magazyn = Site.Sql("SELECT NAZWA FROM MAG_MAGAZYN ORDER BY NAZWA")
        Dim artykuly = Site.Sql("SELECT COUNT(*) FROM MAG_ARTYKUL a JOIN MAG_MAGAZYN m ON m.ID_MAGAZYNU = a.ID_MAGAZYNU WHERE m.NAZWA=@n", New SqlParameter("@n", magazyn))
        Dim oferta = Site.Sql("SELECT COUNT(*) FROM TOWARY t JOIN MAG_MAGAZYN m ON m.ID_MAGAZYNU = t.ID_MAGAZYNU WHERE m.NAZWA=@n", New SqlParameter("@n", magazyn))
        ' The row must show that warehouse's article count in MAG_ARTYKUL, followed by its offered
        ' count in TOWARY.
        Assert.Matches(magazyn & "</td><td[^>]*>" & artykuly & "</td><td[^>]*>" & oferta & "<", html)
    End Sub

    ''' <summary>Carts of the old sessions a6-1 (ended) and a6-3 (still going), each with a line of offered article 1.</summary>
    Private Shared Sub Koszyki()
        StareSesje()
        ' Article 1 is added to the offer only when it is absent. UsunKoszyki removes it again
        ' only when the count taken before was 0.
        Site.Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) SELECT a.ID_ARTYKULU, a.ID_MAGAZYNU, a.ID_CENY_DOM FROM MAG_ARTYKUL a WHERE a.ID_ARTYKULU = 1 AND NOT EXISTS (SELECT 1 FROM TOWARY t WHERE t.ID_ARTYKULU = 1)")
        Site.Sql("CALL RT_OdswiezTowary('OPIS', 'M', NULL)")
        Site.Sql("INSERT INTO KOSZYKI (ID_SESJI, ID_MAGAZYNU, DATA_UTWORZENIA) VALUES ('a6-1', 1, '2001-05-05 10:10'), ('a6-3', 1, '2001-05-06 10:10')")
        ' Each line's DATA_DODANIA equals its cart's creation time: one line on each of two days
        ' in the same month.
        Site.Sql("INSERT INTO POZYCJE_KOSZYKA (ID_KOSZYKA, ID_ARTYKULU, ILOSC, DATA_DODANIA) SELECT k.ID_KOSZYKA, 1, 1, k.DATA_UTWORZENIA FROM KOSZYKI k WHERE k.ID_SESJI LIKE 'a6-%'")
    End Sub

    ''' <summary>The table row of html that holds tekst.</summary>
    Private Shared Function Wiersz(html As String, tekst As String) As String
        ' The non-greedy Singleline match takes each row on its own. First throws when no row
        ' holds the text.
        Return Regex.Matches(html, "<tr.*?</tr>", RegexOptions.Singleline).Cast(Of Match).First(Function(m) m.Value.Contains(tekst)).Value
    End Function

    Private Shared Sub UsunKoszyki(oferta As Object)
        Site.Sql("DELETE p FROM POZYCJE_KOSZYKA p JOIN KOSZYKI k ON k.ID_KOSZYKA = p.ID_KOSZYKA WHERE k.ID_SESJI LIKE 'a6-%'")
        Site.Sql("DELETE FROM KOSZYKI WHERE ID_SESJI LIKE 'a6-%'")
        Site.Sql("DELETE FROM SESJE WHERE ID_SESJI LIKE 'a6-%'")
        ' oferta is the count taken before Koszyki ran; 0 means the test itself added article 1 to
        ' the offer.
        If oferta = 0 Then Site.Sql("DELETE FROM TOWARY WHERE ID_ARTYKULU = 1")
    End Sub

    <Fact>
    Public Sub CartsReportListsCartsAndDeletesOnlyTheEndedSessionsTickedCart()
        ' Taken before seeding, so the cleanup knows whether article 1 was already offered.
        Dim oferta = Site.Sql("SELECT COUNT(*) FROM TOWARY WHERE ID_ARTYKULU = 1")
        Try
            Koszyki()
            Dim s = Admin()
            Dim html = Raport(s, "6")
            Assert.Contains(">a6-1<", html)
            Assert.Contains(">a6-3<", html)
            ' Only the cart of the ended session can be ticked.
            Assert.DoesNotContain("RowLevelCheckBox", Wiersz(html, ">a6-3<"))
            ' a6-1's row has a checkbox, because its session ended.
            Dim pole = Regex.Match(Wiersz(html, ">a6-1<"), "name=""([^""]*RowLevelCheckBox)""").Groups(1).Value
            html = Wyslij(s, "/Admin/zestawienia.aspx", html, pole, "on", P & "bUsunZaznaczoneKoszyki", "x")
            Assert.DoesNotContain(">a6-1<", html)
            Assert.Contains(">a6-3<", html)
            ' Only a6-3's cart line may remain.
            Assert.Equal(1L, Site.Sql("SELECT COUNT(*) FROM POZYCJE_KOSZYKA p JOIN KOSZYKI k ON k.ID_KOSZYKA = p.ID_KOSZYKA WHERE k.ID_SESJI LIKE 'a6-%'"))
        Finally
            UsunKoszyki(oferta)
        End Try
    End Sub

    <Fact>
    Public Sub ArticleClicksCountCartLinesBetweenTheDates()
        Dim oferta = Site.Sql("SELECT COUNT(*) FROM TOWARY WHERE ID_ARTYKULU = 1")
        Try
            Koszyki()
            Dim s = Admin()
            Dim html = Wyslij(s, "/Admin/zestawienia.aspx", Raport(s, "7"), P & "cpeFiltrNumeruKlik$ClientState", "false",
                              P & "tbData1Klik", "2001.05.01", P & "tbData2Klik", "2001.05.31", P & "bFiltrujKlik", "Filtruj")
            ' Both carts hold article 1, so they collapse into one row.
            Assert.Equal(1, Ilosc(html, "Ilość wierszy"))
            Dim komorki = Regex.Matches(Wiersz(html, ">" & Site.Sql("SELECT NAZWA FROM TOWARY WHERE ID_ARTYKULU = 1") & "<"), "<td[^>]*>([^<]*)</td>").Cast(Of Match).Select(Function(m) m.Groups(1).Value.Trim()).ToList()
            ' Cells 3 and 4 hold the first and last addition days, and cell 5 the count of lines,
            ' 2.
            Assert.StartsWith("05.05.2001", komorki(3))
            Assert.StartsWith("06.05.2001", komorki(4))
            Assert.Equal("2", komorki(5))
            ' A malformed date left in the open panel: sorting shows the date message, not an error.
            Assert.Contains("Błędny format daty. (rrrr.MM.dd)", Wyslij(s, "/Admin/zestawienia.aspx", html, P & "cpeFiltrNumeruKlik$ClientState", "false", P & "tbData1Klik", "2001.13.40",
                                                                     "__EVENTTARGET", P & "gvKlikalnosc", "__EVENTARGUMENT", "Sort$KLIKNIECIA"))
        Finally
            UsunKoszyki(oferta)
        End Try
    End Sub
End Class
