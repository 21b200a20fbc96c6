''' <summary>
''' The cart (sklep.aspx's cart handlers and box, Main.Master's cart link and unconfirmed carts,
''' Koszyk/koszyk.aspx) against the site the start command runs. Each test offers every article of
''' the warehouse stand-in (TOWARY) and puts back the offer and the carts as they were.
''' </summary>
<Collection("site")>
Public Class CartTests
    ''' <summary>
    ''' Prefix of the post names of controls in the shop's content area.
    ''' </summary>
    Private Const P As String = "ctl00$ContentDane$"
    ''' <summary>
    ''' Prefix of the article grid's rows; each row follows as ctl02, ctl03 and so on.
    ''' </summary>
    Private Const G As String = "ctl00$ContentDane$gvArtykuly$"
    ''' <summary>
    ''' Prefix of the cart page grid's rows, named the same way.
    ''' </summary>
    Private Const K As String = "ctl00$ContentDane$gvKoszyk$"

    ''' <summary>Runs test with the whole offer; afterwards the offer, the carts and their lines are as before.</summary>
    Private Shared Sub ZOferta(test As Action)
        ' The S5_ prefix names the copies kept of the offer and the two cart tables; tests compare
        ' against S5_KOSZYKI and S5_POZYCJE_KOSZYKA to find rows they created.
        Site.ZOferta("S5_", Sub()
                         ' The customer's carts (user 2, whose carts the sign-in test counts) are
                         ' cleared inside the wrapper, so a sign-in never finds an unconfirmed
                         ' cart from the stored data.
                         Site.Sql("DELETE FROM KOSZYKI WHERE ID_UZYTKOWNIKA = 2")
                         test()
                     End Sub, "KOSZYKI", "POZYCJE_KOSZYKA")
    End Sub

    ''' <summary>Adds qty of the list's row (ctl02 the first) with the row's button; returns the page.</summary>
    Private Shared Function Dodaj(s As Site, tresc As String, wiersz As String, ilosc As String) As String
        ' An image button is submitted as its name with .x and .y click coordinates, which tells
        ' the page which row's button was pressed; an empty quantity adds one, "0" adds nothing.
        Return s.Postback("/sklep.aspx", tresc, G & wiersz & "$tbIlosc", ilosc, G & wiersz & "$bDodaj.x", "4", G & wiersz & "$bDodaj.y", "4").Tresc
    End Function

    Private Shared Function Zaloguj(s As Site, tresc As String) As String
        ' Signs in as the test customer and returns only the redirect target, such as
        ' "/sklep.aspx?k=0", or the cart page when an unconfirmed cart is reopened.
        Return s.Postback("/sklep.aspx", tresc, P & "tbLogin", "klient@budmax.example", P & "tbHaslo", "Klient123", P & "bZaloguj", "Zaloguj").Przekierowanie
    End Function

    ''' <summary>Lines of the cart page: name, net price, gross price, quantity, unit.</summary>
    Private Shared Function Pozycje(tresc As String) As List(Of String)
        ' The grid's HTML is taken from its id up to the first </table> after it.
        Dim siatka = tresc.Substring(tresc.IndexOf("id=""ctl00_ContentDane_gvKoszyk"""))
        siatka = siatka.Substring(0, siatka.IndexOf("</table>"))
        Dim wynik As New List(Of String)
        For Each w As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(siatka, "<tr.*?</tr>", Text.RegularExpressions.RegexOptions.Singleline)
            ' The two alternatives accept the value before or after the tbIlosc name; only one
            ' group matches, so joining groups 1 and 2 below gives the value. Rows without a
            ' quantity box, such as the header, are skipped.
            Dim ilosc = Text.RegularExpressions.Regex.Match(w.Value, "tbIlosc""[^>]*value=""([^""]*)""|value=""([^""]*)""[^>]*tbIlosc")
            If Not ilosc.Success Then Continue For
            ' Each cell has its tags stripped and entities decoded, and cells left empty, such as
            ' image-only ones, are dropped.
            Dim komorki = Text.RegularExpressions.Regex.Matches(w.Value, "<td[^>]*>(.*?)</td>", Text.RegularExpressions.RegexOptions.Singleline).
                Cast(Of Text.RegularExpressions.Match).Select(Function(m) WebUtility.HtmlDecode(Text.RegularExpressions.Regex.Replace(m.Groups(1).Value, "<[^>]+>", "")).Trim()).
                Where(Function(c) c <> "").ToList()
            ' The quantity box's value comes last, so a line reads "Klej do płytek | 1,16 | 1,43 |
            ' kg | 1,200": name, net, gross, unit, quantity.
            wynik.Add(String.Join(" | ", komorki) & " | " & ilosc.Groups(1).Value & ilosc.Groups(2).Value)
        Next
        Return wynik
    End Function

    <Fact>
    Public Sub GuestAddsOneThenFilledInQuantitiesSeesBoxAndCartAndEmptiesIt()
        ZOferta(Sub()
                    Dim gosc As New Site()
                    Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                    Assert.Equal("Twój koszyk jest pusty", Site.Etykieta(strona, "lInfoKoszyk"))
                    ' An empty box adds one: Farba emulsyjna biała 10 l, 146.37 gross.
                    strona = Dodaj(gosc, strona, "ctl02", "")
                    ' Labels use the comma as decimal separator.
                    Assert.Equal("1", Site.Etykieta(strona, "lTowary"))
                    Assert.Equal("146,37", Site.Etykieta(strona, "lCena"))
                    Assert.Contains("id=""ctl00_ContentLogin_lbKoszyk""", strona)
                    ' Klej do płytek in kg keeps 1.2; Klucze płaskie in sets (whole) takes 2 of 2.5.
                    strona = gosc.Postback("/sklep.aspx", strona, G & "ctl06$tbIlosc", "1,2", G & "ctl07$tbIlosc", "2,5", "__EVENTTARGET", P & "lbDodajWypelnione").Tresc
                    ' lTowary counts lines, not units: 1 piece, 1,2 kg and 2 sets give 3.
                    Assert.Equal("3", Site.Etykieta(strona, "lTowary"))
                    ' 146,37 + 1,2 × 1,43 (1,72) + 2 × 93,05 (186,10) = 334,19.
                    Assert.Equal("334,19", Site.Etykieta(strona, "lCena"))
                    Dim koszyk = gosc.Pobierz("/Koszyk/koszyk.aspx").Tresc
                    Assert.Equal({"Farba emulsyjna biała 10 l | 119,00 | 146,37 | szt. | 1",
                                  "Klej do płytek | 1,16 | 1,43 | kg | 1,200",
                                  "Klucze płaskie 6-22 mm, 12 szt. | 75,65 | 93,05 | kpl. | 2"}, Pozycje(koszyk))
                    Assert.Equal("334,19 zł", Site.Etykieta(koszyk, "lRazem"))
                    ' Emptying the cart sends the guest back to the shop.
                    Dim odp = gosc.Postback("/Koszyk/koszyk.aspx", koszyk, "__EVENTTARGET", P & "lbOproznij")
                    Assert.Equal("/sklep.aspx", odp.Przekierowanie)
                    Assert.Equal("Twój koszyk jest pusty", Site.Etykieta(gosc.Pobierz("/sklep.aspx").Tresc, "lInfoKoszyk"))
                    ' No KOSZYKI row exists beyond the copy, so emptying removed the cart row
                    ' itself, not only its lines.
                    Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM KOSZYKI k WHERE NOT EXISTS (SELECT 1 FROM S5_KOSZYKI s WHERE s.ID_KOSZYKA = k.ID_KOSZYKA)")))
                End Sub)
    End Sub

    <Fact>
    Public Sub CardViewWithUnitsOfChoiceAddsInTheChosenUnit()
        ' View and unit parameters are set before the restart; Finally puts back LISTA and M with
        ' another restart so later tests see the list view.
        Site.UstawParametr(60, "KARTY")
        Site.UstawParametr(49, "W")
        Site.Restartuj()
        Try
            ZOferta(Sub()
                        Dim gosc As New Site()
                        Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                        Dim karta = P & "dlistArtykuly$ctl04$"
                        ' Klej do płytek: its base unit chosen, packs of 25 kg offered.
                        Assert.Matches("<option selected=""selected"" value=""2;kg;[^""]*"">kg</option>\s*<option value=""4;opak.;25,0000;4;0"">", strona)
                        ' Card ctl00 adds one Farba emulsyjna at 146,37.
                        strona = gosc.Postback("/sklep.aspx", strona, P & "dlistArtykuly$ctl00$tbIloscP", "1", P & "dlistArtykuly$ctl00$ibDodajP.x", "3", P & "dlistArtykuly$ctl00$ibDodajP.y", "3").Tresc
                        ' The pack option is posted as chosen for card ctl04, so Klej goes in as
                        ' packs, not kg.
                        strona = gosc.Postback("/sklep.aspx", strona, karta & "tbIloscP", "1", karta & "dlJednostkaP", "4;opak.;25,0000;4;0", karta & "ibDodajP.x", "3", karta & "ibDodajP.y", "3").Tresc
                        Assert.Equal("2", Site.Etykieta(strona, "lTowary"))
                        ' 146,37 + 35,75 for one 25 kg pack = 182,12.
                        Assert.Equal("182,12", Site.Etykieta(strona, "lCena"))
                        Assert.Equal({"Farba emulsyjna biała 10 l | 119,00 | 146,37 | szt. | 1",
                                      "Klej do płytek | 29,00 | 35,75 | opak. | 1"}, Pozycje(gosc.Pobierz("/Koszyk/koszyk.aspx").Tresc))
                    End Sub)
        Finally
            Site.UstawParametr(60, "LISTA")
            Site.UstawParametr(49, "M")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub CartPageRecalculatesKeepsNotesAndGoesWithItsLastLine()
        ZOferta(Sub()
                    Dim gosc As New Site()
                    Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                    ' Quantities 2, 1 and 3 for the first three rows, added with one link.
                    strona = gosc.Postback("/sklep.aspx", strona, G & "ctl02$tbIlosc", "2", G & "ctl03$tbIlosc", "1", G & "ctl04$tbIlosc", "3", "__EVENTTARGET", P & "lbDodajWypelnione").Tresc
                    Dim koszyk = gosc.Pobierz("/Koszyk/koszyk.aspx").Tresc
                    Assert.Equal("414,02 zł", Site.Etykieta(koszyk, "lRazem"))
                    ' 5 x 146.37 + 52.28; a quantity of 0 removes the line.
                    koszyk = gosc.Postback("/Koszyk/koszyk.aspx", koszyk, K & "ctl02$tbIlosc", "5", K & "ctl03$tbIlosc", "1", K & "ctl04$tbIlosc", "0", P & "bPrzelicz", "Przelicz").Tresc
                    Assert.Equal("784,13 zł", Site.Etykieta(koszyk, "lRazem"))
                    koszyk = gosc.Pobierz("/Koszyk/koszyk.aspx").Tresc
                    ' After a reload the line set to 0 is gone, two remain.
                    Assert.Equal(2, Pozycje(koszyk).Count)
                    ' The note button opens the first line's note box; the next postback saves its
                    ' text.
                    koszyk = gosc.Postback("/Koszyk/koszyk.aspx", koszyk, K & "ctl02$bOpis.x", "2", K & "ctl02$bOpis.y", "2").Tresc
                    koszyk = gosc.Postback("/Koszyk/koszyk.aspx", koszyk, K & "ctl02$tbOpis", "Kolor biały", K & "ctl02$ibZapisz.x", "2", K & "ctl02$ibZapisz.y", "2").Tresc
                    Assert.Contains("opis_pozycji_jest.gif", koszyk)
                    ' The newest Farba line in the database holds the note, not only the page.
                    Assert.Equal("Kolor biały", Site.Sql("SELECT p.OPIS FROM POZYCJE_KOSZYKA p JOIN TOWARY t ON t.ID_ARTYKULU = p.ID_ARTYKULU WHERE t.NAZWA = 'Farba emulsyjna biała 10 l' ORDER BY p.ID_POZYCJI DESC LIMIT 1"))
                    ' Deleting a line that leaves others redirects back to the cart.
                    Dim odp = gosc.Postback("/Koszyk/koszyk.aspx", koszyk, K & "ctl03$bUsun.x", "2", K & "ctl03$bUsun.y", "2")
                    Assert.Equal("/Koszyk/koszyk.aspx", odp.Przekierowanie)
                    koszyk = gosc.Pobierz("/Koszyk/koszyk.aspx").Tresc
                    ' Only the 5 × 146,37 line is left.
                    Assert.Equal("731,85 zł", Site.Etykieta(koszyk, "lRazem"))
                    ' Deleting the last line redirects to the shop instead.
                    odp = gosc.Postback("/Koszyk/koszyk.aspx", koszyk, K & "ctl02$bUsun.x", "2", K & "ctl02$bUsun.y", "2")
                    Assert.Equal("/sklep.aspx", odp.Przekierowanie)
                End Sub)
    End Sub

    <Fact>
    Public Sub ZeroOrNonNumericQuantityAddsNothing()
        ZOferta(Sub()
                    Dim gosc As New Site()
                    Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                    Dim odp = Dodaj(gosc, strona, "ctl02", "abc")
                    Assert.Equal("Wpisano niepoprawną ilość", Site.Etykieta(odp, "lError"))
                    ' Posted from the untouched page: both "0" and "x1" in the filled-in list give
                    ' the same error.
                    odp = gosc.Postback("/sklep.aspx", strona, G & "ctl03$tbIlosc", "0", G & "ctl04$tbIlosc", "x1", "__EVENTTARGET", P & "lbDodajWypelnione").Tresc
                    Assert.Equal("Wpisano niepoprawną ilość", Site.Etykieta(odp, "lError"))
                    ' A single-row "0" is not an error but adds nothing, so the cart stays empty.
                    odp = Dodaj(gosc, strona, "ctl02", "0")
                    Assert.Equal("Twój koszyk jest pusty", Site.Etykieta(odp, "lInfoKoszyk"))
                    ' No cart line exists beyond the copy after all three attempts.
                    Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM POZYCJE_KOSZYKA p WHERE NOT EXISTS (SELECT 1 FROM S5_POZYCJE_KOSZYKA s WHERE s.ID_POZYCJI = p.ID_POZYCJI)")))
                End Sub)
    End Sub

    <Fact>
    Public Sub CustomerGetsPriceLevelAndUnconfirmedCartAtNextSignIn()
        ZOferta(Sub()
                    ' A guest's cart becomes the customer's at sign-in, at the price level of BUDMAX (2).
                    Dim s1 As New Site()
                    ' 2 × 146,37 = 292,74 at the guest's price.
                    Dim strona = Dodaj(s1, s1.Pobierz("/sklep.aspx").Tresc, "ctl02", "2")
                    Assert.Equal("292,74", Site.Etykieta(strona, "lCena"))
                    Assert.Equal("/sklep.aspx?k=0", Zaloguj(s1, strona))
                    strona = s1.Pobierz("/sklep.aspx?k=0").Tresc
                    ' After sign-in the same cart shows 248,82 at the customer's price level.
                    Assert.Equal("248,82", Site.Etykieta(strona, "lCena"))
                    Dim koszyk = s1.Pobierz("/Koszyk/koszyk.aspx").Tresc
                    Assert.Equal("292,74", Site.Etykieta(koszyk, "lCenaBrutto"))
                    ' 292,74 − 43,92 = 248,82: the cart page shows the gross sum at the guest's
                    ' price, the difference as discount, and the total.
                    Assert.Equal("43,92 zł", Site.Etykieta(koszyk, "lRabat"))
                    Assert.Equal("248,82 zł", Site.Etykieta(koszyk, "lRazem"))
                    ' Another browser: the unconfirmed cart is opened again.
                    Dim s2 As New Site()
                    ' A new browser with no cart of its own is sent straight to the unconfirmed
                    ' cart.
                    Assert.Equal("/Koszyk/koszyk.aspx?k=9", Zaloguj(s2, s2.Pobierz("/sklep.aspx").Tresc))
                    koszyk = s2.Pobierz("/Koszyk/koszyk.aspx?k=9").Tresc
                    Assert.Contains("System powrócił do jego edycji.", koszyk)
                    Assert.Equal("248,82 zł", Site.Etykieta(koszyk, "lRazem"))
                    ' A third browser with a guest's cart: the unconfirmed lines are added to it.
                    Dim s3 As New Site()
                    strona = Dodaj(s3, s3.Pobierz("/sklep.aspx").Tresc, "ctl03", "1")
                    Assert.Equal("/sklep.aspx?k=8", Zaloguj(s3, strona))
                    strona = s3.Pobierz("/sklep.aspx?k=8").Tresc
                    Assert.Contains("Jego pozycje zostały dodane do bieżącego koszyka.", strona)
                    ' The guest's one line plus the reopened Farba line: 248,82 + 44,44 = 293,26.
                    Assert.Equal("2", Site.Etykieta(strona, "lTowary"))
                    Assert.Equal("293,26", Site.Etykieta(strona, "lCena"))
                    ' Merging leaves one cart of the customer, not two.
                    Assert.Equal(1L, CLng(Site.Sql("SELECT COUNT(*) FROM KOSZYKI WHERE ID_UZYTKOWNIKA = 2")))
                End Sub)
    End Sub

    <Fact>
    Public Sub CartInAnotherWarehouseIsListedAndOpenedWhenItsWarehouseIsChosen()
        ZOferta(Sub()
                    Dim s1 As New Site()
                    Dim strona = s1.Pobierz("/sklep.aspx").Tresc
                    Zaloguj(s1, strona)
                    Dodaj(s1, s1.Pobierz("/sklep.aspx?k=0").Tresc, "ctl02", "1")
                    ' The cart is moved to warehouse 2 directly in the database.
                    Site.Sql("UPDATE KOSZYKI SET ID_MAGAZYNU = 2 WHERE ID_UZYTKOWNIKA = 2")
                    Dim s2 As New Site()
                    ' With the only cart in another warehouse, sign-in lands on the shop rather
                    ' than on the cart.
                    Assert.Equal("/sklep.aspx?k=0", Zaloguj(s2, s2.Pobierz("/sklep.aspx").Tresc))
                    strona = s2.Pobierz("/sklep.aspx?k=0").Tresc
                    ' The shop lists that cart: one line at 124,41, half of the 248,82 the
                    ' customer paid for two Farba.
                    Assert.Contains("Sklep firmowy: 1 poz., 124,41 zł", strona)
                    ' Choosing warehouse 2 in the drop-down opens that cart.
                    Dim odp = s2.Postback("/sklep.aspx", strona, P & "dlMagazyny", "2", "__EVENTTARGET", P & "dlMagazyny")
                    Assert.Equal("/Koszyk/koszyk.aspx?k=9", odp.Przekierowanie)
                End Sub)
    End Sub

    ''' <summary>Calls a cart procedure through the SQL Server stand-in; returns the output parameters by name.</summary>
    Private Shared Function Procedura(nazwa As String, ParamArray parametry() As SqlParameter) As Dictionary(Of String, Object)
        ' Opens its own connection to the database named by Site.Baza; the procedure's output
        ' values are read back from the same SqlParameter objects after ExecuteNonQuery.
        Using cn As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=" & Site.Baza & ";User Id=sa;Password=Torravan1!")
            cn.Open()
            Using cmd As New SqlCommand(nazwa, cn) With {.CommandType = CommandType.StoredProcedure}
                cmd.Parameters.AddRange(parametry)
                cmd.ExecuteNonQuery()
                ' Only Output parameters are returned, keyed by their name with the @, such as
                ' "@id_koszyka"; a name passed twice would make ToDictionary throw.
                Return parametry.Where(Function(p) p.Direction = ParameterDirection.Output).ToDictionary(Function(p) p.ParameterName, Function(p) p.Value)
            End Using
        End Using
    End Function

    Private Shared Function Wy(nazwa As String) As SqlParameter
        ' A decimal(14,2) output; Scale 2 keeps the two decimal places of the returned amounts.
        Return New SqlParameter(nazwa, SqlDbType.Decimal) With {.Direction = ParameterDirection.Output, .Precision = 14, .Scale = 2}
    End Function

    Private Shared Function Suma(idKoszyka As Object, dostawa As Integer) As Dictionary(Of String, Object)
        ' The cart id goes in as text, converted from the Decimal that Procedura returned; every
        ' amount comes back through a Wy output and the line count as an Int.
        Return Procedura("SH_SumujKoszykView", New SqlParameter("@id_koszyka", idKoszyka.ToString()), New SqlParameter("@id_sposobu_dostawy", dostawa),
                         New SqlParameter("@ilosc_pozycji", SqlDbType.Int) With {.Direction = ParameterDirection.Output},
                         Wy("@wartosc_netto"), Wy("@wartosc_brutto"), Wy("@wartosc_brutto_bez_rabatu"), Wy("@wartosc_netto_bez_rabatu"),
                         Wy("@rabat_netto"), Wy("@rabat_brutto"), Wy("@koszty_dostawy"), Wy("@do_zaplaty"))
    End Function

    Private Shared Sub DodajPozycje(idKoszyka As Object, idArtykulu As Integer, ilosc As Decimal, idJednostki As Integer, idKlienta As Integer, rabat As Decimal)
        ' A customer id above 0 turns price groups on; promotions are passed as an empty string.
        Procedura("SH_InsertPozycjaKoszyka", New SqlParameter("@ilosc", ilosc), New SqlParameter("@id_koszyka", idKoszyka),
                  New SqlParameter("@id_artykulu", idArtykulu), New SqlParameter("@baza_mag", "MAGAZYN"), New SqlParameter("@czy_promo", ""),
                  New SqlParameter("@czy_grupy_cen", If(idKlienta > 0, "TAK", "NIE")), New SqlParameter("@id_klienta", idKlienta),
                  New SqlParameter("@id_jednostki", idJednostki), New SqlParameter("@rabat_kontr", rabat))
    End Sub

    <Fact>
    Public Sub LinePricesFollowUnitPromotionDiscountAndDeliveryThreshold()
        ZOferta(Sub()
                    ' A new cart for a test session in warehouse 1; its id is taken from the
                    ' dictionary by its output name.
                    Dim id = Procedura("SH_InsertKoszyk", New SqlParameter("@id_sesji", "s5-test"), New SqlParameter("@id_magazynu", 1),
                                       New SqlParameter("@id_koszyka", SqlDbType.Decimal) With {.Direction = ParameterDirection.Output})("@id_koszyka")
                    ' Wkręty 4x40 in packs of 100 (0.15 a piece); Lakier in promotion; the same article
                    ' and unit again adds to its line.
                    DodajPozycje(id, 5, 3, 4, 0, 0)
                    DodajPozycje(id, 12, 1, 1, 0, 0)
                    DodajPozycje(id, 5, 2, 4, 0, 0)
                    ' MySQL's CONCAT gives NULL when any part is NULL, which is why article 5's
                    ' INFO_RP is checked on its own below.
                    Dim info = Function(art As Integer) Site.Sql("SELECT CONCAT(INFO_RP, ' ', CENA_BRUTTO, ' ', ILOSC) FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA = @k AND ID_ARTYKULU = @a",
                                                                 New SqlParameter("@k", id), New SqlParameter("@a", art))
                    Assert.IsType(Of DBNull)(Site.Sql("SELECT INFO_RP FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA = @k AND ID_ARTYKULU = 5", New SqlParameter("@k", id)))
                    ' 100 pieces at 0.15 make 15.00 a pack.
                    Assert.Equal("15.00", Site.Sql("SELECT CENA_BRUTTO FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA = @k AND ID_ARTYKULU = 5", New SqlParameter("@k", id)).ToString())
                    ' The second add of article 5 in unit 4 joined the first line, so the cart has
                    ' two lines.
                    Assert.Equal(2L, CLng(Site.Sql("SELECT COUNT(*) FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA = @k", New SqlParameter("@k", id))))
                    Assert.StartsWith("P ", info(12).ToString())
                    ' BUDMAX with price groups: its level's prices, no promotions (parameter 41 NIE); without
                    ' price groups but with a 5 % discount: the promotion price less the discount.
                    Dim wycen = Sub(grupy As String) Procedura("SH_UpdatePozycjeKoszykaCeny", New SqlParameter("@id_koszyka", id), New SqlParameter("@baza_mag", "MAGAZYN"),
                              New SqlParameter("@id_klienta", 1), New SqlParameter("@czy_promo", "TAK"), New SqlParameter("@czy_grupy_cen", grupy), New SqlParameter("@rabat_kontr", 5D))
                    wycen("TAK")
                    ' At the price-group level the merged line holds 3 + 2 = 5 packs at 12.00.
                    Assert.Equal("R 12.00 5.000", info(5))
                    Assert.Equal("R 38.47 1.000", info(12))
                    wycen("NIE")
                    ' The second pricing keeps the promotion, so Lakier's line is marked RP and
                    ' drops from 38.47 to 34.94.
                    Assert.Equal("RP 34.94 1.000", info(12))
                    Dim s = Suma(id, 2)
                    ' Delivery method 2 on these two lines costs 20.00; the gross discount is the
                    ' difference of the two gross sums, and the amount due is the gross sum plus
                    ' delivery.
                    Assert.Equal(2, CInt(s("@ilosc_pozycji")))
                    Assert.Equal(CDec(s("@wartosc_brutto_bez_rabatu")) - CDec(s("@wartosc_brutto")), CDec(s("@rabat_brutto")))
                    Assert.Equal(20D, CDec(s("@koszty_dostawy")))
                    Assert.Equal(CDec(s("@wartosc_brutto")) + 20D, CDec(s("@do_zaplaty")))
                    ' 100 packs pass the courier's free delivery threshold (1000 gross).
                    DodajPozycje(id, 5, 95, 4, 1, 5)
                    Assert.Equal(0D, CDec(Suma(id, 2)("@koszty_dostawy")))
                    Dim usunieto = Function(poz As Object) Procedura("SH_DeletePozycjaKoszyka", New SqlParameter("@id_pozycji_koszyka", poz),
                                                                     New SqlParameter("@czy_koszyk_usuniety", SqlDbType.TinyInt) With {.Direction = ParameterDirection.Output})("@czy_koszyk_usuniety")
                    ' Deleting the first of two lines leaves the cart (flag 0); deleting the last
                    ' one reports 1 and removes the cart row as well.
                    Assert.Equal(0, CInt(usunieto(Site.Sql("SELECT MIN(ID_POZYCJI) FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA = @k", New SqlParameter("@k", id)))))
                    Assert.Equal(1, CInt(usunieto(Site.Sql("SELECT MIN(ID_POZYCJI) FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA = @k", New SqlParameter("@k", id)))))
                    Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM KOSZYKI WHERE ID_KOSZYKA = @k", New SqlParameter("@k", id))))
                End Sub)
    End Sub
End Class
