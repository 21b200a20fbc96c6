''' <summary>
''' The catalogue (sklep.aspx) and the picture pages, against the site the start command runs,
''' as a visitor who is not signed in. Each test offers every article of the warehouse stand-in
''' (TOWARY) and puts the offer back as it was.
''' </summary>
<Collection("site")>
Public Class CatalogueTests
    ''' <summary>
    ''' Naming-container prefix that every posted control name below starts with; a form field is
    ''' named P &amp; the control's id.
    ''' </summary>
    Private Const P As String = "ctl00$ContentDane$"

    ''' <summary>A postback of the page tresc with the given fields (an event target, buttons, boxes).</summary>
    Private Shared Function Wyslij(gosc As Site, tresc As String, ParamArray pola() As String) As String
        ' The page markup is passed along with the fields, so the post is built from that page's
        ' state. A status other than 200 fails the test here rather than in a later check on the
        ' markup.
        Dim odp = gosc.Postback("/sklep.aspx", tresc, pola)
        Assert.Equal(200, odp.Status)
        Return odp.Tresc
    End Function

    ''' <summary>The names of the articles listed, in their order.</summary>
    Private Shared Function Nazwy(tresc As String) As List(Of String)
        ' Each grid row renders its name label with the id
        ' ctl00_ContentDane_gvArtykuly_ctlNN_lNazwa1. The pattern captures the text up to the next
        ' tag, and HtmlDecode turns entities back into characters so names compare as plain text.
        ' A page without the grid gives an empty list, not an error.
        Return Text.RegularExpressions.Regex.Matches(tresc, "id=""ctl00_ContentDane_gvArtykuly_ctl\d+_lNazwa1"">([^<]*)<").
            Cast(Of Text.RegularExpressions.Match).Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    <Fact>
    Public Sub ListShowsOfferOfDefaultWarehouseAndCategoryNarrowsIt()
        ' No query string, so the list is the one the catalogue opens with. The first name and the
        ' count of 20 fix its default content and order.
        Site.ZOferta("S4_", Sub()
                    Dim gosc As New Site()
                    Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                    Dim lista = Nazwy(strona)
                    Assert.Equal(20, lista.Count)
                    Assert.Contains("Młotek ślusarski 500 g", lista)
                    Assert.Equal("Farba emulsyjna biała 10 l", lista(0))
                    ' Elektronarzędzia, the second category by name.
                    lista = Nazwy(Wyslij(gosc, strona, "__EVENTTARGET", P & "tvKategorie", "__EVENTARGUMENT", "sel|0_1"))
                    ' The narrowing comes from the tree's own selection event (sel| plus a node
                    ' path) posted as event target and argument, not from a field. It is posted
                    ' from the first page's markup, so it runs in the same session.
                    Assert.Equal({"Pilarka tarczowa 190 mm", "Szlifierka kątowa 125 mm 900 W", "Wiertarka udarowa 750 W", "Wkrętarka akumulatorowa 18 V"}, lista)
                End Sub)
    End Sub

    <Fact>
    Public Sub SearchByFieldAllFieldsAndNoMatch()
        Site.ZOferta("S4_", Sub()
                    Dim gosc As New Site()
                    Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                    ' The term is lower case yet matches both paints, so the name search ignores
                    ' letter case. Each result page becomes the base of the next post.
                    strona = Wyslij(gosc, strona, P & "tbWyszukaj", "farba", P & "dlSzukajPo", "NAZWA", P & "bWyszukaj", "Szukaj")
                    Assert.Equal({"Farba emulsyjna biała 10 l", "Farba emulsyjna biała 3 l"}, Nazwy(strona))
                    ' An empty dlSzukajPo searches every field, so H-100 is matched as part of
                    ' longer trade indexes such as H-1001. Five articles carry it.
                    strona = Wyslij(gosc, strona, P & "tbWyszukaj", "H-100", P & "dlSzukajPo", "", P & "bWyszukaj", "Szukaj")
                    Assert.Equal(5, Nazwy(strona).Count)
                    ' A term that matches nothing leaves the grid without rows, and the page shows
                    ' the empty-list text instead.
                    strona = Wyslij(gosc, strona, P & "tbWyszukaj", "brak-takiego", P & "dlSzukajPo", "NAZWA", P & "bWyszukaj", "Szukaj")
                    Assert.Empty(Nazwy(strona))
                    Assert.Contains("Brak artykułów spełniających wybrane kryteria", strona)
                End Sub)
    End Sub

    <Fact>
    Public Sub SortingByPriceTurnsOnSecondClickAndPromotionFilterKeepsPromotions()
        Site.ZOferta("S4_", Sub()
                    Dim gosc As New Site()
                    Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                    ' Sort$CENA_BRUTTO is the GridView sort command for the gross price column.
                    ' The first click sorts ascending, so the screws come first.
                    strona = Wyslij(gosc, strona, "__EVENTTARGET", P & "gvArtykuly", "__EVENTARGUMENT", "Sort$CENA_BRUTTO")
                    Assert.Equal("Wkręty do drewna 4x40 mm", Nazwy(strona)(0))
                    ' The same command again reverses the direction, so the dearest article leads.
                    strona = Wyslij(gosc, strona, "__EVENTTARGET", P & "gvArtykuly", "__EVENTARGUMENT", "Sort$CENA_BRUTTO")
                    Assert.Equal("Pilarka tarczowa 190 mm", Nazwy(strona)(0))
                    ' Ticking cbPromo and searching keeps only promotional articles. The list is
                    ' compared in order, so the sort set by the two clicks is part of the
                    ' expectation.
                    strona = Wyslij(gosc, strona, P & "cbPromo", "on", P & "bWyszukaj", "Szukaj")
                    Assert.Equal({"Wkrętarka akumulatorowa 18 V", "Lakier bezbarwny do drewna 0,75 l", "Żarówka LED E27 9 W"}, Nazwy(strona))
                End Sub)
    End Sub

    <Fact>
    Public Sub ArticleWindowShowsDescriptionPricesAndSubstitutesAndRelatedArticles()
        Site.ZOferta("S4_", Sub()
                    Dim gosc As New Site()
                    ' id and mag in the query string open the article window directly for that
                    ' article in warehouse 1, with no postback.
                    Dim strona = gosc.Pobierz("/sklep.aspx?id=WKR-AKU-18V&mag=1").Tresc
                    Assert.Contains("Wkrętarka z dwubiegową przekładnią", strona)
                    Assert.Contains("E-2001", strona)
                    ' The gross price is the whole text of an element and uses a comma as decimal
                    ' separator.
                    Assert.Contains(">299,00<", strona)
                    ' The thumbnail link carries the article id and nr=1, with the ampersand
                    ' HTML-encoded in the markup.
                    Assert.Contains("zdjeciamini.aspx?id=WKR-AKU-18V&amp;nr=1", strona)
                    ' lbZamienniki is a link button, posted only as event target. The substitutes
                    ' listed include the article itself.
                    Dim zamienniki = Wyslij(gosc, strona, "__EVENTTARGET", P & "lbZamienniki")
                    Assert.Equal({"Wiertarka udarowa 750 W", "Wkrętarka akumulatorowa 18 V"}, Nazwy(zamienniki))
                    ' Posted from the substitutes page, so the window's article carries over from
                    ' one postback to the next.
                    Dim powiazane = Wyslij(gosc, zamienniki, "__EVENTTARGET", P & "lbPowiazane")
                    Assert.Equal({"Wkrętarka akumulatorowa 18 V", "Wkręty do drewna 4x40 mm"}, Nazwy(powiazane))
                End Sub)
    End Sub

    <Fact>
    Public Sub ExportSendsListWithChosenSeparator()
        Site.ZOferta("S4_", Sub()
                    Dim gosc As New Site()
                    Dim strona = gosc.Pobierz("/sklep.aspx").Tresc
                    ' otek ś is a fragment of the hammer's name only, so one article matches. The
                    ' export button answers with the file in place of the page.
                    Dim plik = Wyslij(gosc, strona, P & "tbWyszukaj", "otek ś", P & "dlSzukajPo", "NAZWA",
                                      P & "ddlSeparator", "|", P & "ddlStronaKodowa", "UTF", P & "bEksport", "Eksport")
                    ' Splitting on both CR and LF and dropping empty entries lets the check work
                    ' with either line ending.
                    Dim wiersze = plik.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    Assert.Equal("Nazwa|Indeks|Indeks handlowy|Jm|Cena netto|Cena brutto", wiersze(0))
                    ' The export writes prices with a dot as decimal separator, unlike the page.
                    Assert.Equal("Młotek ślusarski 500 g|MLT-500|H-1001|szt.|32.50|39.98", wiersze(1))
                    Assert.Equal(2, wiersze.Length)
                    ' The ł of Młotek: C5 82 in UTF-8, B3 in code page 1250.
                    Dim bajty = Function(kodowanie As String)
                                    ' WebClient is used to get the raw bytes. The session cookie
                                    ' of gosc is copied over so the post runs in the same session.
                                    Using klient As New WebClient()
                                        klient.Headers(HttpRequestHeader.Cookie) = gosc.Ciasteczka.GetCookieHeader(New Uri(Site.Adres))
                                        Dim pola As New Specialized.NameValueCollection()
                                        ' The hidden fields of a freshly fetched page, such as
                                        ' view state, are posted unchanged so the server takes the
                                        ' form as its own.
                                        For Each pole In Site.UkrytePola(gosc.Pobierz("/sklep.aspx").Tresc)
                                            pola(pole.Key) = pole.Value
                                        Next
                                        pola(P & "tbWyszukaj") = "otek ś"
                                        pola(P & "dlSzukajPo") = "NAZWA"
                                        pola(P & "ddlSeparator") = "|"
                                        pola(P & "ddlStronaKodowa") = kodowanie
                                        pola(P & "bEksport") = "Eksport"
                                        Dim dane = klient.UploadValues(Site.Adres & "/sklep.aspx", pola)
                                        ' Skips past the first LF (the header's end) and one more
                                        ' byte, the M, then takes two bytes. For a header ending
                                        ' at index 60, bytes 62 and 63 are the start of the ł in
                                        ' the chosen encoding.
                                        Return dane.Skip(Array.IndexOf(dane, CByte(10)) + 2).Take(2).ToArray()
                                    End Using
                                End Function
                    Assert.Equal(New Byte() {&HC5, &H82}, bajty("UTF"))
                    ' In code page 1250 the ł is a single byte, so the second byte taken is
                    ' already the o that follows.
                    Assert.Equal(New Byte() {&HB3, AscW("o")}, bajty("WINDOWS"))
                End Sub)
    End Sub

    <Fact>
    Public Sub PicturePagesSendArticlePicturesAndNophotoWithoutThem()
        ' A plain WebClient with no session cookie, so the picture pages are fetched as an
        ' anonymous visitor.
        Using klient As New WebClient()
            Dim zdjecie = klient.DownloadData(Site.Adres & "/zdjecie.aspx?id=WKR-AKU-18V&nr=2")
            ' The stored blob that nr=2 of this article is expected to return.
            Dim wBazie = CType(Site.Sql("SELECT ZDJECIE FROM MAG_ZDJECIE_ARTYKULU WHERE ID_BLOBA=5"), Byte())
            ' The page's own markup follows the picture, after its end marker.
            Assert.Equal(wBazie, zdjecie.Take(wBazie.Length).ToArray())
            ' Without nr, or with nr=0, the first picture is sent, as for nr=1.
            Dim pierwsze = klient.DownloadData(Site.Adres & "/zdjecie.aspx?id=WKR-AKU-18V&nr=1")
            Assert.Equal(pierwsze, klient.DownloadData(Site.Adres & "/zdjecie.aspx?id=WKR-AKU-18V"))
            Assert.Equal(pierwsze, klient.DownloadData(Site.Adres & "/zdjecie.aspx?id=WKR-AKU-18V&nr=0"))
            Dim miniatura = klient.DownloadData(Site.Adres & "/zdjeciamini.aspx?id=MLT-500")
            ' A real thumbnail starts with FF D8, the JPEG start-of-image marker.
            Assert.Equal({&HFF, &HD8}, miniatura.Take(2).Select(Function(b) CInt(b)).ToArray())
            Dim brak = klient.DownloadData(Site.Adres & "/zdjeciamini.aspx?id=WKR-ZEST-6")
            ' An article without pictures still gets an image response, a different one from a
            ' real thumbnail.
            Assert.StartsWith("Image/JPEG", klient.ResponseHeaders("Content-Type"))
            Assert.NotEqual(miniatura, brak)
        End Using
    End Sub

    <Fact>
    Public Sub ListPagesRowsAndPricesACustomerAtItsPriceLevel()
        Site.ZOferta("S4_", Sub()
                    ' Calls the stored procedure behind the list directly: warehouse 1, five rows
                    ' a page, net price descending. The output parameter returns the count of all
                    ' matching rows, not just the page.
                    Dim strona = Function(idKlienta As Integer, grupyCen As String, nr As Integer) As (Wiersze As DataTable, Ile As Decimal)
                                     Using cn As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=" & Site.Baza & ";User Id=sa;Password=Torravan1!")
                                         Dim cmd As New SqlCommand("SH_SelectArtykulUserAll", cn) With {.CommandType = CommandType.StoredProcedure}
                                         cmd.Parameters.AddWithValue("@id_magazynu", 1)
                                         cmd.Parameters.AddWithValue("@id_klienta", idKlienta)
                                         cmd.Parameters.AddWithValue("@czy_grupy_cen", grupyCen)
                                         cmd.Parameters.AddWithValue("@ilosc_wierszy_tabel", "5")
                                         cmd.Parameters.AddWithValue("@nr_strony", nr)
                                         cmd.Parameters.AddWithValue("@sortuj_po", "CENA_NETTO")
                                         cmd.Parameters.AddWithValue("@sort_kierunek", "DESC")
                                         Dim wynik = cmd.Parameters.Add("@ilosc_rekordow", SqlDbType.Decimal)
                                         wynik.Direction = ParameterDirection.Output
                                         Dim dt As New DataTable()
                                         ' Fill opens and closes the connection itself. The output
                                         ' value can only be read once the results are consumed,
                                         ' which Fill has done by the next line.
                                         Call New SqlDataAdapter(cmd).Fill(dt)
                                         Return (dt, CDec(wynik.Value))
                                     End Using
                                 End Function
                    ' Page 2 of five-row pages holds rows 6 to 10. The total of 20 is the whole
                    ' offer, the same count the catalogue showed.
                    Dim druga = strona(0, "NIE", 2)
                    Assert.Equal(20D, druga.Ile)
                    Assert.Equal(5, druga.Wiersze.Rows.Count)
                    Assert.Equal("Klucze płaskie 6-22 mm, 12 szt.", druga.Wiersze.Rows(0)("NAZWA"))
                    ' Client 1 (price level 2 of the warehouse) gets the level's price and its discount.
                    Dim klient = strona(1, "TAK", 1).Wiersze
                    ' Reads the level-2 net price of article 9 from the table, so the check
                    ' follows whatever figure is stored.
                    Dim poziom2 = CDec(Site.Sql("SELECT CENA_NETTO FROM MAG_CENA_ARTYKULU WHERE ID_ARTYKULU=9 AND ID_CENY=2"))
                    Assert.Equal("Pilarka tarczowa 190 mm", klient.Rows(0)("NAZWA"))
                    Assert.Equal(poziom2, CDec(klient.Rows(0)("CENA_NETTO")))
                    ' The row for a client priced by level also carries a discount above zero.
                    Assert.True(CDec(klient.Rows(0)("RABAT")) > 0)
                End Sub)
    End Sub
End Class
