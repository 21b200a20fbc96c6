''' <summary>
''' The start path and the information pages, against the site the start command runs.
''' Each test that changes settings or the database restores them and restarts the server.
''' </summary>
<Collection("site")>
Public Class StartTests

    <Fact>
    Public Sub StartPageSendsVisitorToShopB2BOrTechnicalPage()
        Dim log = Path.Combine(Site.Katalog, "site", "App_Data", "log.txt")
        Dim przed = If(File.Exists(log), New FileInfo(log).Length, 0)
        Site.Restartuj()
        Assert.Equal("/sklep.aspx", New Uri(New Site().Pobierz("/default.aspx").Przekierowanie).AbsolutePath)
        ' The start path wrote nothing to the application's log.
        Assert.Equal(przed, If(File.Exists(log), New FileInfo(log).Length, 0))
        Try
            Site.UstawParametr(8, "TAK")
            Site.Restartuj()
            Assert.Equal("/b2b.aspx", New Uri(New Site().Pobierz("/default.aspx").Przekierowanie).AbsolutePath)
            Site.UstawParametr(32, "TAK")
            Site.Restartuj()
            Assert.Equal("/tech.aspx", New Uri(New Site().Pobierz("/default.aspx").Przekierowanie).AbsolutePath)
        Finally
            Site.UstawParametr(8, "NIE")
            Site.UstawParametr(32, "NIE")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub EmptyServerSettingGivesStateXExplainedByErrorPage()
        Dim oryginal = File.ReadAllText(Site.Ustawienia)
        Try
            File.WriteAllText(Site.Ustawienia, oryginal.Replace("<serwer>127.0.0.1</serwer>", "<serwer></serwer>"))
            Site.Restartuj()
            Dim gosc As New Site()
            gosc.Pobierz("/default.aspx")
            Dim odp = gosc.Pobierz("/default.aspx")
            Assert.EndsWith("/Info/blad.aspx?id=X", odp.Przekierowanie)
            Assert.Contains("nie istnieje lub nie są wypełnione odpowiednie pola", gosc.Pobierz("/Info/blad.aspx?id=X").Tresc)
        Finally
            File.WriteAllText(Site.Ustawienia, oryginal)
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseVersionOtherThanApplicationGivesStateN()
        Try
            Site.Sql("UPDATE WERSJA SET NR_WERSJI='2012.1.1'")
            Site.Restartuj()
            Dim gosc As New Site()
            Assert.EndsWith("/Info/blad.aspx?id=N", gosc.Pobierz("/default.aspx").Przekierowanie)
            Assert.Contains("Wersje aplikacji i bazy danych nie są zgodne", gosc.Pobierz("/Info/blad.aspx?id=N").Tresc)
        Finally
            Site.Sql("UPDATE WERSJA SET NR_WERSJI='2014.1.1'")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub InformationPageShowsMessageInMasterFrameAndReturnsToShop()
        Dim gosc As New Site()
        Dim strona = gosc.Pobierz("/Info/info.aspx?id=12")
        Assert.Equal(200, strona.Status)
        Assert.Contains("Twoje konto jest zablokowane", strona.Tresc)
        ' The master page's frame: the company header and the licence note.
        Assert.Contains("Torravan Sp. z o.o.", strona.Tresc)
        Assert.Contains("nie został jeszcze zarejestrowany", strona.Tresc)
        Dim pola = Site.UkrytePola(strona.Tresc)
        pola("__EVENTTARGET") = "ctl00$ContentDane$lbSklep"
        pola("__EVENTARGUMENT") = ""
        Dim powrot = gosc.Pobierz("/Info/info.aspx?id=12", pola)
        ' A guest gets a new session row and goes back through the start page to the shop.
        Assert.Equal(302, powrot.Status)
        Assert.Equal("/default.aspx", New Uri(New Uri(Site.Adres), powrot.Przekierowanie).AbsolutePath)
    End Sub

    <Fact>
    Public Sub VisitorsArrivingAtOnceAllGetTheShop()
        ' The shop's meta tags are read again on every page, into a table that all requests share.
        For proba = 1 To 10
            Dim wizyty = Enumerable.Range(0, 4).Select(Function(i) Threading.Tasks.Task.Run(Function() New Site().Pobierz("/sklep.aspx"))).ToArray()
            For Each w In wizyty
                Assert.Equal((200, CStr(Nothing)), (w.Result.Status, w.Result.Przekierowanie))
            Next
        Next
    End Sub
End Class
