Imports System.Text.RegularExpressions

''' <summary>
''' The connection settings page and the configuration page, for the signed-in
''' administrator, against the site the start command runs. Each test restores the settings file
''' and the parameters it changes.
''' </summary>
<Collection("site")>
Public Class ConfigurationTests
    ''' <summary>
    ''' Prefix of the UniqueID of every control in the AdminContent placeholder.
    ''' </summary>
    Private Const P As String = "ctl00$AdminContent$"

    ''' <summary>What a browser posts: enabled inputs, checked boxes, each list's chosen item.</summary>
    Private Shared Function Formularz(html As String, przycisk As String) As Dictionary(Of String, String)
        Dim pola = Site.Formularz(html)
        ' A button's name in the post makes the page raise that button's click, and any value
        ' works.
        pola(P & przycisk) = "x"
        Return pola
    End Function

    Private Shared Function Parametr(id As Integer) As String
        ' Reads one parameter's stored value by its ID, passed as a SQL parameter.
        Return CStr(Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU=@id", New SqlParameter("@id", id)))
    End Function

    <Fact>
    Public Sub ConnectionPageSavesSettingsThatTheRestartedApplicationUses()
        ' The settings file text and parameter 16 are kept so the Finally can put both back.
        Dim oryginal = File.ReadAllText(Site.Ustawienia)
        Dim magazyn = Parametr(16)
        Try
            Dim admin = Site.Administrator()
            Dim strona = admin.Pobierz("/Admin/defaulta.aspx").Tresc
            Assert.Contains("value=""127.0.0.1"" name=""" & P & "tbSerwer""", strona)
            Assert.Contains("value=""" & Site.Baza & """ name=""" & P & "tbBazaSklep""", strona)
            Assert.Contains("<option selected=""selected"" value=""MAGAZYN"">", strona)
            Assert.Contains("<option value=""2"">Sklep firmowy</option>", strona)

            Dim pola = Formularz(strona, "bZapisz")
            ' The server is written as address and port, and the saved file must carry it
            ' verbatim.
            pola(P & "tbSerwer") = "127.0.0.1,1433"
            ' The default-warehouse list's value is stored as parameter 16.
            pola(P & "dlDomyslnyMagazyn") = "2"
            Assert.Contains("Parametry połączeń zostały zapisane", admin.Pobierz("/Admin/defaulta.aspx", pola).Tresc)
            Assert.Contains("<serwer>127.0.0.1,1433</serwer>", File.ReadAllText(Site.Ustawienia))
            Assert.Equal("2", Parametr(16))

            ' A change of web.config restarts the application (Application_End, then
            ' Application_Start on the next request), which connects with the saved server.
            File.SetLastWriteTimeUtc(Path.Combine(Site.Katalog, "site", "web.config"), DateTime.UtcNow)
            Threading.Thread.Sleep(1000)
            ' After the restart, the first request redirects to /sklep.aspx.
            Assert.EndsWith("/sklep.aspx", Site.PoRestarcie().Przekierowanie)
            ' A fresh sign-in after the restart must show the saved server and warehouse 2
            ' selected.
            strona = Site.Administrator().Pobierz("/Admin/defaulta.aspx").Tresc
            Assert.Contains("value=""127.0.0.1,1433"" name=""" & P & "tbSerwer""", strona)
            Assert.Contains("<option selected=""selected"" value=""2"">", strona)
        Finally
            ' Restores the file and parameter 16, then restarts so the following tests see the
            ' original settings.
            File.WriteAllText(Site.Ustawienia, oryginal)
            Site.UstawParametr(16, magazyn)
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub EmptyServerGivesValidatorMessageAndSavesNothing()
        Dim oryginal = File.ReadAllText(Site.Ustawienia)
        Dim admin = Site.Administrator()
        Dim pola = Formularz(admin.Pobierz("/Admin/defaulta.aspx").Tresc, "bZapisz")
        ' An empty server must stop the save at the validator, so the file must read exactly as
        ' before.
        pola(P & "tbSerwer") = ""
        Dim odp = admin.Pobierz("/Admin/defaulta.aspx", pola).Tresc
        Assert.Contains("Podaj adres IP lub nazwę serwera!", odp)
        Assert.DoesNotContain("zostały zapisane", odp)
        Assert.Equal(oryginal, File.ReadAllText(Site.Ustawienia))
    End Sub

    <Fact>
    Public Sub ConfigurationPageSavesParametersAndSwitchesTheShopUses()
        ' Only these parameters are snapshotted before the Try and restored in the Finally.
        Dim zmienione = {25, 27, 32, 54}
        Dim przed = zmienione.ToDictionary(Function(id) id, Function(id) Parametr(id))
        Try
            Dim admin = Site.Administrator()
            Dim strona = admin.Pobierz("/Admin/konfiguracja.aspx").Tresc
            Assert.Contains("value=""Sklep Torravan""", strona)
            ' The tb54 box shows parameter 54's stored value.
            Assert.Matches("value=""" & przed(54) & """[^>]*name=""ctl00\$AdminContent\$tb54""", strona)
            Assert.Contains("<option selected=""selected"" value=""NAZWA"">", strona)

            Dim pola = Formularz(strona, "bZapisz")
            ' A checked box posts "on", which sets both parameters 32 and 27 to TAK.
            pola(P & "cbTech") = "on"
            pola(P & "cbUwierzytelnianie") = "on"
            pola(P & "tbLogin") = "smtp-a1"
            pola(P & "tb54") = "15"
            Assert.Contains("Parametry zostały zapisane.", admin.Pobierz("/Admin/konfiguracja.aspx", pola).Tresc)
            Assert.Equal("TAK", Parametr(32))
            Assert.Equal("TAK", Parametr(27))
            Assert.Equal("smtp-a1", Parametr(25))
            ' The replication job runs every parameter-54 minutes.
            Assert.Equal("15", CStr(Site.Sql("SELECT INTERVAL_VALUE FROM P_ScheduledJobs WHERE JOB_NAME='REPLIKACJA'")))
            ' Technical mode is on at once: the start page sends a visitor to the technical page.
            Assert.EndsWith("/tech.aspx", New Site().Pobierz("/default.aspx").Przekierowanie)
        Finally
            ' Puts back each snapshotted value, runs SH_JobStart and restarts the site.
            For Each zapis In przed
                Site.UstawParametr(zapis.Key, zapis.Value)
            Next
            Site.Sql("SH_JobStart")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub OutOfRangeNumberGivesPageMessageAndSavesNothing()
        Dim admin = Site.Administrator()
        Dim pola = Formularz(admin.Pobierz("/Admin/konfiguracja.aspx").Tresc, "bZapisz")
        ' A window width of 50 is rejected. The name change in the same post shows that nothing
        ' else is saved either: parameter 38 stays 400 and 22 keeps the shop name.
        pola(P & "tbSzerOkna") = "50"
        pola(P & "tbNazwaSklepu") = "Inna nazwa"
        Assert.Contains("Wpisano nieprawidłową szerokość okna. Ustawienia nie zostały zapisane!", admin.Pobierz("/Admin/konfiguracja.aspx", pola).Tresc)
        Assert.Equal("400", Parametr(38))
        Assert.Equal("Sklep Torravan", Parametr(22))

        ' A replication hour that is not a number: the same, and the replication job stays on.
        Dim godzina = Parametr(72)
        Try
            ' Both an empty hour and letters must give the same refusal.
            For Each wpis In {"", "ab"}
                ' Each attempt starts from a freshly loaded form.
                pola = Formularz(admin.Pobierz("/Admin/konfiguracja.aspx").Tresc, "bZapisz")
                pola(P & "tb72a") = wpis
                pola(P & "tbNazwaSklepu") = "Inna nazwa"
                Assert.Contains("Wpisano nieprawidłową godzinę replikacji. Ustawienia nie zostały zapisane!", admin.Pobierz("/Admin/konfiguracja.aspx", pola).Tresc)
                Assert.Equal("ENABLED", CStr(Site.Sql("SELECT STATUS FROM P_ScheduledJobs WHERE JOB_NAME = 'REPLIKACJA'")))
                Assert.Equal("Sklep Torravan", Parametr(22))
                Assert.Equal(godzina, Parametr(72))
            Next
        Finally
            ' Resets the name and hour even though they were asserted unchanged, so a failed
            ' assertion leaves nothing altered.
            Site.UstawParametr(22, "Sklep Torravan")
            Site.UstawParametr(72, godzina)
            Site.Sql("SH_JobStart")
        End Try
    End Sub
End Class
