''' <summary>
''' Checkout (Koszyk/koszyk.aspx: delivery method, another address, guest data, sending), the
''' order's mails (the SMTP stand-in's log), potwierdzenie.aspx and anuluj.aspx, against the site the
''' start command runs. Each test offers every article of the warehouse stand-in and puts back the
''' offer, the carts, the orders (the shop's and the warehouse's), the users, clients and events.
''' </summary>
<Collection("site")>
Public Class CheckoutTests
    ''' <summary>
    ''' Naming-container prefix of the content controls' posted names.
    ''' </summary>
    Private Const P As String = "ctl00$ContentDane$"
    ''' <summary>
    ''' Prefix of fields inside gvArtykuly rows. Data rows are numbered from ctl02, so ctl02 is the
    ''' first row and ctl06 the fifth.
    ''' </summary>
    Private Const G As String = "ctl00$ContentDane$gvArtykuly$"
    ''' <summary>
    ''' Tables handed to Site.ZOferta with the S6_ prefix. The S6_ tables queried below, such as
    ''' S6_ZAMOWIENIA and S6_KLIENCI_TYMCZ, hold the rows present before the test, which is how the
    ''' rows a test makes are told apart.
    ''' </summary>
    Private Shared ReadOnly Tabele As String() = {"KOSZYKI", "POZYCJE_KOSZYKA", "KLIENCI_TYMCZ", "ZAMOWIENIA", "UZYTKOWNICY", "KLIENCI", "DEFINICJE_ZDARZEN", "KART_KOSZT_WYS"}

    ''' <summary>Runs test with the whole offer; afterwards the shop's tables and the warehouse's orders are as before.</summary>
    Private Shared Sub ZOferta(test As Action)
        Site.ZOferta("S6_", Sub()
                         ' User 2's carts are deleted first, so a signed-in test starts without a
                         ' cart left by an earlier one. User 2 is the account the sign-in in
                         ' Koszyk leads to, as the order queries show.
                         Site.Sql("DELETE FROM KOSZYKI WHERE ID_UZYTKOWNIKA = 2")
                         Try
                             test()
                         Finally
                             ' Runs even when the test fails. Warehouse order lines, then order
                             ' heads, are deleted in both the MAGAZYN database and the MAG_
                             ' tables. Putting the shop's tables back alone would leave what
                             ' sending wrote to the warehouse.
                             For Each t In {"MAGAZYN.POZYCJA_ZAMOWIENIA", "MAGAZYN.ZAMOWIENIE", "MAG_POZYCJA_ZAMOWIENIA", "MAG_ZAMOWIENIE"}
                                 ' The join goes through the shop's ZAMOWIENIA, so it only finds
                                 ' the warehouse rows while the test's new order rows still exist.
                                 Site.Sql("DELETE x FROM " & t & " x JOIN ZAMOWIENIA z ON z.ID_ZAMOWIENIA_MAG = x.ID_ZAMOWIENIA WHERE NOT EXISTS (SELECT 1 FROM S6_ZAMOWIENIA s WHERE s.ID_ZAMOWIENIA = z.ID_ZAMOWIENIA)")
                             Next
                         End Try
                     End Sub, Tabele)
    End Sub

    ''' <summary>The cart page's fields that send the order: delivery method 1, the terms accepted.</summary>
    Private Shared ReadOnly Zamawiam As String() = {P & "dlSposWysylki", "1", P & "cbInnyAdres", "on", P & "cbAkceptujReg", "on", P & "bWyslij", "Zamawiam"}

    ''' <summary>The guest data form filled in for email, with Dalej.</summary>
    Private Shared Function DaneGoscia(email As String) As String()
        ' Name and value pairs. The first pair is the first name, so Skip(2) drops it, and
        ' Take(10) keeps the five pairs before the e-mail. tbNIP is sent empty.
        Return {P & "tbImie", "Adam", P & "tbNazwisko", "Gościński", P & "tbKod", "30-001", P & "tbMiejscowosc", "Kraków",
                P & "tbUlica", "ul. Długa 1", P & "tbEmail", email, P & "tbEmail2", email, P & "tbTelefon", "500 600 700", P & "tbNIP", "", P & "bDalej", "Dalej"}
    End Function

    ''' <summary>A cart of Farba emulsyjna (2) and Klej do płytek (1); returns the cart page.</summary>
    Private Shared Function Koszyk(s As Site, Optional zaloguj As Boolean = False) As String
        ' Loading the catalogue first gives the session and a page to post from.
        Dim strona = s.Pobierz("/sklep.aspx").Tresc
        If zaloguj Then
            ' Signs in as a client user. The catalogue is reloaded because the quantities must be
            ' posted into the page as it is after sign-in.
            s.Zaloguj("klient@budmax.example", "Klient123", "/sklep.aspx")
            strona = s.Pobierz("/sklep.aspx").Tresc
        End If
        ' Quantities go into the first and fifth grid rows, which the default order makes the
        ' paint and the tile adhesive. lbDodajWypelnione adds every filled row at once. Its
        ' response is not checked; the cart page fetched next shows the result.
        s.Postback("/sklep.aspx", strona, G & "ctl02$tbIlosc", "2", G & "ctl06$tbIlosc", "1", "__EVENTTARGET", P & "lbDodajWypelnione")
        Return s.Pobierz("/Koszyk/koszyk.aspx").Tresc
    End Function

    <Fact>
    Public Sub CustomerSendsOrderByCourierToAnotherAddress()
        ZOferta(Sub()
                    Dim s As New Site()
                    ' A random mark written into the order remarks lets the queries and the mail
                    ' search pick out this order.
                    Dim znak = "S6-" & Guid.NewGuid().ToString("N").Substring(0, 8)
                    Dim strona = Koszyk(s, True)
                    Assert.Contains("Kurier", strona)
                    ' Posting cbInnyAdres as event target opens the other-address fields that the
                    ' next post fills in.
                    strona = s.Postback("/Koszyk/koszyk.aspx", strona, "__EVENTTARGET", P & "cbInnyAdres").Tresc
                    ' Delivery method 2 is the courier, as the mail below confirms.
                    Dim odp = s.Postback("/Koszyk/koszyk.aspx", strona, P & "dlSposWysylki", "2", P & "tbOsoba", "Ewa Odbiorca", P & "tbFirmaWysylka", "Budowa Sp. z o.o.",
                                     P & "tbKodWysylka", "00-950", P & "tbMiejscowoscWysylka", "Radom", P & "tbUlicaWysylka", "ul. Placowa 3",
                                     P & "tbUwagi", znak, P & "cbAkceptujReg", "on", P & "bWyslij", "Zamawiam")
                    Assert.EndsWith("/Info/info.aspx?id=6", odp.Przekierowanie)
                    ' The number is found through the warehouse order whose remarks start with the
                    ' mark and whose client number equals the shop's number. Finding it proves the
                    ' order reached the warehouse.
                    Dim numer = CStr(Site.Sql("SELECT z.NUMER FROM ZAMOWIENIA z JOIN MAGAZYN.ZAMOWIENIE m ON m.ID_ZAMOWIENIA = z.ID_ZAMOWIENIA_MAG AND m.NR_ZAMOWIENIA_KLIENTA = z.NUMER WHERE z.ID_UZYTKOWNIKA = 2 AND m.UWAGI LIKE @u", New SqlParameter("@u", znak & "%")))
                    ' Digits, a slash, four digits, a slash and the WWW suffix.
                    Assert.Matches("^\d+/\d{4}/WWW$", numer)
                    ' The delivery company is stored on the cart, which has status autoryzowany
                    ' after sending.
                    Assert.Equal("Budowa Sp. z o.o.", Site.Sql("SELECT k.FIRMA_WYS FROM KOSZYKI k JOIN ZAMOWIENIA z ON z.ID_KOSZYKA = k.ID_KOSZYKA WHERE k.STATUS = 'autoryzowany' AND k.UWAGI = @u", New SqlParameter("@u", znak)))
                    ' BUDMAX (contractor 2, price level 2): 2 x 124.41 + 1.43 gross, in the buffer.
                    Assert.Equal("2|2|250.25|1", CStr(Site.Sql("SELECT CONCAT(m.ID_KONTRAHENTA, '|', COUNT(*), '|', m.WARTOSC_BRUTTO, '|', m.BUFOR) FROM MAGAZYN.ZAMOWIENIE m JOIN MAGAZYN.POZYCJA_ZAMOWIENIA p ON p.ID_ZAMOWIENIA = m.ID_ZAMOWIENIA WHERE m.NR_ZAMOWIENIA_KLIENTA = @n GROUP BY m.ID_ZAMOWIENIA", New SqlParameter("@n", numer))))
                    Assert.Contains(numer, s.Pobierz("/zamowienia.aspx").Tresc)
                    ' Exactly one mail to the customer carries the mark.
                    Dim mail = Assert.Single(Site.Maile("klient@budmax.example", znak))
                    Assert.Contains("Numer zamówienia: " & numer, mail)
                    Assert.Contains("<td>Farba emulsyjna biała 10 l</td>", mail)
                    Assert.Contains("<td>Klej do płytek</td>", mail)
                    Assert.Contains("Koszt dostawy: 20,00zł.", mail)
                    ' Goods 250.25 plus delivery 20.00 give 270.25, written with a comma in the
                    ' mail.
                    Assert.Contains("Razem do zapłaty: 270,25zł.", mail)
                    Assert.Contains("Sposób dostawy: Kurier", mail)
                    ' The other address is printed line by line, joined with br tags.
                    Assert.Contains("Ewa Odbiorca<br/>Budowa Sp. z o.o.<br/>00-950 Radom<br/>ul. Placowa 3", mail)
                End Sub)
    End Sub

    <Fact>
    Public Sub GuestGivesDataSendsOrderAndGetsAccountWithEventMails()
        ZOferta(Sub()
                    ' A fresh address is set on event definitions 7 and 8, so only this test's
                    ' event mails land there.
                    Dim Zdarzenia = "zdarzenia-" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@s6.example"
                    Site.Sql("UPDATE DEFINICJE_ZDARZEN SET ADRES_EMAIL = @a WHERE ID_DEFINICJI_ZDARZENIA IN (7, 8)", New SqlParameter("@a", Zdarzenia))
                    Dim gosc As New Site()
                    Dim email = "gosc-" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@s6.example"
                    ' No sign-in: the cart belongs to the guest's session.
                    Dim strona = Koszyk(gosc)
                    Dim dane = DaneGoscia(email)
                    ' A missing first name keeps the guest data form and stores nothing.
                    Dim odp = gosc.Postback("/Koszyk/koszyk.aspx", strona, dane.Skip(2).ToArray()).Tresc
                    Assert.Matches("id=""ctl00_ContentDane_rfv1""[^>]*>Brak!", odp)
                    Assert.DoesNotContain(P & "bWyslij", odp)
                    ' The e-mail of a user: the page says to sign in.
                    odp = gosc.Postback("/Koszyk/koszyk.aspx", odp, dane.Take(10).Concat({P & "tbEmail", "klient@budmax.example", P & "tbEmail2", "klient@budmax.example", P & "bDalej", "Dalej"}).ToArray()).Tresc
                    Assert.Contains("Konto z podanym adresem e-mail już istnieje.", odp)
                    ' The NIP of a client (BUDMAX), written with dashes: the page says to sign in too.
                    odp = gosc.Postback("/Koszyk/koszyk.aspx", odp, dane.Concat({P & "tbNIP", "527-123-45-67"}).ToArray()).Tresc
                    Assert.Contains("Klient z podanym adresem e-mail lub numerem NIP jest już zarejestrowany.", odp)
                    ' No temporary client beyond those saved in S6_KLIENCI_TYMCZ: none of the
                    ' three refused posts stored guest data.
                    Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM KLIENCI_TYMCZ t WHERE NOT EXISTS (SELECT 1 FROM S6_KLIENCI_TYMCZ s WHERE s.ID_KLIENTA_TYMCZ = t.ID_KLIENTA_TYMCZ)")))
                    odp = gosc.Postback("/Koszyk/koszyk.aspx", odp, dane).Tresc
                    ' With complete data the page moves on and shows the order button.
                    Assert.Contains(P & "bWyslij", odp)
                    Dim wynik = gosc.Postback("/Koszyk/koszyk.aspx", odp, Zamawiam)
                    ' A guest's order ends on info page 5, a signed-in client's on page 6.
                    Assert.EndsWith("/Info/info.aspx?id=5", wynik.Przekierowanie)
                    ' The guest is now a user (login the e-mail) of a client without a contractor; the
                    ' order went to the retail contractor (parameter 4).
                    Assert.Equal("1|Adam Gościński", CStr(Site.Sql("SELECT CONCAT(m.ID_KONTRAHENTA, '|', c.NAZWA) FROM UZYTKOWNICY u JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA JOIN ZAMOWIENIA z ON z.ID_UZYTKOWNIKA = u.ID_UZYTKOWNIKA JOIN MAGAZYN.ZAMOWIENIE m ON m.ID_ZAMOWIENIA = z.ID_ZAMOWIENIA_MAG WHERE u.LOGIN = @e AND c.ID_KONTRAHENTA IS NULL", New SqlParameter("@e", email))))
                    ' The account mail is found by its login line. The password is taken from the
                    ' text after Hasło:.
                    Dim konto = Assert.Single(Site.Maile(email, "Login: " & email))
                    Dim haslo = Text.RegularExpressions.Regex.Match(konto, "Hasło: (\S+)").Groups(1).Value
                    Dim nowy As New Site()
                    strona = nowy.Pobierz("/sklep.aspx").Tresc
                    ' Signing in with the mailed password redirects to the catalogue with k=0,
                    ' which shows the account works.
                    Assert.Equal("/sklep.aspx?k=0", nowy.Postback("/sklep.aspx", strona, P & "tbLogin", email, P & "tbHaslo", haslo, P & "bZaloguj", "Zaloguj").Przekierowanie)
                    ' 2 pieces at 146.37 gross give 292.74. This is a higher unit price than the
                    ' 124.41 the signed-in client paid.
                    Assert.Contains("<td>Farba emulsyjna biała 10 l</td><td>2,000</td><td>szt.</td><td>146,37</td><td>292,74</td>", Assert.Single(Site.Maile(email, "złożył poniższe zamówienie")))
                    Dim numer = CStr(Site.Sql("SELECT z.NUMER FROM ZAMOWIENIA z JOIN UZYTKOWNICY u ON u.ID_UZYTKOWNIKA = z.ID_UZYTKOWNIKA WHERE u.LOGIN = @e", New SqlParameter("@e", email)))
                    ' The trailing < in the search keeps one number from matching a longer number
                    ' that starts with it.
                    Assert.Contains("autoryzował poniższe zamówienie.<br/><br/>Numer zamówienia: " & numer, Assert.Single(Site.Maile(Zdarzenia, "Numer zamówienia: " & numer & "<")))
                    Assert.Contains("Login: " & email, Assert.Single(Site.Maile(Zdarzenia, "Login: " & email)))
                End Sub)
    End Sub

    <Fact>
    Public Sub GuestOrdersSentAtOnceEachMailTheirOwnOrder()
        ZOferta(Sub()
                    Dim Zdarzenia = "zdarzenia-" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@s6.example"
                    ' Only definition 7, the authorisation event, is sent to the fresh address
                    ' here.
                    Site.Sql("UPDATE DEFINICJE_ZDARZEN SET ADRES_EMAIL = @a WHERE ID_DEFINICJI_ZDARZENIA = 7", New SqlParameter("@a", Zdarzenia))
                    Dim goscie = Enumerable.Range(0, 8).Select(Function(i) New Site()).ToList()
                    ' Carts and guest data are prepared one session at a time, so only the sending
                    ' step runs concurrently.
                    Dim strony = goscie.Select(Function(s)
                                                   Dim email = "gosc-" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@s6.example"
                                                   Return s.Postback("/Koszyk/koszyk.aspx", Koszyk(s), DaneGoscia(email)).Tresc
                                               End Function).ToList()
                    ' All eight orders are sent at once from separate sessions, so the sends
                    ' overlap on the server.
                    Threading.Tasks.Parallel.For(0, goscie.Count, Sub(i) goscie(i).Postback("/Koszyk/koszyk.aspx", strony(i), Zamawiam))
                    ' Numbers of the orders that are not in the snapshot. Eight means each send
                    ' stored an order.
                    Dim numery = Site.Sql("SELECT GROUP_CONCAT(z.NUMER) FROM ZAMOWIENIA z WHERE NOT EXISTS (SELECT 1 FROM S6_ZAMOWIENIA s WHERE s.ID_ZAMOWIENIA = z.ID_ZAMOWIENIA)").ToString().Split(","c)
                    Assert.Equal(goscie.Count, numery.Length)
                    For Each numer In numery
                        ' Assert.Single fails if two orders share a number or if a mail goes out
                        ' with another order's number.
                        Assert.Single(Site.Maile(Zdarzenia, "Numer zamówienia: " & numer & "<"))
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub CopyOrderRightAfterSendingOneInTheSameSignIn()
        ZOferta(Sub()
                    Dim s As New Site()
                    Assert.EndsWith("/Info/info.aspx?id=6", s.Postback("/Koszyk/koszyk.aspx", Koszyk(s, True), Zamawiam).Przekierowanie)
                    ' The order just sent (the first row) back into a cart from the list, then, after sending that cart, from the preview.
                    Dim lista = s.Pobierz("/zamowienia.aspx").Tresc
                    ' ibKopiuj is an image button, so the post carries click coordinates .x and .y
                    ' instead of an event target.
                    Assert.EndsWith("/Koszyk/koszyk.aspx", s.Postback("/zamowienia.aspx", lista, P & "gvZamowienia$ctl02$ibKopiuj.x", "1", P & "gvZamowienia$ctl02$ibKopiuj.y", "1").Przekierowanie)
                    Dim kopia = s.Pobierz("/Koszyk/koszyk.aspx").Tresc
                    Assert.Contains("Farba emulsyjna biała 10 l", kopia)
                    Assert.Contains("Klej do płytek", kopia)
                    ' The copied cart can be sent again right away in the same sign-in.
                    Assert.EndsWith("/Info/info.aspx?id=6", s.Postback("/Koszyk/koszyk.aspx", kopia, Zamawiam).Przekierowanie)
                    ' lbNumer of the first row opens that order. The preview page is then loaded
                    ' in the same session.
                    s.Postback("/zamowienia.aspx", s.Pobierz("/zamowienia.aspx").Tresc, "__EVENTTARGET", P & "gvZamowienia$ctl02$lbNumer")
                    ' lbKopiuj on the preview copies the order into a cart and redirects to the
                    ' cart page.
                    Assert.EndsWith("/Koszyk/koszyk.aspx", s.Postback("/podgladzam.aspx", s.Pobierz("/podgladzam.aspx").Tresc, "__EVENTTARGET", P & "lbKopiuj").Przekierowanie)
                    Assert.Contains("Klej do płytek", s.Pobierz("/Koszyk/koszyk.aspx").Tresc)
                End Sub)
    End Sub

    <Fact>
    Public Sub AuthorisationMailLinksConfirmOrCancelOnce()
        ' Parameter 39 is set to TAK with a restart before the orders, so orders wait for the
        ' customer's authorisation. Finally sets NIE and restarts again so later tests run as
        ' before.
        Site.UstawParametr(39, "TAK")
        Site.Restartuj()
        Try
            ZOferta(Sub()
                        Dim linki As New List(Of String)
                        For Each znak In {"S6-potwierdz-" & Guid.NewGuid().ToString("N").Substring(0, 6), "S6-anuluj-" & Guid.NewGuid().ToString("N").Substring(0, 6)}
                            Dim s As New Site()
                            Dim strona = Koszyk(s, True)
                            ' Without cbAkceptujReg the order is refused with the terms message.
                            Dim odp = s.Postback("/Koszyk/koszyk.aspx", strona, P & "dlSposWysylki", "1", P & "cbInnyAdres", "on", P & "tbUwagi", znak, P & "bWyslij", "Zamawiam")
                            Assert.Contains("Nie zaakceptowałeś zasad regulaminu sklepu!", odp.Tresc)
                            odp = s.Postback("/Koszyk/koszyk.aspx", odp.Tresc, P & "dlSposWysylki", "1", P & "cbInnyAdres", "on", P & "tbUwagi", znak, P & "cbAkceptujReg", "on", P & "bWyslij", "Zamawiam")
                            ' Orders waiting for authorisation end on info page 4.
                            Assert.EndsWith("/Info/info.aspx?id=4", odp.Przekierowanie)
                            Dim mail = Assert.Single(Site.Maile("klient@budmax.example", znak))
                            Assert.Contains("To zamówienie oczekuje na Twoją autoryzację.", mail)
                            ' The capture starts at the path, so each link is fetched against the
                            ' test's own site. The list ends as: confirm 1, cancel 1, confirm 2,
                            ' cancel 2.
                            linki.Add(Text.RegularExpressions.Regex.Match(mail, "href=""[^""]*(/potwierdzenie\.aspx\?id=[^""]+)""").Groups(1).Value)
                            linki.Add(Text.RegularExpressions.Regex.Match(mail, "href=""[^""]*(/anuluj\.aspx\?id=[^""]+)""").Groups(1).Value)
                        Next
                        ' Counts shop orders that have reached the warehouse.
                        Dim wyslane = "SELECT COUNT(*) FROM ZAMOWIENIA WHERE ID_ZAMOWIENIA_MAG IS NOT NULL"
                        Dim przed = CLng(Site.Sql(wyslane))
                        ' A fresh session without sign-in follows the links.
                        Dim k As New Site()
                        Dim nie = "Zamówienie, które autoryzujesz nie istnieje."
                        Assert.DoesNotContain(nie, k.Pobierz(linki(0)).Tresc)
                        ' Confirming sends exactly one order to the warehouse.
                        Assert.Equal(przed + 1, CLng(Site.Sql(wyslane)))
                        Assert.Equal("autoryzowany", Site.Sql("SELECT STATUS FROM KOSZYKI WHERE UWAGI LIKE 'S6-potwierdz-%'"))
                        ' A second use of a link, a confirmed order's cancel link and a cancelled order's links.
                        Assert.Contains(nie, k.Pobierz(linki(0)).Tresc)
                        ' The cancel link of an order already confirmed is refused.
                        Assert.Contains(nie, k.Pobierz(linki(1)).Tresc)
                        Assert.Contains("Twoje zamówienie zostało anulowane.", k.Pobierz(linki(3)).Tresc)
                        ' Cancelling removes the cart row itself.
                        Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM KOSZYKI WHERE UWAGI LIKE 'S6-anuluj-%'")))
                        Assert.Contains(nie, k.Pobierz(linki(3)).Tresc)
                        Assert.Contains(nie, k.Pobierz(linki(2)).Tresc)
                        ' Still one more than before: cancelling and the refused links sent
                        ' nothing to the warehouse.
                        Assert.Equal(przed + 1, CLng(Site.Sql(wyslane)))
                    End Sub)
        Finally
            Site.UstawParametr(39, "NIE")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub ExportMakesGuestAContractorWhenAskedAndCarriesDeliveryCostOnce()
        ZOferta(Sub()
                    ' One session id ties the temporary client, the cart and every procedure call
                    ' together.
                    Const Sesja As String = "s6-kontrahent"
                    Try
                        Site.Sql("INSERT INTO KLIENCI_TYMCZ (ID_SESJI, IMIE, NAZWISKO, ADRES_EMAIL, NAZWA_PELNA) VALUES (@s, 'Ola', 'Nowa', 'ola@s6.example', 'Firma Oli S6')", New SqlParameter("@s", Sesja))
                        ' MAX takes the highest id, the row just inserted. The cart has status
                        ' zatwierdzony and delivery 2 costing 20.
                        Site.Sql("INSERT INTO KOSZYKI (ID_SESJI, ID_MAGAZYNU, ID_KLIENTA_TYMCZ, STATUS, ID_SPOSOBU_DOSTAWY, KOSZTY_DOSTAWY) SELECT @s, 1, MAX(ID_KLIENTA_TYMCZ), 'zatwierdzony', 2, 20 FROM KLIENCI_TYMCZ", New SqlParameter("@s", Sesja))
                        ' One line: article 1, 3 pieces at 12.3 gross.
                        Site.Sql("INSERT INTO POZYCJE_KOSZYKA (ID_KOSZYKA, ID_ARTYKULU, JM, ILOSC, CENA_NETTO, CENA_BRUTTO) SELECT MAX(ID_KOSZYKA), 1, 'szt.', 3, 10, 12.3 FROM KOSZYKI")
                        ' Every delivery cost card points to service 2, which becomes the order's
                        ' second line.
                        Site.Sql("UPDATE KART_KOSZT_WYS SET ID_USLUGI = 2")
                        Site.Sql("SH_InsertZamowienie", New SqlParameter("@id_sesji", Sesja), New SqlParameter("@sufix_nr_zam", "WWW"), New SqlParameter("@czy_rez_auto", "TAK"))
                        Dim flaga As New SqlParameter("@flaga_user", SqlDbType.TinyInt) With {.Direction = ParameterDirection.Output}
                        ' With @czy_kazdy_kontr TAK the guest is made a contractor. The output
                        ' flag comes back as 1.
                        Site.Sql("SH_ObslugaKlientaIZamowienia", New SqlParameter("@id_sesji", Sesja), New SqlParameter("@id_kontr_detal", "1"), New SqlParameter("@baza_mag", "MAGAZYN"),
                                 New SqlParameter("@id_firmy_mag", "1"), flaga, New SqlParameter("@czy_kazdy_kontr", "TAK"), New SqlParameter("@id_uprawnien_default", "2"))
                        Assert.Equal(1, CInt(flaga.Value))
                        Dim numery As New List(Of String)
                        For i = 1 To 2
                            Dim numer As New SqlParameter("@numer", SqlDbType.VarChar, 20) With {.Direction = ParameterDirection.Output}
                            ' Exporting twice with the same session returns the same number both
                            ' times.
                            Site.Sql("SH_ExportZamMag", New SqlParameter("@id_sesji", Sesja), New SqlParameter("@baza_mag", "MAGAZYN"), New SqlParameter("@id_firmy_mag", "1"), New SqlParameter("@czy_kazdy_kontr", "TAK"),
                                     New SqlParameter("@id_kontr_detal", "1"), New SqlParameter("@czy_zamowienia_bufor", "NIE"), numer)
                            numery.Add(CStr(numer.Value))
                        Next
                        ' Gross value: 3 × 12.30 + 20.00 = 56.90, with the cost line appearing
                        ' only once.
                        Assert.Equal(numery(0), numery(1))
                        ' The new contractor's order, not in the buffer, reserved; the service 2 carries the 20.00 gross courier cost.
                        Assert.Equal("Firma Oli S6|0|1|46.26|56.90|Dostawa: Kurier.|1:3.000:12.30,2:1.000:20.00",
                                     CStr(Site.Sql("SELECT CONCAT(c.NAZWA, '|', m.BUFOR, '|', m.REZERWACJA, '|', m.WARTOSC_NETTO, '|', m.WARTOSC_BRUTTO, '|', m.UWAGI, '|', GROUP_CONCAT(CONCAT(p.ID_ARTYKULU, ':', p.ZAMOWIONO, ':', p.CENA_BRUTTO) ORDER BY p.ID_POZYCJI_ZAMOWIENIA)) FROM MAGAZYN.ZAMOWIENIE m JOIN MAGAZYN.KONTRAHENT c ON c.ID_KONTRAHENTA = m.ID_KONTRAHENTA JOIN MAGAZYN.POZYCJA_ZAMOWIENIA p ON p.ID_ZAMOWIENIA = m.ID_ZAMOWIENIA WHERE m.NR_ZAMOWIENIA_KLIENTA = @n GROUP BY m.ID_ZAMOWIENIA", New SqlParameter("@n", numery(0)))))
                        ' The guest became a user whose login is its e-mail, linked through
                        ' KLIENCI to the new contractor.
                        Assert.Equal("ola@s6.example", Site.Sql("SELECT u.LOGIN FROM UZYTKOWNICY u JOIN KLIENCI c ON c.ID_KLIENTA = u.ID_KLIENTA JOIN MAG_KONTRAHENT m ON m.ID_KONTRAHENTA = c.ID_KONTRAHENTA WHERE m.NAZWA = 'Firma Oli S6'"))
                    Finally
                        ' The contractor tables are not among Tabele, so the new contractor is
                        ' removed by name in both places.
                        Site.Sql("DELETE FROM MAGAZYN.KONTRAHENT WHERE NAZWA = 'Firma Oli S6'")
                        Site.Sql("DELETE FROM MAG_KONTRAHENT WHERE NAZWA = 'Firma Oli S6'")
                    End Try
                End Sub)
    End Sub
End Class
