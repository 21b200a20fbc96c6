Imports System.Text.RegularExpressions

''' <summary>
''' J17 and J18: the connection settings page and the configuration page, for the signed-in
''' administrator, against the site the start command runs. Each test restores the settings file
''' and the parameters it changes.
''' </summary>
<Collection("site")>
Public Class ConfigurationTests
    Private Const P As String = "ctl00$AdminContent$"

    ''' <summary>The administrator's sign-in on the shop's login page.</summary>
    Private Shared Function Administrator() As Site
        Dim s As New Site()
        s.Pobierz("/default.aspx")
        Dim strona = s.Pobierz("/login.aspx").Tresc
        Dim pola = Site.UkrytePola(strona)
        pola(Regex.Match(strona, "name=""([^""]*tbLogin)""").Groups(1).Value) = "admin"
        pola(Regex.Match(strona, "name=""([^""]*tbHaslo)""").Groups(1).Value) = "Admin123"
        pola(Regex.Match(strona, "name=""([^""]*bZaloguj)""").Groups(1).Value) = "Zaloguj"
        Assert.EndsWith("/Admin/defaulta.aspx", s.Pobierz("/login.aspx", pola).Przekierowanie)
        Return s
    End Function

    ''' <summary>What a browser posts: enabled inputs, checked boxes, each list's chosen item.</summary>
    Private Shared Function Formularz(html As String, przycisk As String) As Dictionary(Of String, String)
        Dim pola As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(html, "<(input|select)[^>]*name=""([^""]+)""[^>]*>")
            Dim tag = m.Value
            If tag.Contains("disabled") Then Continue For
            If m.Groups(1).Value = "select" Then
                Dim opcje = html.Substring(m.Index + m.Length, html.IndexOf("</select>", m.Index) - m.Index - m.Length)
                Dim wybrana = Regex.Match(opcje, "<option selected=""selected"" value=""([^""]*)""")
                If Not wybrana.Success Then wybrana = Regex.Match(opcje, "<option value=""([^""]*)""")
                If wybrana.Success Then pola(m.Groups(2).Value) = WebUtility.HtmlDecode(wybrana.Groups(1).Value)
            Else
                Dim typ = Regex.Match(tag, "type=""(\w+)""").Groups(1).Value
                If typ = "checkbox" Then
                    If tag.Contains("checked") Then pola(m.Groups(2).Value) = "on"
                ElseIf typ <> "submit" AndAlso typ <> "file" Then
                    pola(m.Groups(2).Value) = WebUtility.HtmlDecode(Regex.Match(tag, "value=""([^""]*)""").Groups(1).Value)
                End If
            End If
        Next
        pola(P & przycisk) = "x"
        Return pola
    End Function

    Private Shared Function Parametr(id As Integer) As String
        Return CStr(Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU=@id", New SqlParameter("@id", id)))
    End Function

    Private Shared Sub UstawParametr(id As Integer, wartosc As String)
        Site.Sql("UPDATE PARAMETRY SET WARTOSC_PARAMETRU=@w WHERE ID_PARAMETRU=@id", New SqlParameter("@w", wartosc), New SqlParameter("@id", id))
    End Sub

    <Fact>
    Public Sub ConnectionPageSavesSettingsThatTheRestartedApplicationUses()
        Dim oryginal = File.ReadAllText(Site.Ustawienia)
        Dim magazyn = Parametr(16)
        Try
            Dim admin = Administrator()
            Dim strona = admin.Pobierz("/Admin/defaulta.aspx").Tresc
            Assert.Contains("value=""127.0.0.1"" name=""" & P & "tbSerwer""", strona)
            Assert.Contains("value=""" & Site.Baza & """ name=""" & P & "tbBazaSklep""", strona)
            Assert.Contains("<option selected=""selected"" value=""MAGAZYN"">", strona)
            Assert.Contains("<option value=""2"">Sklep firmowy</option>", strona)

            Dim pola = Formularz(strona, "bZapisz")
            pola(P & "tbSerwer") = "127.0.0.1,1433"
            pola(P & "dlDomyslnyMagazyn") = "2"
            Assert.Contains("Parametry połączeń zostały zapisane", admin.Pobierz("/Admin/defaulta.aspx", pola).Tresc)
            Assert.Contains("<serwer>127.0.0.1,1433</serwer>", File.ReadAllText(Site.Ustawienia))
            Assert.Equal("2", Parametr(16))

            ' A change of web.config restarts the application (Application_End, then
            ' Application_Start on the next request), which connects with the saved server.
            File.SetLastWriteTimeUtc(Path.Combine(Site.Katalog, "site", "web.config"), DateTime.UtcNow)
            Threading.Thread.Sleep(1000)
            Assert.EndsWith("/sklep.aspx", New Site().Pobierz("/default.aspx").Przekierowanie)
            strona = Administrator().Pobierz("/Admin/defaulta.aspx").Tresc
            Assert.Contains("value=""127.0.0.1,1433"" name=""" & P & "tbSerwer""", strona)
            Assert.Contains("<option selected=""selected"" value=""2"">", strona)
        Finally
            File.WriteAllText(Site.Ustawienia, oryginal)
            UstawParametr(16, magazyn)
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub EmptyServerGivesValidatorMessageAndSavesNothing()
        Dim oryginal = File.ReadAllText(Site.Ustawienia)
        Dim admin = Administrator()
        Dim pola = Formularz(admin.Pobierz("/Admin/defaulta.aspx").Tresc, "bZapisz")
        pola(P & "tbSerwer") = ""
        Dim odp = admin.Pobierz("/Admin/defaulta.aspx", pola).Tresc
        Assert.Contains("Podaj adres IP lub nazwę serwera!", odp)
        Assert.DoesNotContain("zostały zapisane", odp)
        Assert.Equal(oryginal, File.ReadAllText(Site.Ustawienia))
    End Sub

    <Fact>
    Public Sub ConfigurationPageSavesParametersAndSwitchesTheShopUses()
        Dim zmienione = {25, 27, 32, 54}
        Dim przed = zmienione.ToDictionary(Function(id) id, Function(id) Parametr(id))
        Try
            Dim admin = Administrator()
            Dim strona = admin.Pobierz("/Admin/konfiguracja.aspx").Tresc
            Assert.Contains("value=""Sklep Torravan""", strona)
            Assert.Matches("value=""" & przed(54) & """[^>]*name=""ctl00\$AdminContent\$tb54""", strona)
            Assert.Contains("<option selected=""selected"" value=""NAZWA"">", strona)

            Dim pola = Formularz(strona, "bZapisz")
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
            For Each zapis In przed
                UstawParametr(zapis.Key, zapis.Value)
            Next
            Site.Sql("SH_JobStart")
            Site.Restartuj()
        End Try
    End Sub

    <Fact>
    Public Sub OutOfRangeNumberGivesPageMessageAndSavesNothing()
        Dim admin = Administrator()
        Dim pola = Formularz(admin.Pobierz("/Admin/konfiguracja.aspx").Tresc, "bZapisz")
        pola(P & "tbSzerOkna") = "50"
        pola(P & "tbNazwaSklepu") = "Inna nazwa"
        Assert.Contains("Wpisano nieprawidłową szerokość okna. Ustawienia nie zostały zapisane!", admin.Pobierz("/Admin/konfiguracja.aspx", pola).Tresc)
        Assert.Equal("400", Parametr(38))
        Assert.Equal("Sklep Torravan", Parametr(22))
    End Sub
End Class
