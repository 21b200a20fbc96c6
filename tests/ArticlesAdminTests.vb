''' <summary>
''' The articles admin (Admin/artykuly.aspx, Admin/artykuly2.aspx) for a signed-in admin,
''' against the site the start command runs. Each test puts back the offer (TOWARY, its tree links)
''' and the price parameters it changes.
''' </summary>
<Collection("site")>
Public Class ArticlesAdminTests
    ''' <summary>
    ''' Prefix of the post names of controls in the admin content area; every field name the tests
    ''' send is this prefix plus the control's own path, such as P &amp;
    ''' "gvArtykuly$ctl03$cbNowosc".
    ''' </summary>
    Const P As String = "ctl00$AdminContent$"
    ''' <summary>
    ''' Login that Site.Admin signs in with; both Przywroc and LinksAndSearchWithoutMatch delete the
    ''' UZYTKOWNICY row with this login when a test ends.
    ''' </summary>
    Const Login As String = "admin_a3"

    ''' <summary>An admin signed in through the shop's login page, with a user of group 1.</summary>
    Private Shared Function Admin() As Site
        Return Site.Admin(Login)
    End Function

    ''' <summary>A postback of the page in html: its hidden fields, the page's usual fields, then pola (Nothing drops a field).</summary>
    Private Shared Function Wyslij(s As Site, strona As String, html As String, ParamArray pola() As String) As String
        ' The usual fields come first and pola after them, so each test sends the list view ("W")
        ' searched by article name plus its own fields and button. Only artykuly.aspx also gets
        ' cbCenyDom ticked, and the price test posts cbCenyDom with Nothing to keep the default
        ' prices off.
        Dim odp = s.Postback(strona, html, {P & "dlPokaz", "W", P & "dlSzukajPo", "Nazwa artykułu"}.Concat(
            If(strona.EndsWith("artykuly.aspx"), {P & "cbCenyDom", "on"}, New String() {})).Concat(pola).ToArray())
        ' Checking the status on every postback stops a test at the failing request instead of at
        ' a later text assertion on an error page.
        Assert.Equal(200, odp.Status)
        Return odp.Tresc
    End Function

    ''' <summary>
    ''' Returns one warehouse's offered article ids as ascending comma-separated text, such as
    ''' "201,202"; with no rows GROUP_CONCAT yields NULL, which Convert.ToString turns into "", the
    ''' value the tests expect after disconnecting everything.
    ''' </summary>
    Private Shared Function Oferta(magazyn As Integer) As String
        Return Convert.ToString(Site.Sql("SELECT GROUP_CONCAT(ID_ARTYKULU ORDER BY ID_ARTYKULU) FROM TOWARY WHERE ID_MAGAZYNU=@m", New SqlParameter("@m", magazyn)))
    End Function

    ''' <summary>
    ''' Copies the tables the tests change into A3_ tables; each copy is dropped first so one left
    ''' by an interrupted run does not make CREATE TABLE fail. A test that calls it calls Przywroc
    ''' in Finally, which reads and then drops these copies.
    ''' </summary>
    Private Shared Sub Kopia()
        Site.Sql("DROP TABLE IF EXISTS A3_TOWARY")
        Site.Sql("CREATE TABLE A3_TOWARY AS SELECT * FROM TOWARY")
        Site.Sql("DROP TABLE IF EXISTS A3_KAT_TREE")
        Site.Sql("CREATE TABLE A3_KAT_TREE AS SELECT * FROM TOWARY_KAT_TREE")
        Site.Sql("DROP TABLE IF EXISTS A3_PARAMETRY")
        ' Only parameters 13 and 18 are kept, the two the price test changes (18 to NIE, 13 to 3).
        Site.Sql("CREATE TABLE A3_PARAMETRY AS SELECT * FROM PARAMETRY WHERE ID_PARAMETRU IN (13, 18)")
    End Sub

    ''' <summary>
    ''' Empties and refills TOWARY and the tree links from the copies, so rows a test deleted and
    ''' rows it inserted are both undone; the parameters are updated in place through a join on
    ''' their id, so no other PARAMETRY row is touched.
    ''' </summary>
    Private Shared Sub Przywroc()
        Site.Sql("DELETE FROM TOWARY")
        Site.Sql("INSERT INTO TOWARY SELECT * FROM A3_TOWARY")
        Site.Sql("DELETE FROM TOWARY_KAT_TREE")
        Site.Sql("INSERT INTO TOWARY_KAT_TREE SELECT * FROM A3_KAT_TREE")
        Site.Sql("UPDATE PARAMETRY p JOIN A3_PARAMETRY k ON k.ID_PARAMETRU = p.ID_PARAMETRU SET p.WARTOSC_PARAMETRU = k.WARTOSC_PARAMETRU")
        Site.Sql("DROP TABLE A3_TOWARY")
        Site.Sql("DROP TABLE A3_KAT_TREE")
        Site.Sql("DROP TABLE A3_PARAMETRY")
        ' The admin user row goes too, as in LinksAndSearchWithoutMatch, which makes no copy.
        Site.Sql("DELETE FROM UZYTKOWNICY WHERE LOGIN=@l", New SqlParameter("@l", Login))
    End Sub

    ''' <summary>The articles page showing warehouse 3 (201 Pilarka, 202 Lakier, 203 Przedłużacz).</summary>
    Private Shared Function Magazyn3(s As Site) As String
        ' A fresh GET followed by a postback whose event target is dlMagazyny with value 3 acts as
        ' the drop-down's own change, so the grid is bound for warehouse 3.
        Return Wyslij(s, "/Admin/artykuly.aspx", s.Pobierz("/Admin/artykuly.aspx").Tresc,
                      "__EVENTTARGET", P & "dlMagazyny", P & "dlMagazyny", "3")
    End Function

    <Fact>
    Public Sub ArticlesAreSelectedAllOrInvertedAndSaved()
        Kopia()
        Try
            ' With warehouse 3 emptied, its three articles are listed but none connected, which
            ' the counts below rely on.
            Site.Sql("DELETE FROM TOWARY WHERE ID_MAGAZYNU = 3")
            Dim s = Admin()
            Dim html = Magazyn3(s)
            ' The index fills a single digit after ctl0, so this names rows ctl02 to ctl09 only.
            Const Wiersz As String = P & "gvArtykuly$ctl0{0}$RowLevelCheckBox"
            ' Rows by name: ctl02 Lakier (202), ctl03 Pilarka (201), ctl04 Przedłużacz (203).
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", String.Format(Wiersz, 2), "on",
                                                                String.Format(Wiersz, 3), "on", P & "gvArtykuly$ctl03$cbNowosc", "on", P & "bZapisz", "Zapisz")
            Assert.Contains("Zmiany zostały zapisane", html)
            ' Ticking rows ctl02 and ctl03 and saving connects Lakier and Pilarka; the unticked
            ' Przedłużacz stays out.
            Assert.Equal("201,202", Oferta(3))
            ' The novelty ticked on Pilarka's row is stored with NOWOSC_DO still in the future.
            Assert.Equal(1, CInt(Site.Sql("SELECT CZY_NOWOSC FROM TOWARY WHERE ID_ARTYKULU = 201 AND NOWOSC_DO > NOW()")))
            ' With the default prices on, Pilarka gets net 299.00; the last argument compares to 2
            ' decimal places.
            Assert.Equal(299.0, CDbl(Site.Sql("SELECT CENA_NETTO FROM TOWARY WHERE ID_ARTYKULU = 201")), 2)
            ' Three articles listed, two of them connected.
            Assert.Contains("3 (podłączonych: 2)", html)
            ' A novelty ticked on a connected row is saved, and the "always available" flag, not on
            ' the page while parameter 31 is not 2, keeps its stored value.
            Site.Sql("UPDATE TOWARY SET ZAWSZE_DOSTEPNY = 1 WHERE ID_ARTYKULU = 202")
            ' A fresh warehouse page carries the saved state; both rows stay ticked and both
            ' novelty boxes are set.
            html = Wyslij(s, "/Admin/artykuly.aspx", Magazyn3(s), P & "dlMagazyny", "3", String.Format(Wiersz, 2), "on", String.Format(Wiersz, 3), "on",
                          P & "gvArtykuly$ctl02$cbNowosc", "on", P & "gvArtykuly$ctl03$cbNowosc", "on", P & "bZapisz", "Zapisz")
            Assert.Equal("1|1", CStr(Site.Sql("SELECT CONCAT(CZY_NOWOSC, '|', ZAWSZE_DOSTEPNY) FROM TOWARY WHERE ID_ARTYKULU = 202")))

            ' The select-all result is kept apart and html stays the previous page, so the
            ' following invert starts from the rows the test ticks itself.
            Dim zaznaczone = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", P & "bZaznacz", "x")
            Assert.Equal(3, Text.RegularExpressions.Regex.Matches(zaznaczone, "RowLevelCheckBox"" checked").Count)
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", String.Format(Wiersz, 2), "on",
                                                                String.Format(Wiersz, 3), "on", P & "bOdwroc", "x")
            ' Rows ctl02 and ctl03 were ticked, so inverting leaves only ctl04 checked.
            Assert.Equal(1, Text.RegularExpressions.Regex.Matches(html, "RowLevelCheckBox"" checked").Count)
            ' Saving with only Przedłużacz ticked disconnects the two rows left unticked.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", String.Format(Wiersz, 4), "on", P & "bZapisz", "Zapisz")
            Assert.Equal("203", Oferta(3))
        Finally
            Przywroc()
        End Try
    End Sub

    <Fact>
    Public Sub WarehouseIsAddedAndRemoved()
        Kopia()
        Try
            Site.Sql("DELETE FROM TOWARY WHERE ID_MAGAZYNU = 3")
            Dim s = Admin()
            ' The add-warehouse button connects every listed article of warehouse 3 in one step,
            ' three here.
            Dim html = Wyslij(s, "/Admin/artykuly.aspx", Magazyn3(s), P & "dlMagazyny", "3", P & "bDodajMagazyn", "x")
            Assert.Contains("Podłączono 3 artykułów.", html)
            Assert.Equal("201,202,203", Oferta(3))
            ' The remove-warehouse button disconnects all three again.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", P & "bUsunMagazyn", "x")
            Assert.Contains("Odłączono 3 artykułów.", html)
            Assert.Equal("", Oferta(3))
        Finally
            Przywroc()
        End Try
    End Sub

    <Fact>
    Public Sub CategoryIsAddedPricedAndRemoved()
        Kopia()
        Try
            Site.Sql("DELETE FROM TOWARY WHERE ID_MAGAZYNU = 3")
            Dim s = Admin()
            ' Categories of warehouse 3 by name: 0_0 Elektronarzędzia (201), 0_1 Elektryka (203), 0_2 Farby i lakiery (202).
            Const Elektronarzedzia As String = "ctl00_AdminContent_tvKategorie_cs_0_0"
            ' Ticking this node and pressing btvkat connects only the node's article, Pilarka
            ' (201).
            Dim html = Wyslij(s, "/Admin/artykuly.aspx", Magazyn3(s), P & "dlMagazyny", "3", Elektronarzedzia, "on", P & "btvkat", "x")
            Assert.Contains("Podłączono 1 artykułów.", html)
            Assert.Equal("201", Oferta(3))

            ' Prices per category: the default prices off, then level 3 (Specjalna) for the category.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", P & "cbCenyDom", Nothing, "__EVENTTARGET", P & "cbCenyDom")
            Assert.Equal("NIE", CStr(Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU = 18")))
            ' The price drop-down's change stores level 3 in parameter 13; cbCenyDom is posted
            ' unticked here and below so the default prices stay off.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", P & "cbCenyDom", Nothing, P & "dlCeny", "3", "__EVENTTARGET", P & "dlCeny")
            Assert.Equal("3", CStr(Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU = 13")))
            ' Changing prices for the ticked node gives Pilarka ID_CENY 3 and net 239.20, against
            ' the 299.00 the default prices gave in the first test.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", P & "cbCenyDom", Nothing, P & "dlCeny", "3", Elektronarzedzia, "on", P & "bZmianaCen", "x")
            Assert.Contains("Zmieniono poziom cen dla 1 artykułów.", html)
            Assert.Equal(3, CInt(Site.Sql("SELECT ID_CENY FROM TOWARY WHERE ID_ARTYKULU = 201")))
            Assert.Equal(239.2, CDbl(Site.Sql("SELECT CENA_NETTO FROM TOWARY WHERE ID_ARTYKULU = 201")), 2)

            ' btvkat2 disconnects the ticked node's article, leaving warehouse 3 empty.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", P & "cbCenyDom", Nothing, P & "dlCeny", "3", Elektronarzedzia, "on", P & "btvkat2", "x")
            Assert.Contains("Odłączono 1 artykułów.", html)
            Assert.Equal("", Oferta(3))
        Finally
            Przywroc()
        End Try
    End Sub

    <Fact>
    Public Sub PriceCheckMarksArticlesWhosePriceLevelHasNoPrice()
        Kopia()
        Try
            Site.Sql("DELETE FROM TOWARY WHERE ID_MAGAZYNU = 3")
            ' Only two rows are offered: Pilarka at level 2 and Lakier at level 9.
            Site.Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) VALUES (201, 3, 2), (202, 3, 9)")
            Dim s = Admin()
            Dim html = Magazyn3(s)
            Assert.Contains("Uwaga! Dla 1 artykułów wykryto", html)
            ' The MatchCollection is cast to Object so Assert.Single gets a generic sequence;
            ' exactly one row is painted yellow.
            Assert.Single(Text.RegularExpressions.Regex.Matches(html, "background-color:Yellow").Cast(Of Object))
            ' Switching the view to "C" lists only the flagged article, and it is Lakier, the row
            ' at level 9.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "3", P & "dlPokaz", "C", "__EVENTTARGET", P & "dlPokaz")
            Assert.Contains("1 (podłączonych: 1)", html)
            Assert.Contains("Lakier bezbarwny", html)
        Finally
            Przywroc()
        End Try
    End Sub

    <Fact>
    Public Sub SynchronisationOffersTheArticlesMarkedInTheWarehouse()
        Kopia()
        Try
            ' Warehouse 1's offer is cut down to article 3 alone before synchronising.
            Site.Sql("DELETE FROM TOWARY WHERE ID_MAGAZYNU = 1")
            Site.Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) VALUES (3, 1, 1)")
            Dim s = Admin()
            Dim html = Wyslij(s, "/Admin/artykuly.aspx", s.Pobierz("/Admin/artykuly.aspx").Tresc, P & "dlMagazyny", "1", P & "bSynch", "x")
            Assert.Contains("Podłączono 6 artykułów.", html)
            ' Six articles are offered afterwards and 3 is not among them, so synchronisation
            ' replaces the offer rather than adding to it.
            Assert.Equal("1,2,6,10,14,16", Oferta(1))
        Finally
            Przywroc()
        End Try
    End Sub

    <Fact>
    Public Sub LinksAndSearchWithoutMatch()
        ' No copy is taken because only the admin user row changes; Finally deletes that row
        ' alone.
        Dim s = Admin()
        Try
            Dim html = s.Pobierz("/Admin/artykuly.aspx").Tresc
            ' The links box is posted as event target; its links carry id and mag, with & written
            ' as &amp; in the HTML.
            Dim linki = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "1", P & "cbLinki", "on", "__EVENTTARGET", P & "cbLinki")
            Assert.Contains("/sklep.aspx?id=MLT-500&amp;mag=1", linki)
            ' The search is posted from the original page, not from the links page.
            html = Wyslij(s, "/Admin/artykuly.aspx", html, P & "dlMagazyny", "1", P & "tbWyszukaj", "nie ma takiego", P & "bWyszukaj", "x")
            Assert.Contains("Brak artykułów spełniających wybrane kryteria", html)
            Assert.Contains("0 (podłączonych: 0)", html)
        Finally
            Site.Sql("DELETE FROM UZYTKOWNICY WHERE LOGIN=@l", New SqlParameter("@l", Login))
        End Try
    End Sub

    <Fact>
    Public Sub ArticleIsAttachedToAndDetachedFromTreeNodes()
        Kopia()
        Try
            Site.Sql("DELETE FROM TOWARY WHERE ID_MAGAZYNU = 3")
            ' All three articles are offered, each at level 1, so every row of artykuly2.aspx can
            ' be chosen.
            Site.Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) VALUES (201, 3, 1), (202, 3, 1), (203, 3, 1)")
            Site.Sql("CALL RT_OdswiezTowary('OPIS', 'M', NULL)")
            Dim s = Admin()
            Const Strona As String = "/Admin/artykuly2.aspx"
            ' On this page Elektryka is node 0_2, unlike the 0_1 of the tree in the category test.
            Const Elektryka As String = "ctl00_AdminContent_tvKategorie_cs_0_2"
            Dim html = Wyslij(s, Strona, s.Pobierz(Strona).Tresc, "__EVENTTARGET", P & "dlMagazyny", P & "dlMagazyny", "3")
            ' Rows by name: ctl02 Lakier (202), ctl03 Pilarka (201), ctl04 Przedłużacz (203).
            html = Wyslij(s, Strona, html, P & "dlMagazyny", "3", "__EVENTTARGET", P & "gvArtykuly$ctl03$lbNazwa")
            ' Posting the node ticked while Pilarka is chosen stores one tree link for 201, with
            ' code "003".
            html = Wyslij(s, Strona, html, P & "dlMagazyny", "3", Elektryka, "on")
            Assert.Equal("003", CStr(Site.Sql("SELECT GROUP_CONCAT(KOD_TREE) FROM TOWARY_KAT_TREE WHERE ID_ARTYKULU = 201")))
            ' The node Elektryka now lists Pilarka beside its own Przedłużacz.
            Dim wezel = Wyslij(s, Strona, html, P & "dlMagazyny", "3", Elektryka, "on", "__EVENTTARGET", P & "tvKategorie", "__EVENTARGUMENT", "sel|0_2")
            ' The node view is kept in wezel, so html stays the page before it.
            Assert.Contains("Pilarka tarczowa", wezel)
            Assert.Contains("Przedłużacz", wezel)
            Assert.DoesNotContain("Lakier bezbarwny", wezel)
            ' Choosing another article leaves the links; unticking the node detaches it.
            html = Wyslij(s, Strona, html, P & "dlMagazyny", "3", Elektryka, "on", "__EVENTTARGET", P & "gvArtykuly$ctl02$lbNazwa")
            ' Choosing Lakier with the node still ticked leaves Pilarka's single link as it was.
            Assert.Equal(1, CInt(Site.Sql("SELECT COUNT(*) FROM TOWARY_KAT_TREE WHERE ID_ARTYKULU = 201")))
            html = Wyslij(s, Strona, html, P & "dlMagazyny", "3", "__EVENTTARGET", P & "gvArtykuly$ctl03$lbNazwa")
            ' Choosing Pilarka again renders the node box checked from its stored link.
            Assert.Contains(Elektryka & """ type=""checkbox"" checked", html)
            ' Posting with the node field left out unticks it, which deletes Pilarka's link.
            Wyslij(s, Strona, html, P & "dlMagazyny", "3")
            Assert.Equal(0, CInt(Site.Sql("SELECT COUNT(*) FROM TOWARY_KAT_TREE WHERE ID_ARTYKULU = 201")))
        Finally
            Przywroc()
        End Try
    End Sub
End Class
