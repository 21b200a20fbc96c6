''' <summary>
''' The signed-in customer's orders, invoices and WZ, from the warehouse stand-in's
''' documents of contractor 2 (client 1, the default customer). The shop's orders (ZAMOWIENIA) and
''' any warehouse rows added here are removed again.
''' </summary>
<Collection("site")>
Public Class DocumentsTests

    ''' <summary>
    ''' Filtruj fetches the page again before posting, so a filter never depends on an earlier
    ''' postback. Empty defaults leave the end date and the number unset. For example, Filtruj(s,
    ''' "/zamowienia.aspx", "tbNumerZam", "", "XYZ") filters by number only.
    ''' </summary>
    Private Shared Function Filtruj(s As Site, strona As String, pole As String, data1 As String, Optional numer As String = "", Optional data2 As String = "") As String
        Return s.Postback(strona, s.Pobierz(strona).Tresc, "ctl00$ContentDane$tbData1", data1, "ctl00$ContentDane$tbData2", data2, "ctl00$ContentDane$" & pole, numer, "ctl00$ContentDane$bFiltruj", "Filtruj").Tresc
    End Function

    ''' <summary>
    ''' Posts event (Page$2, Sort$NUMER) of grid siatka back from html with data1 still in the open
    ''' filter panel's start date box; the page must come back (200), not an error.
    ''' </summary>
    Private Shared Function Przegladaj(s As Site, strona As String, html As String, siatka As String, zdarzenie As String, data1 As String) As String
        ' The filter panel's client state goes in as "false" together with the start date. The
        ' grid event is then raised from the page html given by the caller.
        Dim odp = s.Postback(strona, html, "ctl00$ContentDane$cpeFiltrNumeru$ClientState", "false", "ctl00$ContentDane$tbData1", data1,
                             "__EVENTTARGET", "ctl00$ContentDane$" & siatka, "__EVENTARGUMENT", zdarzenie)
        Assert.Equal(200, odp.Status)
        Return odp.Tresc
    End Function

    ''' <summary>The shop's orders: user 2 sent warehouse orders 1 and 3, the administrator order 2 (another contractor's).</summary>
    Private Shared Sub ZamowieniaSklepu()
        ' Only the two user-2 rows belong to the signed-in customer. The row of user 1 is there to
        ' show it is left out.
        Site.Sql("INSERT INTO ZAMOWIENIA (ID_UZYTKOWNIKA, NUMER, ID_ZAMOWIENIA_MAG) VALUES (2, 'SKL/1/2024', 1), (2, 'SKL/3/2024', 3), (1, 'SKL/2/2024', 2)")
    End Sub

    Private Shared Sub UsunZamowienia()
        ' Every shop order is removed, together with the warehouse orders numbered 8140 and up,
        ' which are the ones these tests insert.
        Site.Sql("DELETE FROM ZAMOWIENIA")
        Site.Sql("DELETE FROM MAG_ZAMOWIENIE WHERE ID_ZAMOWIENIA >= 8140")
    End Sub

    <Fact>
    Public Sub OrdersListFilterPreviewAndLineNote()
        Try
            ' The insert sits inside the Try, so rows are removed even if a later step fails.
            ZamowieniaSklepu()
            Dim s = Site.Klient()
            Dim lista = s.Pobierz("/zamowienia.aspx").Tresc
            Assert.Contains("SKL/1/2024", lista)
            Assert.Contains("SKL/3/2024", lista)
            Assert.DoesNotContain("SKL/2/2024", lista)
            ' A start date alone drops order 1, which is dated before it, and keeps order 3.
            Dim od = Filtruj(s, "/zamowienia.aspx", "tbNumerZam", "2024.04.01")
            Assert.Contains("SKL/3/2024", od)
            Assert.DoesNotContain("SKL/1/2024", od)
            Assert.Contains("Brak zamówień spełniających wybrane kryteria", Filtruj(s, "/zamowienia.aspx", "tbNumerZam", "", "XYZ"))
            ' The newest first: the second row is order 1.
            Dim odp = s.Postback("/zamowienia.aspx", lista, "__EVENTTARGET", "ctl00$ContentDane$gvZamowienia$ctl03$lbNumer")
            ' The redirect may be relative, so it is resolved against Site.Adres before its path
            ' is compared.
            Assert.Equal("/podgladzam.aspx", New Uri(New Uri(Site.Adres), odp.Przekierowanie).AbsolutePath)
            Dim podglad = s.Pobierz("/podgladzam.aspx").Tresc
            Assert.Contains("SKL/1/2024", podglad)
            Assert.Contains("Wkręty do drewna 4x40 mm", podglad)
            Assert.Contains("FV 1/2024", podglad)
            ' Line 2 has the customer's note.
            Dim opis = s.Postback("/podgladzam.aspx", podglad, "ctl00$ContentDane$gvZamowienie$ctl03$bOpis.x", "1", "ctl00$ContentDane$gvZamowienie$ctl03$bOpis.y", "1").Tresc
            ' The note is expected inside the textarea of the popup that opens.
            Assert.Contains("Pakowane w kartonach.</textarea>", opis)
            ' A reload finds the id already taken from the session: sent on as from the WZ preview, not an error.
            Dim ponownie = s.Pobierz("/podgladzam.aspx")
            ' The second GET must redirect to the start page, not fail.
            Assert.Equal(302, ponownie.Status)
            Assert.EndsWith("/default.aspx", ponownie.Przekierowanie)
        Finally
            UsunZamowienia()
        End Try
    End Sub

    <Fact>
    Public Sub OrdersPageSortAndCancelledOrderWithoutPreview()
        Try
            ' 21 more orders of contractor 2, the newest of them cancelled: two pages of 20.
            For i = 8140 To 8160
                ' Only order 8140 is inserted with the cancelled state. The rest are accepted.
                Site.Sql("INSERT INTO MAG_ZAMOWIENIE (ID_ZAMOWIENIA, ID_FIRMY, ID_MAGAZYNU, ID_KONTRAHENTA, NUMER, DATA, STAN_REALIZ) VALUES (@id, 1, 1, 2, @nr, '2024-05-01', @stan)",
                         New SqlParameter("@id", i), New SqlParameter("@nr", "ZO " & i), New SqlParameter("@stan", If(i = 8140, "anulowane", "przyjęte")))
                ' This runs on every pass, but on the first pass it already moves 8140 one day
                ' later than the others, making it the newest. The repeats change nothing.
                Site.Sql("UPDATE MAG_ZAMOWIENIE SET DATA = '2024-05-02' WHERE ID_ZAMOWIENIA = 8140")
                ' Each warehouse order gets a shop row for user 2, numbered T- plus its id, so the
                ' list shows them.
                Site.Sql("INSERT INTO ZAMOWIENIA (ID_UZYTKOWNIKA, NUMER, ID_ZAMOWIENIA_MAG) VALUES (2, @nr, @id)", New SqlParameter("@id", i), New SqlParameter("@nr", "T-" & i))
            Next
            ZamowieniaSklepu()
            Dim s = Site.Klient()
            Dim lista = s.Pobierz("/zamowienia.aspx").Tresc
            ' With 23 orders, the 20 newest fill page one and push older order 1 onto page 2.
            Assert.DoesNotContain("SKL/1/2024", lista)
            ' The cancelled order (first row) shows its number as text, with no preview or copy button.
            Dim anulowane = Text.RegularExpressions.Regex.Match(lista, "<tr[^>]*>(?:(?!</tr>).)*T-8140(?:(?!</tr>).)*</tr>", Text.RegularExpressions.RegexOptions.Singleline).Value
            ' ctl02 is the first row. The cancelled order's number is a plain label, lNumer, not a
            ' link.
            Assert.Contains("gvZamowienia_ctl02_lNumer", anulowane)
            Assert.DoesNotContain("bPodglad", anulowane)
            Assert.DoesNotContain("ibKopiuj", anulowane)
            ' The page event is raised from the first list's HTML, so it reuses that page's form.
            Dim strona2 = s.Postback("/zamowienia.aspx", lista, "__EVENTTARGET", "ctl00$ContentDane$gvZamowienia", "__EVENTARGUMENT", "Page$2").Tresc
            Assert.Contains("SKL/1/2024", strona2)
            ' T-8150 was on page one, so it must not appear among the remaining rows.
            Assert.DoesNotContain("T-8150", strona2)
            ' Sorted by number, descending first: T-... before SKL/...
            Dim wg = s.Postback("/zamowienia.aspx", lista, "__EVENTTARGET", "ctl00$ContentDane$gvZamowienia", "__EVENTARGUMENT", "Sort$NUMER").Tresc
            Assert.Contains("T-8160", wg)
            Assert.DoesNotContain("SKL/3/2024", wg)
            ' A malformed date left in the box: paging and sorting show the date message, not an error.
            Dim zla = Filtruj(s, "/zamowienia.aspx", "tbNumerZam", "2024.13.45")
            Assert.Contains("Błędny format daty", Przegladaj(s, "/zamowienia.aspx", zla, "gvZamowienia", "Page$2", "2024.13.45"))
            Assert.Contains("Błędny format daty", Przegladaj(s, "/zamowienia.aspx", zla, "gvZamowienia", "Sort$NUMER", "2024.13.45"))
            ' Only the first date: its second page still leaves out order 1 (2024-03-04).
            Dim od = Przegladaj(s, "/zamowienia.aspx", Filtruj(s, "/zamowienia.aspx", "tbNumerZam", "2024.04.01"), "gvZamowienia", "Page$2", "2024.04.01")
            Assert.Contains("SKL/3/2024", od)
            Assert.DoesNotContain("SKL/1/2024", od)

        Finally
            UsunZamowienia()
        End Try
    End Sub

    <Fact>
    Public Sub ClientOrdersIncludeWarehouseOrdersOnlyWithParameter48()
        Try
            ZamowieniaSklepu()
            ' This warehouse order belongs to contractor 2 but has no shop row, so only the
            ' warehouse source can return it.
            Site.Sql("INSERT INTO MAG_ZAMOWIENIE (ID_ZAMOWIENIA, ID_FIRMY, ID_MAGAZYNU, ID_KONTRAHENTA, NUMER, DATA) VALUES (8140, 1, 1, 2, 'ZO 8140', '2024-05-01')")
            ' With "NIE" the two shop orders of client 1 are counted. With "TAK" warehouse order
            ' 8140 is added, giving 3.
            Assert.Equal(2, Zamowienia("NIE"))
            Assert.Equal(3, Zamowienia("TAK"))
        Finally
            UsunZamowienia()
        End Try
    End Sub

    Private Shared Function Zamowienia(czyMag As String) As Integer
        ' The stored procedure is called directly on its own connection, without the site. It
        ' returns the number of rows the procedure yields.
        Using cn As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=" & Site.Baza & ";User Id=sa;Password=Torravan1!")
            cn.Open()
            Using cmd As New SqlCommand("SH_SelectZamowieniaKlient", cn) With {.CommandType = CommandType.StoredProcedure}
                cmd.Parameters.AddWithValue("@id_klienta", 1)
                cmd.Parameters.AddWithValue("@czy_zamowienia_mag", czyMag)
                Dim dt As New DataTable()
                dt.Load(cmd.ExecuteReader())
                Return dt.Rows.Count
            End Using
        End Using
    End Function

    <Fact>
    Public Sub CopyOrderIntoCartButNotFromAnotherWarehouse()
        Site.Sql("DROP TABLE IF EXISTS S7_TOWARY")
        ' TOWARY is copied into S7_TOWARY first; the Finally block rebuilds TOWARY from that copy.
        Site.Sql("CREATE TABLE S7_TOWARY AS SELECT * FROM TOWARY")
        ' The highest cart id before the test marks which carts are new. IFNULL gives 0 when
        ' KOSZYKI is empty.
        Dim ostatni = CLng(Site.Sql("SELECT IFNULL(MAX(ID_KOSZYKA), 0) FROM KOSZYKI"))
        Try
            ' Every warehouse article offered; order 8140 (the newest) is from warehouse 2.
            Site.Sql("DELETE FROM TOWARY")
            ' Each warehouse article is offered with its own warehouse and its ID_CENY_DOM as the
            ' price id.
            Site.Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) SELECT a.ID_ARTYKULU, a.ID_MAGAZYNU, a.ID_CENY_DOM FROM MAG_ARTYKUL a")
            Site.Sql("CALL RT_OdswiezTowary('OPIS', 'M', NULL)")
            ZamowieniaSklepu()
            ' Warehouse 2 makes this newest order the one whose copy is refused.
            Site.Sql("INSERT INTO MAG_ZAMOWIENIE (ID_ZAMOWIENIA, ID_FIRMY, ID_MAGAZYNU, ID_KONTRAHENTA, NUMER, DATA) VALUES (8140, 1, 2, 2, 'ZO 8140', '2024-05-01')")
            Site.Sql("INSERT INTO ZAMOWIENIA (ID_UZYTKOWNIKA, NUMER, ID_ZAMOWIENIA_MAG) VALUES (2, 'T-8140', 8140)")
            Dim s = Site.Klient()
            Dim lista = s.Pobierz("/zamowienia.aspx").Tresc
            ' The first row is order 8140. Its copy button is answered with a normal page (200)
            ' that carries the refusal text.
            Dim odmowa = s.Postback("/zamowienia.aspx", lista, "ctl00$ContentDane$gvZamowienia$ctl02$ibKopiuj.x", "1", "ctl00$ContentDane$gvZamowienia$ctl02$ibKopiuj.y", "1")
            Assert.Equal(200, odmowa.Status)
            Assert.Contains("nie można skopiowac", odmowa.Tresc)
            ' Order 1 (third row) from its preview: its three lines into a new cart of the user.
            s.Postback("/zamowienia.aspx", lista, "__EVENTTARGET", "ctl00$ContentDane$gvZamowienia$ctl04$lbNumer")
            ' The copy is started from the preview's lbKopiuj link. It ends in a redirect to the
            ' cart.
            Dim kopia = s.Postback("/podgladzam.aspx", s.Pobierz("/podgladzam.aspx").Tresc, "__EVENTTARGET", "ctl00$ContentDane$lbKopiuj")
            Assert.EndsWith("/Koszyk/koszyk.aspx", kopia.Przekierowanie)
            ' Only carts above the saved id are counted, and only those of user 2 for warehouse 1.
            ' Order 1's three lines must all be there.
            Assert.Equal(3L, CLng(Site.Sql("SELECT COUNT(*) FROM POZYCJE_KOSZYKA p JOIN KOSZYKI k ON k.ID_KOSZYKA = p.ID_KOSZYKA WHERE k.ID_KOSZYKA > @k AND k.ID_UZYTKOWNIKA = 2 AND k.ID_MAGAZYNU = 1", New SqlParameter("@k", ostatni))))
        Finally
            ' Cart lines are deleted before their carts. Then TOWARY is emptied and refilled from
            ' the copy, and the copy is dropped.
            Site.Sql("DELETE FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA > @k", New SqlParameter("@k", ostatni))
            Site.Sql("DELETE FROM KOSZYKI WHERE ID_KOSZYKA > @k", New SqlParameter("@k", ostatni))
            Site.Sql("DELETE FROM TOWARY")
            Site.Sql("INSERT INTO TOWARY SELECT * FROM S7_TOWARY")
            Site.Sql("DROP TABLE S7_TOWARY")
            UsunZamowienia()
        End Try
    End Sub

    <Fact>
    Public Sub InvoicesListPaymentsAndPreview()
        Dim s = Site.Klient()
        Dim lista = s.Pobierz("/faktury.aspx").Tresc
        Assert.Contains("FV 1/2024", lista)
        Assert.Contains("FV 4/2024", lista)
        Assert.DoesNotContain("FV 2/2024", lista)
        ' FV 4 is unpaid after its date: marked, and without a payments button; FV 1 has one payment.
        Assert.Contains("gvFaktury_ctl02_imgUwaga", lista)
        Assert.DoesNotContain("gvFaktury_ctl03_imgUwaga", lista)
        Assert.DoesNotContain("gvFaktury$ctl02$bZaplaty", lista)
        ' The second row is FV 1, the invoice with a payments button.
        Dim zaplaty = s.Postback("/faktury.aspx", lista, "ctl00$ContentDane$gvFaktury$ctl03$bZaplaty.x", "1", "ctl00$ContentDane$gvFaktury$ctl03$bZaplaty.y", "1").Tresc
        Assert.Contains("15.03.2024", zaplaty)
        Assert.Contains("Błędny format daty", Filtruj(s, "/faktury.aspx", "tbNumerFakt", "2024.13.45"))
        ' The same message is expected when the start date is valid and only the end date is
        ' malformed.
        Assert.Contains("Błędny format daty", Filtruj(s, "/faktury.aspx", "tbNumerFakt", "2024.01.01", "", "2024.13.45"))
        ' Only Przegladaj's own status check matters here, so the returned page is not used.
        Przegladaj(s, "/faktury.aspx", lista, "gvFaktury", "Sort$NUMER", "2024.13.45")
        ' The number filter is a fragment, "4/", which matches FV 4 and not FV 1.
        Dim filtr = Filtruj(s, "/faktury.aspx", "tbNumerFakt", "", "4/")
        Assert.Contains("FV 4/2024", filtr)
        Assert.DoesNotContain("FV 1/2024", filtr)
        s.Postback("/faktury.aspx", lista, "__EVENTTARGET", "ctl00$ContentDane$gvFaktury$ctl02$lbNumer")
        Dim podglad = s.Pobierz("/podgladfak.aspx").Tresc
        Assert.Contains("FV 4/2024", podglad)
        ' The amount is expected in the page's comma-decimal form.
        Assert.Contains("634,64", podglad)
        Assert.Contains("Pianka montażowa 750 ml", podglad)
        ' A reload finds the id already taken from the session: sent on as from the WZ preview, not an error.
        Assert.EndsWith("/default.aspx", s.Pobierz("/podgladfak.aspx").Przekierowanie)
    End Sub

    <Fact>
    Public Sub WzListFilterAndPreview()
        Dim s = Site.Klient()
        Dim lista = s.Pobierz("/dokmag.aspx").Tresc
        Assert.Contains("WZ 1/2024", lista)
        Assert.Contains("WZ 4/2024", lista)
        Assert.DoesNotContain("WZ 2/2024", lista)
        ' A start date alone keeps WZ 4 and drops the earlier WZ 1.
        Dim filtr = Filtruj(s, "/dokmag.aspx", "tbNumerZam", "2024.04.01")
        Assert.Contains("WZ 4/2024", filtr)
        Assert.DoesNotContain("WZ 1/2024", filtr)
        Assert.Contains("Błędny format daty", Filtruj(s, "/dokmag.aspx", "tbNumerZam", "2024.01.01", "", "2024.13.45"))
        Przegladaj(s, "/dokmag.aspx", lista, "gvDokmag", "Sort$NUMER", "2024.13.45")
        ' ctl03 is the second row, which is WZ 1.
        s.Postback("/dokmag.aspx", lista, "__EVENTTARGET", "ctl00$ContentDane$gvDokmag$ctl03$lbNumer")
        Dim podglad = s.Pobierz("/podgladwz.aspx").Tresc
        Assert.Contains("WZ 1/2024", podglad)
        Assert.Contains("Farba emulsyjna biała 10 l", podglad)
        Assert.Contains("BM/12/2024", podglad)
    End Sub

    <Fact>
    Public Sub GuestIsSentToStartPage()
        ' The preview pages are included, so a guest with no sign-in is turned away from them as
        ' well as from the lists.
        For Each strona In {"/zamowienia.aspx", "/faktury.aspx", "/dokmag.aspx", "/podgladzam.aspx", "/podgladfak.aspx", "/podgladwz.aspx"}
            Dim odp = New Site().Pobierz(strona)
            Assert.Equal(302, odp.Status)
            Assert.EndsWith("/default.aspx", odp.Przekierowanie)
        Next
    End Sub
End Class
