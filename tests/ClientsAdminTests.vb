Imports System.Text.RegularExpressions

''' <summary>
''' The clients admin (Admin/klienci.aspx), the contractors' import
''' (Admin/kontrahenci.aspx) and a cart's lines (Admin/koszyki.aspx) for a signed-in admin, against
''' the site the start command runs. Each test deletes the clients, contractors and carts it adds and
''' puts back what it changes.
''' </summary>
<Collection("site")>
Public Class ClientsAdminTests
    ''' <summary>
    ''' Prefix of the UniqueID of every control in the AdminContent placeholder, so a posted field
    ''' is P plus the control's ID. The site collection makes xUnit run these tests one after
    ''' another, which the shared rows and the admin_a5 login rely on.
    ''' </summary>
    Const P As String = "ctl00$AdminContent$"
    Const Klienci As String = "/Admin/klienci.aspx"
    Const Kontrahenci As String = "/Admin/kontrahenci.aspx"

    ''' <summary>
    ''' Every test signs in as admin_a5, and Usun deletes the user row with that login in each
    ''' Finally.
    ''' </summary>
    Private Shared Function Admin() As Site
        Return Site.Admin("admin_a5")
    End Function

    ''' <summary>
    ''' Reads the number in the element whose ID ends in lCount. A page without that element gives
    ''' an empty group, and CInt then throws InvalidCastException.
    ''' </summary>
    Private Shared Function Ile(html As String) As Integer
        Return CInt(Regex.Match(html, "lCount"">(\d+)<").Groups(1).Value)
    End Function

    ''' <summary>The name of a control in the grid row that shows tekst.</summary>
    Private Shared Function WWierszu(html As String, tekst As String, kontrolka As String) As String
        ' Singleline lets a row span lines, and the lazy match keeps each row to its own tr.
        ' Matching ">" & tekst & "<" requires the whole element text, so "A5 Klient 1" does not
        ' hit "A5 Klient 10". First throws when no row matches.
        Dim wiersz = Regex.Matches(html, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match).First(Function(m) m.Value.Contains(">" & tekst & "<")).Value
        ' Returns the whole UniqueID whose last segment is kontrolka, or an empty string when that
        ' row has no such control.
        Return Regex.Match(wiersz, "name=""([^""]*\$" & kontrolka & ")""").Groups(1).Value
    End Function

    ''' <summary>Clients A5 Klient 01-22 without a contractor, in client group 2.</summary>
    Private Shared Sub Klienci22()
        ' seq_1_to_22 yields 1 to 22, and LPAD makes them 01 to 22, so only 10 to 19 start with
        ' "A5 Klient 1".
        Site.Sql("INSERT INTO KLIENCI (ID_GRUPY_KLIENTOW, NAZWA, MIEJSCOWOSC) SELECT 2, CONCAT('A5 Klient ', LPAD(seq, 2, '0')), 'A5 Miasto' FROM seq_1_to_22")
    End Sub

    Private Shared Sub Usun()
        ' Removes every client named with the A5 prefix, including imported contractors and the
        ' client made to be deleted.
        Site.Sql("DELETE FROM KLIENCI WHERE NAZWA LIKE 'A5 %'")
        ' Puts back the name, price, discount and group that the tests change on client 1.
        Site.Sql("UPDATE KLIENCI SET NAZWA = 'BUDMAX', ID_CENY = 2, RABAT = 0, ID_GRUPY_KLIENTOW = 1 WHERE ID_KLIENTA = 1")
        Site.Sql("DELETE FROM UZYTKOWNICY WHERE LOGIN = 'admin_a5'")
    End Sub

    <Fact>
    Public Sub ClientsAreListedPagedAndSearched()
        Try
            Klienci22()
            Dim s = Admin()
            ' Counted after Klienci22, so it includes the 22 new clients.
            Dim wszyscy = CInt(Site.Sql("SELECT COUNT(*) FROM KLIENCI"))
            Dim html = s.Pobierz(Klienci).Tresc
            Assert.Equal(wszyscy, Ile(html))
            ' One delete button per row shows the first page holds 20 rows.
            Assert.Equal(20, Regex.Matches(html, "\$ibUsun""").Count)
            Dim strona2 = s.Wyslij(Klienci, html, "__EVENTTARGET", P & "gvKlienci", "__EVENTARGUMENT", "Page$2")
            ' The second page holds the rest only while the table has 21 to 40 clients.
            Assert.Equal(wszyscy - 20, Regex.Matches(strona2, "\$ibUsun""").Count)
            Assert.Contains("A5 Klient 22", strona2)
            ' Posts from the first page's markup, not the second page's.
            html = s.Wyslij(Klienci, html, P & "tbWyszukaj", "A5 Klient 1", P & "bWyszukaj", "Wyszukaj")
            ' Example: 22 padded names give 10 matches, "A5 Klient 10" to "A5 Klient 19".
            Assert.Equal(10, Ile(html))
            html = s.Wyslij(Klienci, html, P & "tbWyszukaj", "nie ma takiego", P & "bWyszukaj", "Wyszukaj")
            Assert.Equal("Brak użytkowników spełniających wybrane kryteria", Site.Etykieta(html, "AdminContent_lInfo"))
        Finally
            Usun()
        End Try
    End Sub

    ''' <summary>BUDMAX has warehouse orders, the clients without a contractor none.</summary>
    <Fact>
    Public Sub ClientsAreFilteredByTheirLastOrderAndGroup()
        Try
            Klienci22()
            Dim s = Admin()
            Dim html = s.Pobierz(Klienci).Tresc
            ' With the days field at 99999 and the list at tak, BUDMAX is listed and none of the
            ' new clients are.
            Dim odp = s.Wyslij(Klienci, html, P & "tbIlDni", "99999", P & "dlZlozyli", "tak", P & "bWyszukaj", "Wyszukaj")
            Assert.Contains(">BUDMAX<", odp)
            Assert.DoesNotContain("A5 Klient", odp)
            ' With 1 day and nie, all 22 new clients qualify, plus any older client that fits,
            ' hence at least 22.
            odp = s.Wyslij(Klienci, html, P & "tbIlDni", "1", P & "dlZlozyli", "nie", P & "bWyszukaj", "Wyszukaj")
            Assert.Contains(">A5 Klient 01<", odp)
            Assert.True(Ile(odp) >= 22)
            ' A change of the group list posts back through __EVENTTARGET with no button. The
            ' count must equal the database count for group 2, and BUDMAX stays out because Usun
            ' keeps it in group 1.
            odp = s.Wyslij(Klienci, html, "__EVENTTARGET", P & "dlGrupyKlientow", P & "dlGrupyKlientow", "2")
            Assert.Equal(CInt(Site.Sql("SELECT COUNT(*) FROM KLIENCI WHERE ID_GRUPY_KLIENTOW = 2")), Ile(odp))
            Assert.DoesNotContain(">BUDMAX<", odp)
        Finally
            Usun()
        End Try
    End Sub

    ''' <summary>Not while a replication runs (it holds the lock RT_CzyTrwaReplikacja reads).</summary>
    <Fact>
    Public Sub ClientsGroupIsChangedButNotDuringReplication()
        Try
            Dim s = Admin()
            Dim html = s.Wyslij(Klienci, s.Pobierz(Klienci).Tresc, P & "tbWyszukaj", "BUDMAX", P & "bWyszukaj", "Wyszukaj")
            Dim grupa = WWierszu(html, "BUDMAX", "dlGrupaKlienta")
            ' A separate, unpooled connection holds the named lock. Closing it at End Using ends
            ' the session and releases the lock before the second save.
            Using cn As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=" & Site.Baza & ";User Id=sa;Password=Torravan1!;Pooling=false")
                cn.Open()
                ' The lock name is the current database name plus '.replikacja'. The call waits up
                ' to 5 seconds to take it, and its result is ignored.
                Dim blokada As New SqlCommand("SELECT GET_LOCK(CONCAT(DATABASE(), '.replikacja'), 5)", cn)
                blokada.ExecuteScalar()
                Dim odp = s.Wyslij(Klienci, html, grupa, "2", P & "bZapisz", "Zapisz")
                Assert.StartsWith("W tej chwili odbywa się replikacja", Site.Etykieta(odp, "AdminContent_lInfo"))
                ' Under the lock the save is refused, and client 1 stays in group 1.
                Assert.Equal(1, CInt(Site.Sql("SELECT ID_GRUPY_KLIENTOW FROM KLIENCI WHERE ID_KLIENTA = 1")))
            End Using
            ' The same post after the lock is released saves group 2.
            html = s.Wyslij(Klienci, html, grupa, "2", P & "bZapisz", "Zapisz")
            Assert.Equal("Zapisano zmiany", Site.Etykieta(html, "AdminContent_lInfo"))
            Assert.Equal(2, CInt(Site.Sql("SELECT ID_GRUPY_KLIENTOW FROM KLIENCI WHERE ID_KLIENTA = 1")))
            ' After the save, the replication job is left ENABLED.
            Assert.Equal("ENABLED", CStr(Site.Sql("SELECT STATUS FROM P_ScheduledJobs WHERE JOB_NAME = 'REPLIKACJA'")))
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub ClientsAreUpdatedFromTheWarehouse()
        Try
            ' Spoils name, price and discount so that the update must restore all three.
            Site.Sql("UPDATE KLIENCI SET NAZWA = 'A5 stara nazwa', ID_CENY = NULL, RABAT = 9 WHERE ID_KLIENTA = 1")
            Dim s = Admin()
            Dim html = s.Wyslij(Klienci, s.Pobierz(Klienci).Tresc, P & "bAktualizujDane", "Aktualizuj dane")
            Assert.Equal("Dane zostały zaktualizowane", Site.Etykieta(html, "AdminContent_lInfo"))
            ' CONCAT returns NULL when any part is NULL, so a price left NULL cannot match.
            Assert.Equal("BUDMAX|2|0.00", CStr(Site.Sql("SELECT CONCAT(NAZWA, '|', ID_CENY, '|', RABAT) FROM KLIENCI WHERE ID_KLIENTA = 1")))
            Assert.Contains(">BUDMAX<", html)
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub ClientIsDeletedButNotOneWithUsers()
        Try
            ' A client with no users, so deleting it must succeed.
            Site.Sql("INSERT INTO KLIENCI (ID_GRUPY_KLIENTOW, NAZWA) VALUES (1, 'A5 Do usunięcia')")
            Dim s = Admin()
            Dim html = s.Wyslij(Klienci, s.Pobierz(Klienci).Tresc, P & "tbWyszukaj", "A5 Do", P & "bWyszukaj", "Wyszukaj")
            Dim usun = WWierszu(html, "A5 Do usunięcia", "ibUsun")
            ' An image button's click arrives as name.x and name.y coordinates.
            Dim odp = s.Wyslij(Klienci, html, usun & ".x", "3", usun & ".y", "3")
            Assert.Equal("Klient został usunięty", Site.Etykieta(odp, "AdminContent_lInfo"))
            Assert.Equal(0, CInt(Site.Sql("SELECT COUNT(*) FROM KLIENCI WHERE NAZWA = 'A5 Do usunięcia'")))

            ' Posts from the markup taken before the delete.
            html = s.Wyslij(Klienci, html, P & "tbWyszukaj", "BUDMAX", P & "bWyszukaj", "Wyszukaj")
            usun = WWierszu(html, "BUDMAX", "ibUsun")
            odp = s.Wyslij(Klienci, html, usun & ".x", "3", usun & ".y", "3")
            ' BUDMAX has users, so it is refused and stays in the table.
            Assert.StartsWith("Nie można usunąć klienta, do którego należą użytkownicy", Site.Etykieta(odp, "AdminContent_lInfo"))
            Assert.Equal(1, CInt(Site.Sql("SELECT COUNT(*) FROM KLIENCI WHERE ID_KLIENTA = 1")))
        Finally
            Usun()
        End Try
    End Sub

    ''' <summary>
    ''' The warehouse's contractors 8200-8214 (A5 Kontrahent 01-15, in the warehouse stand-in) make
    ''' a second page; the checked ones become clients in the first client group.
    ''' </summary>
    <Fact>
    Public Sub ContractorsAreSearchedPagedSortedAndImported()
        ' Name of the warehouse database, used as the schema prefix for its KONTRAHENT table.
        Dim mag = CStr(Site.Sql("SELECT BAZA_MAG FROM BAZA_MAG"))
        Try
            ' IDs are 8199 plus seq, from 8200 to 8214. Each gets discount 4 and a distinct NIP.
            Site.Sql("INSERT INTO " & mag & ".KONTRAHENT (ID_KONTRAHENTA, ID_FIRMY, NAZWA, NIP, MIEJSCOWOSC, RABAT) SELECT 8199 + seq, 1, CONCAT('A5 Kontrahent ', LPAD(seq, 2, '0')), CONCAT('999', seq), 'A5 Miasto', 4 FROM seq_1_to_15")
            Dim wszyscy = CInt(Site.Sql("SELECT COUNT(*) FROM " & mag & ".KONTRAHENT WHERE ID_FIRMY = 1"))
            Dim s = Admin()
            Dim html = s.Pobierz(Kontrahenci).Tresc
            Assert.Equal(wszyscy, Ile(html))
            ' 20 checkboxes means 20 rows on the first page.
            Assert.Equal(20, Regex.Matches(html, "\$RowLevelCheckBox""").Count)
            Dim odp = s.Wyslij(Kontrahenci, html, "__EVENTTARGET", P & "gvKontrahenci", "__EVENTARGUMENT", "Page$2")
            Assert.Equal(wszyscy - 20, Regex.Matches(odp, "\$RowLevelCheckBox""").Count)

            html = s.Wyslij(Kontrahenci, html, P & "tbWyszukaj", "A5 Kontrahent", P & "bWyszukaj", "Wyszukaj")
            Assert.Equal(15, Ile(html))
            ' One sort click puts 15 before 01, so this first sort on NAZWA_MAG is descending.
            html = s.Wyslij(Kontrahenci, html, "__EVENTTARGET", P & "gvKontrahenci", "__EVENTARGUMENT", "Sort$NAZWA_MAG")
            Assert.True(html.IndexOf("A5 Kontrahent 15") < html.IndexOf("A5 Kontrahent 01"))

            ' Posting with no checkbox checked only gives the message.
            odp = s.Wyslij(Kontrahenci, html, P & "bImport", "Importuj zaznaczonych")
            Assert.Equal("Nie zaznaczono żadnego kontrahenta", Site.Etykieta(odp, "AdminContent_lInfo"))
            odp = s.Wyslij(Kontrahenci, html, WWierszu(html, "A5 Kontrahent 15", "RowLevelCheckBox"), "on",
                         WWierszu(html, "A5 Kontrahent 14", "RowLevelCheckBox"), "on", P & "bImport", "Importuj zaznaczonych")
            Assert.Equal("Zaimportowano kontrahentów: 2", Site.Etykieta(odp, "AdminContent_lInfo"))
            ' Contractors 14 and 15 are 8199 + 14 = 8213 and 8199 + 15 = 8214. They land in group
            ' 1, and the warehouse discount of 4 is copied as 4.00.
            Assert.Equal("8213|1|4.00,8214|1|4.00", CStr(Site.Sql("SELECT GROUP_CONCAT(CONCAT(ID_KONTRAHENTA, '|', ID_GRUPY_KLIENTOW, '|', RABAT) ORDER BY ID_KONTRAHENTA) FROM KLIENCI WHERE NAZWA LIKE 'A5 Kontrahent%'")))
            Dim lista = s.Wyslij(Klienci, s.Pobierz(Klienci).Tresc, P & "tbWyszukaj", "A5 Kontrahent", P & "bWyszukaj", "Wyszukaj")
            Assert.Equal(2, Ile(lista))

            ' Re-importing contractor 15 adds nothing, so an imported contractor is not
            ' duplicated.
            odp = s.Wyslij(Kontrahenci, odp, WWierszu(odp, "A5 Kontrahent 15", "RowLevelCheckBox"), "on", P & "bImport", "Importuj zaznaczonych")
            Assert.Equal("Zaimportowano kontrahentów: 0", Site.Etykieta(odp, "AdminContent_lInfo"))
            Assert.Equal(2, CInt(Site.Sql("SELECT COUNT(*) FROM KLIENCI WHERE NAZWA LIKE 'A5 Kontrahent%'")))
        Finally
            ' Removes the warehouse rows by their ID range. The clients imported from them go in
            ' Usun.
            Site.Sql("DELETE FROM " & mag & ".KONTRAHENT WHERE ID_KONTRAHENTA BETWEEN 8200 AND 8214")
            Usun()
        End Try
    End Sub

    ''' <summary>
    ''' A sent cart of the customer (user 2, client BUDMAX) with two lines, one with a note, opened from
    ''' the carts report; the articles are offered for the test when they are not.
    ''' </summary>
    <Fact>
    Public Sub CartIsOpenedFromTheCartsListWithItsLines()
        ' Lists which of articles 1 and 2 are not yet offered. GROUP_CONCAT gives NULL on no rows,
        ' so IFNULL keeps the IN lists below valid with '0'.
        Dim dodane = CStr(Site.Sql("SELECT IFNULL(GROUP_CONCAT(a.ID_ARTYKULU), '0') FROM MAG_ARTYKUL a WHERE a.ID_ARTYKULU IN (1, 2) AND a.ID_ARTYKULU NOT IN (SELECT t.ID_ARTYKULU FROM TOWARY t)"))
        Try
            ' Only the articles missing from TOWARY are added, and the Finally deletes only those,
            ' leaving existing offers untouched.
            Site.Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) SELECT ID_ARTYKULU, ID_MAGAZYNU, ID_CENY_DOM FROM MAG_ARTYKUL WHERE ID_ARTYKULU IN (" & dodane & ")")
            Site.Sql("CALL RT_OdswiezTowary('OPIS', 'M', NULL)")
            ' A cart for user 2 with status zatwierdzony, found again by its session ID.
            Site.Sql("INSERT INTO KOSZYKI (ID_SESJI, ID_UZYTKOWNIKA, ID_MAGAZYNU, STATUS) VALUES ('a5-koszyk', 2, 1, 'zatwierdzony')")
            Dim id = CStr(Site.Sql("SELECT ID_KOSZYKA FROM KOSZYKI WHERE ID_SESJI = 'a5-koszyk'"))
            ' Only the first line has a note, so exactly one note button is expected.
            Site.Sql("INSERT INTO POZYCJE_KOSZYKA (ID_KOSZYKA, ID_ARTYKULU, JM, ILOSC, CENA_NETTO, CENA_BRUTTO, OPIS) VALUES (" & id & ", 1, 'szt', 3, 10, 12.3, 'A5 pilne'), (" & id & ", 2, 'kpl', 1, 50, 61.5, NULL)")
            Dim s = Admin()
            Dim lista = s.Pobierz("/Admin/zestawienia.aspx?s=6").Tresc
            Dim podglad = WWierszu(lista, "a5-koszyk", "ibPodglad")
            ' Posts the report's hidden fields plus the preview button's coordinates, and expects
            ' a redirect to the cart page.
            Dim f = Site.UkrytePola(lista)
            f(podglad & ".x") = "3"
            f(podglad & ".y") = "3"
            Assert.EndsWith("/Admin/koszyki.aspx", s.Pobierz("/Admin/zestawienia.aspx?s=6", f).Przekierowanie)

            Dim html = s.Pobierz("/Admin/koszyki.aspx").Tresc
            ' Joins the texts of lID, lKlient and lStatus with "|", for example
            ' "<id>|BUDMAX|zatwierdzony".
            Assert.Equal(id & "|BUDMAX|zatwierdzony", String.Join("|", {"lID", "lKlient", "lStatus"}.Select(Function(l) Regex.Match(html, "_" & l & """>([^<]*)<").Groups(1).Value)))
            Assert.Contains("Młotek ślusarski 500 g", html)
            ' The gross price of 61.5 is shown with a decimal comma.
            Assert.Contains("61,50", html)
            Assert.Equal(1, Regex.Matches(html, "\$bOpis""").Count)
            ' ctl02 is the grid's first data row, which must be the line with the note for the
            ' textarea to show it.
            Dim opis = s.Wyslij("/Admin/koszyki.aspx", html, P & "gvKoszyki$ctl02$bOpis.x", "3", P & "gvKoszyki$ctl02$bOpis.y", "3")
            Assert.Matches("<textarea[^>]*>\s*A5 pilne</textarea>", opis)
            f = Site.UkrytePola(html)
            f(P & "bListaKoszykow") = "Wróć do listy"
            Assert.EndsWith("/Admin/zestawienia.aspx?s=6", s.Pobierz("/Admin/koszyki.aspx", f).Przekierowanie)
        Finally
            ' The lines are found through the cart row, so they are deleted before it.
            Site.Sql("DELETE FROM POZYCJE_KOSZYKA WHERE ID_KOSZYKA IN (SELECT k.ID_KOSZYKA FROM KOSZYKI k WHERE k.ID_SESJI = 'a5-koszyk')")
            Site.Sql("DELETE FROM KOSZYKI WHERE ID_SESJI = 'a5-koszyk'")
            Site.Sql("DELETE FROM TOWARY WHERE ID_ARTYKULU IN (" & dodane & ")")
            Usun()
        End Try
    End Sub
End Class
