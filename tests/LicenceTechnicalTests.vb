Imports System.Text.RegularExpressions

''' <summary>
''' The licence page and the technical page, as a signed-in admin uses them. Each test
''' that changes data, settings or files restores them.
''' </summary>
<Collection("site")>
Public Class LicenceTechnicalTests
    ''' <summary>
    ''' Klik prepends this prefix to each bare control name, the same way the definitions tests do.
    ''' </summary>
    Private Const Pole As String = "ctl00$AdminContent$"
    Private Const Smtp As String = "/tmp/torravan-smtp.log"

    ''' <summary>Opens the page and posts it back with the given fields (names without the prefix).</summary>
    Private Shared Function Klik(s As Site, strona As String, ParamArray pola() As String) As (Status As Integer, Przekierowanie As String, Tresc As String)
        Dim otwarta = s.Pobierz(strona)
        Assert.Equal(200, otwarta.Status)
        ' Even positions are names, and they get the prefix unless they start with "__". So
        ' ("bAktywuj", "Aktywuj") becomes ("ctl00$AdminContent$bAktywuj", "Aktywuj"), and an
        ' __EVENTTARGET value must already carry the prefix.
        Return s.Postback(strona, otwarta.Tresc, pola.Select(Function(p, i) If(i Mod 2 = 1 OrElse p.StartsWith("__"), p, Pole & p)).ToArray())
    End Function

    ''' <summary>
    ''' Klik as the admin on a button that restarts the application: the click sends the admin to the
    ''' start page and from there to the shop; a moment later the application goes down, and its start
    ''' on the next request ends the open sessions (here one put in SESJE before the click).
    ''' </summary>
    Private Shared Sub KlikZRestartem(strona As String, ParamArray pola() As String)
        ' The session row is added before the click, so its DATA_ZAKONCZENIA can only be filled by
        ' the restart that follows.
        Site.Sql("INSERT INTO SESJE (ID_SESJI, NUMER_IP, DATA_SESJI) VALUES ('a7-reset', '127.0.0.1', NOW())")
        Try
            Dim s = Site.Administrator()
            Dim odp = Klik(s, strona, pola)
            Assert.Equal(302, odp.Status)
            Assert.Equal("/default.aspx", odp.Przekierowanie)
            Assert.Equal("/sklep.aspx", s.Pobierz("/default.aspx").Przekierowanie)
            Assert.Equal(200, s.Pobierz("/sklep.aspx").Status)
            Dim zakonczona As Boolean = False
            ' This polls up to ten times, one second apart. Each round makes a Site.PoRestarcie
            ' request, expects it to redirect to the shop, and stops as soon as the session shows
            ' an end time.
            For i = 1 To 10
                Threading.Thread.Sleep(1000)
                Assert.Equal("/sklep.aspx", Site.PoRestarcie().Przekierowanie)
                zakonczona = Not IsDBNull(Site.Sql("SELECT DATA_ZAKONCZENIA FROM SESJE WHERE ID_SESJI='a7-reset'"))
                If zakonczona Then Exit For
            Next
            Assert.True(zakonczona)
        Finally
            ' The session row is removed whether or not the restart was seen.
            Site.Sql("DELETE FROM SESJE WHERE ID_SESJI='a7-reset'")
        End Try
    End Sub

    Private Shared Function PoleTekstowe(html As String, id As String) As String
        ' This finds the input whose name ends in $ followed by id, then takes its value
        ' attribute, HTML-decoded. A missing field or value gives an empty string.
        Dim znacznik = Regex.Match(html, "<input[^>]*name=""[^""]*\$" & id & """[^>]*>").Value
        Return WebUtility.HtmlDecode(Regex.Match(znacznik, "value=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>Copies a table aside (a7kopia_name) and puts it back.</summary>
    Private Shared Sub Kopiuj(tabela As String)
        ' Any leftover copy from an interrupted run is dropped first, so the new copy holds the
        ' current rows.
        Site.Sql("DROP TABLE IF EXISTS a7kopia_" & tabela & "; CREATE TABLE a7kopia_" & tabela & " AS SELECT * FROM " & tabela)
    End Sub
    Private Shared Sub Przywroc(tabela As String)
        ' Foreign-key checks are off while the table is emptied and refilled, so the order of
        ' restores across related tables does not matter. The copy is dropped afterwards.
        Site.Sql("SET FOREIGN_KEY_CHECKS=0; DELETE FROM " & tabela & "; INSERT INTO " & tabela & " SELECT * FROM a7kopia_" & tabela &
                 "; SET FOREIGN_KEY_CHECKS=1; DROP TABLE a7kopia_" & tabela)
    End Sub

    Private Shared Function Licencja(kolumna As String) As String
        ' LICENCJA is read as a single value, so the table is expected to hold one row.
        Return CStr(Site.Sql("SELECT " & kolumna & " FROM LICENCJA"))
    End Function

    <Fact>
    Public Sub LicencePageShowsStoredDataAndNotActivated()
        Kopiuj("LICENCJA")
        Try
            Site.Sql("UPDATE LICENCJA SET NR_LICENCJI='L00001', KOD_INSTALACYJNY='KI-2014-000001', NIP='5250001009', ADRES_EMAIL='biuro@firma.local', KOD_AKTYWACYJNY='AAAA-BBBB-CCCC-DDDD'")
            Dim strona = Site.Administrator().Pobierz("/Admin/licencja.aspx").Tresc
            ' The stored activation code does not activate the program, yet every stored field is
            ' shown back in its box.
            Assert.Equal("Program nie jest aktywowany", Site.Etykieta(strona, "lLicencjatxt"))
            Assert.Equal("L00001", PoleTekstowe(strona, "tbNrLic"))
            Assert.Equal("KI-2014-000001", PoleTekstowe(strona, "tbKodInst"))
            Assert.Equal("5250001009", PoleTekstowe(strona, "tbNIP"))
            Assert.Equal("biuro@firma.local", PoleTekstowe(strona, "tbEmail"))
            Assert.Equal("AAAA-BBBB-CCCC-DDDD", PoleTekstowe(strona, "tbKodAkt"))
        Finally
            Przywroc("LICENCJA")
        End Try
    End Sub

    <Fact>
    Public Sub WrongActivationCodeIsRefusedAndDataStored()
        Kopiuj("LICENCJA")
        Try
            Dim odp = Klik(Site.Administrator(), "/Admin/licencja.aspx", "tbNrLic", "L00002", "tbKodInst", "KI-2014-000002", "tbNIP", "5250001009",
                           "tbEmail", "biuro@firma.local", "tbKodAkt", "ABCD-EFGH-IJKL-MNOP", "bAktywuj", "Aktywuj")
            Assert.Equal("Niepoprawne dane. Aplikacja nie została aktywowana.", Site.Etykieta(odp.Tresc, "lInfo2"))
            Assert.Equal("Program nie jest aktywowany", Site.Etykieta(odp.Tresc, "lLicencjatxt"))
            Assert.Equal("L00002", Licencja("NR_LICENCJI"))
            Assert.Equal("KI-2014-000002", Licencja("KOD_INSTALACYJNY"))
            Assert.Equal("ABCD-EFGH-IJKL-MNOP", Licencja("KOD_AKTYWACYJNY"))
        Finally
            Przywroc("LICENCJA")
        End Try
    End Sub

    <Fact>
    Public Sub ActivationNeedsEveryFieldAndALongEnoughShopAddress()
        Kopiuj("LICENCJA")
        ' The address is saved before the change, so the Finally block can restore it.
        Dim adres = CStr(Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU=23"))
        Try
            Dim s = Site.Administrator()
            ' An empty NIP gives the general all-fields message, while an empty activation code
            ' gets a message of its own.
            Dim odp = Klik(s, "/Admin/licencja.aspx", "tbNrLic", "L00003", "tbKodInst", "KI-2014-000003", "tbNIP", "",
                           "tbEmail", "biuro@firma.local", "tbKodAkt", "ABCD-EFGH-IJKL-MNOP", "bAktywuj", "Aktywuj")
            Assert.Equal("Wszystkie pola muszą być wypełnione, aby aktywować program!", Site.Etykieta(odp.Tresc, "lInfo2"))
            odp = Klik(s, "/Admin/licencja.aspx", "tbNrLic", "L00003", "tbKodInst", "KI-2014-000003", "tbNIP", "5250001009",
                       "tbEmail", "biuro@firma.local", "tbKodAkt", "", "bAktywuj", "Aktywuj")
            Assert.Equal("Pole Kod aktywacyjny musi być wypełnione!", Site.Etykieta(odp.Tresc, "lInfo2"))
            ' The shop address (parameter 23) is read at application start.
            Site.UstawParametr(23, "http://a.b")
            Site.Restartuj()
            odp = Klik(Site.Administrator(), "/Admin/licencja.aspx", "tbNrLic", "L00003", "tbKodInst", "KI-2014-000003", "tbNIP", "5250001009",
                       "tbEmail", "biuro@firma.local", "tbKodAkt", "ABCD-EFGH-IJKL-MNOP", "bAktywuj", "Aktywuj")
            Assert.Equal("""Adres internetowy sklepu"" w zakładce Konfiguracja jest za krótki!", Site.Etykieta(odp.Tresc, "lInfo2"))
        Finally
            ' The address is restored before the restart, so the application starts again with the
            ' original value.
            Site.UstawParametr(23, adres)
            Przywroc("LICENCJA")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub OrderMailCarriesLicenceFileToSmtp()
        Kopiuj("LICENCJA")
        Dim plik = Path.Combine(Site.Katalog, "site", "App_Data", "licencja.xml")
        ' The log's length before the test is the offset where this test's mail begins.
        Dim przed = New FileInfo(Smtp).Length
        Try
            ' The page restarts the application after the mail.
            KlikZRestartem("/Admin/licencja.aspx", "tbNrLic", "L00004", "tbKodInst", "KI-2014-000004", "tbNIP", "5250001009",
                           "tbEmail", "biuro@firma.local", "tbKodAkt", "", "__EVENTTARGET", Pole & "lbWyslijZamowienie")
            Dim xml = File.ReadAllText(plik)
            Assert.Contains("<nrlicencji>L00004</nrlicencji>", xml)
            ' The licence file is written to App_Data, and the version it names is checked as well
            ' as the number.
            Assert.Contains("<wersja>2014.1.1</wersja>", xml)
            Assert.Equal("L00004", Licencja("NR_LICENCJI"))
            Dim poczta As String
            Using f As New FileStream(Smtp, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                f.Seek(przed, SeekOrigin.Begin)
                poczta = New StreamReader(f).ReadToEnd()
            End Using
            Dim mail = poczta.Substring(poczta.LastIndexOf("To: licencje@producent.example"))
            ' The match takes the base64 body after the attachment header, up to the next MIME
            ' boundary. The whitespace in it is ignored by FromBase64String.
            Dim zalacznik = Regex.Match(mail, "filename=licencja.xml\s+([A-Za-z0-9+/=\s]+?)\s+--").Groups(1).Value
            Assert.Contains("<nrlicencji>L00004</nrlicencji>", Text.Encoding.UTF8.GetString(Convert.FromBase64String(zalacznik)))
        Finally
            Przywroc("LICENCJA")
            ' The licence file is deleted after LICENCJA is restored.
            File.Delete(plik)
        End Try
    End Sub

    <Fact>
    Public Sub ReplicationButtonReplicatesAndPageShowsState()
        Dim przed = CDec(Site.Sql("SELECT STAN FROM MAGAZYN.ARTYKUL WHERE ID_ARTYKULU=1"))
        Try
            Site.Sql("UPDATE MAGAZYN.ARTYKUL SET STAN=STAN+5 WHERE ID_ARTYKULU=1")
            Dim s = Site.Administrator()
            Dim odp = Klik(s, "/Admin/techniczna.aspx", "bReplikacja", "Replikuj")
            Assert.Equal("Dane zostały zreplikowane", Site.Etykieta(odp.Tresc, "lInfo"))
            ' The shop copy is expected at the saved warehouse stock plus 5, so the two are
            ' assumed equal before the test.
            Assert.Equal(przed + 5, CDec(Site.Sql("SELECT STAN FROM MAG_ARTYKUL WHERE ID_ARTYKULU=1")))
            Assert.Equal(2L, CLng(Site.Sql("SELECT COUNT(*) FROM P_ScheduledJobs WHERE STATUS='ENABLED'")))
            Assert.Contains("Status replikacji: zakończona poprawnie", s.Pobierz("/Admin/techniczna.aspx").Tresc)
        Finally
            Site.Sql("UPDATE MAGAZYN.ARTYKUL SET STAN=@s WHERE ID_ARTYKULU=1", New SqlParameter("@s", przed))
            ' After the warehouse stock is written back, this procedure is run again so the shop
            ' copy matches it.
            Site.Sql("SH_UpdateTowaryMag", New SqlParameter("@baza_mag", "MAGAZYN"), New SqlParameter("@pole_opisu", "OPIS"),
                     New SqlParameter("@gdzie_obrazki", "B"), New SqlParameter("@obsluga_jm", "M"))
        End Try
    End Sub

    <Fact>
    Public Sub RunningReplicationIsReportedAndNothingIsCopied()
        Dim przed = CDec(Site.Sql("SELECT STAN FROM MAG_ARTYKUL WHERE ID_ARTYKULU=1"))
        Dim przedMag = CDec(Site.Sql("SELECT STAN FROM MAGAZYN.ARTYKUL WHERE ID_ARTYKULU=1"))
        ' A replication holds this lock while it runs (RT_CzyTrwaReplikacja).
        Using cn As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=" & Site.Baza & ";User Id=sa;Password=Torravan1!;Pooling=false")
            cn.Open()
            ' This waits up to 5 seconds for the lock that the page checks for.
            Dim blokada As New SqlCommand("SELECT GET_LOCK(CONCAT(DATABASE(), '.replikacja'), 5)", cn)
            blokada.ExecuteScalar()
            Try
                Site.Sql("UPDATE MAGAZYN.ARTYKUL SET STAN=STAN+5 WHERE ID_ARTYKULU=1")
                Dim s = Site.Administrator()
                Dim odp = Klik(s, "/Admin/techniczna.aspx", "bReplikacja", "Replikuj")
                Assert.Equal("W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę.", Site.Etykieta(odp.Tresc, "lInfo"))
                Assert.Contains("Status replikacji: w toku", odp.Tresc)
                ' While the lock is held, the shop copy keeps its old stock even though the
                ' warehouse stock rose by 5.
                Assert.Equal(przed, CDec(Site.Sql("SELECT STAN FROM MAG_ARTYKUL WHERE ID_ARTYKULU=1")))
                Assert.Equal(2L, CLng(Site.Sql("SELECT COUNT(*) FROM P_ScheduledJobs WHERE STATUS='ENABLED'")))
            Finally
                Site.Sql("UPDATE MAGAZYN.ARTYKUL SET STAN=@s WHERE ID_ARTYKULU=1", New SqlParameter("@s", przedMag))
                ' The lock is released on the same connection that took it.
                blokada.CommandText = "SELECT RELEASE_LOCK(CONCAT(DATABASE(), '.replikacja'))"
                blokada.ExecuteScalar()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RebuildCreatesJobAgainAndReplicates()
        ' The event is dropped first, so the rebuild must create it again for the job count to
        ' reach 2.
        Site.Sql("DROP EVENT IF EXISTS REPLIKACJA_PELNA")
        Dim odp = Klik(Site.Administrator(), "/Admin/techniczna.aspx", "bOdbudowaReplikacji", "Odbuduj")
        Assert.Equal("Procedura odbudowy zakończyła działanie.", Site.Etykieta(odp.Tresc, "lInfo"))
        Assert.Equal(2L, CLng(Site.Sql("SELECT COUNT(*) FROM P_ScheduledJobs WHERE STATUS='ENABLED'")))
        Assert.Equal("OK", Site.Sql("SELECT STATUS FROM REPLIKACJA_STAN"))
    End Sub

    <Fact>
    Public Sub RestoreDefaultsGivesEveryParameterItsDefault()
        Kopiuj("PARAMETRY")
        Try
            ' Parameter 54 is moved off its default so the restore has something to change. The
            ' restore must bring it back to 30.
            Site.UstawParametr(54, "60")
            Dim odp = Klik(Site.Administrator(), "/Admin/techniczna.aspx", "bPrzywroc", "Przywróć")
            Assert.Equal("Wartości domyślne parametrów zostały przywrócone", Site.Etykieta(odp.Tresc, "lInfo"))
            ' <=> is the null-safe comparison, so a parameter whose value and default are both
            ' NULL counts as restored.
            Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM PARAMETRY WHERE NOT (WARTOSC_PARAMETRU <=> WARTOSC_PARAMETRU_DEFAULT)")))
            Assert.Equal("30", Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU=54"))
        Finally
            Przywroc("PARAMETRY")
        End Try
    End Sub

    <Fact>
    Public Sub CleanThumbnailsRemovesTheirFoldersOnly()
        Dim mini = Path.Combine(Site.Katalog, "site", "Obrazki", "mini")
        Directory.CreateDirectory(Path.Combine(mini, "A7-1"))
        Directory.CreateDirectory(Path.Combine(mini, "A7-2"))
        File.WriteAllText(Path.Combine(mini, "A7-1", "1.jpg"), "")
        ' There are two folders, one of them holding a file, and a loose file. The page must
        ' remove both folders, the non-empty one too, and keep the file.
        File.WriteAllText(Path.Combine(mini, "a7.txt"), "")
        Try
            Dim odp = Klik(Site.Administrator(), "/Admin/techniczna.aspx", "bCzyscMini", "Wyczyść")
            Assert.Equal("Miniaturki zostały usunięte", Site.Etykieta(odp.Tresc, "lInfo"))
            Assert.Empty(Directory.GetDirectories(mini))
            Assert.True(File.Exists(Path.Combine(mini, "a7.txt")))
        Finally
            ' Only the loose file needs removing, since the page deleted the folders.
            File.Delete(Path.Combine(mini, "a7.txt"))
        End Try
    End Sub

    <Fact>
    Public Sub CleanThumbnailsWithoutTheirFolderSaysSo()
        Dim mini = Path.Combine(Site.Katalog, "site", "Obrazki", "mini")
        ' The thumbnail folder is moved aside so the page finds nothing to clean. It is moved back
        ' whatever happens.
        Directory.Move(mini, mini & ".a7")
        Try
            Dim odp = Klik(Site.Administrator(), "/Admin/techniczna.aspx", "bCzyscMini", "Wyczyść")
            Assert.Equal("Wystąpił błąd przy usuwaniu miniaturek !", Site.Etykieta(odp.Tresc, "lInfo"))
        Finally
            Directory.Move(mini & ".a7", mini)
        End Try
    End Sub

    <Fact>
    Public Sub CleanDatabaseRemovesDataAndDetachesWarehouse()
        ' Every base table is copied, because cleaning the database empties many of them.
        Dim tabele = CStr(Site.Sql("SELECT GROUP_CONCAT(TABLE_NAME) FROM information_schema.TABLES WHERE TABLE_SCHEMA=DATABASE() AND TABLE_TYPE='BASE TABLE'")).Split(","c)
        ' The settings file is saved as text, since cleaning empties its bazamag element.
        Dim ustawienia = File.ReadAllText(Site.Ustawienia)
        For Each t In tabele
            Kopiuj(t)
        Next
        Try
            ' ON DUPLICATE KEY lets these inserts succeed whether or not article 7001 already
            ' exists.
            Site.Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) VALUES (7001, 1, 1) ON DUPLICATE KEY UPDATE ID_CENY=1")
            Site.Sql("INSERT INTO TOWARY_KAT_TREE (ID_ARTYKULU, KOD_TREE) VALUES (7001, '7001') ON DUPLICATE KEY UPDATE KOD_TREE=KOD_TREE")
            ' LAST_INSERT_ID ties the cart line to the cart inserted in the statement just before
            ' it.
            Site.Sql("INSERT INTO KOSZYKI (ID_SESJI, ID_MAGAZYNU) VALUES ('a7', 1); INSERT INTO POZYCJE_KOSZYKA (ID_KOSZYKA, ID_ARTYKULU, ILOSC) VALUES (LAST_INSERT_ID(), 7001, 1); " &
                     "INSERT INTO KLIENCI_TYMCZ (ID_SESJI) VALUES ('a7'); INSERT INTO ZAMOWIENIA (NUMER) VALUES ('a7')")
            Dim odp = Klik(Site.Administrator(), "/Admin/techniczna.aspx", "bCzyscBaze", "Czyść bazę")
            Assert.Equal("/default.aspx", odp.Przekierowanie)
            For Each t In {"TOWARY", "TOWARY_KAT_TREE", "CENNIKI_INDYWIDUALNE", "MAG_ARTYKUL", "MAG_KONTRAHENT", "KLIENCI", "SESJE", "ZDARZENIA", "KOSZYKI", "POZYCJE_KOSZYKA", "KLIENCI_TYMCZ", "ZAMOWIENIA"}
                Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM " & t)))
            Next
            Assert.True(IsDBNull(Site.Sql("SELECT BAZA_MAG FROM BAZA_MAG")))
            Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM P_ScheduledJobs")))
            Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM information_schema.VIEWS WHERE TABLE_SCHEMA=DATABASE() AND TABLE_NAME LIKE 'magv%'")))
            ' After cleaning, the settings file holds an empty bazamag element.
            Assert.Matches("<bazamag>\s*</bazamag>", File.ReadAllText(Site.Ustawienia))
            ' Settings, the administrator and the licence stay.
            Assert.Equal(0L, CLng(Site.Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE ID_KLIENTA IS NOT NULL")))
            Assert.Equal(1L, CLng(Site.Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE LOGIN='admin'")))
            ' All 76 parameters are still there.
            Assert.Equal(76L, CLng(Site.Sql("SELECT COUNT(*) FROM PARAMETRY")))
            Assert.Equal(1L, CLng(Site.Sql("SELECT COUNT(*) FROM LICENCJA")))
        Finally
            ' The settings file is restored and every table refilled. Then the replication is
            ' rebuilt and the application restarted, so later tests start from the original setup.
            File.WriteAllText(Site.Ustawienia, ustawienia)
            For Each t In tabele
                Przywroc(t)
            Next
            Site.Sql("SH_RebuildReplication")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub ResetEndsEverySessionAndStartsTheApplicationAgain()
        ' The restart check, session end included, is carried out by KlikZRestartem.
        KlikZRestartem("/Admin/techniczna.aspx", "bReset", "Restart")
    End Sub
End Class
