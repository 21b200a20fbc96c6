Imports System.Text.RegularExpressions

''' <summary>
''' Drives the running site (scripts/start.sh) over HTTP as a browser does: one cookie container a
''' visitor, redirects read, not followed. Also changes the settings or the database and restarts
''' the web server, so that Application_Start reads them again.
''' </summary>
Public Class Site
    Public Shared ReadOnly Adres As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("TORRAVAN_PORT"), "8080")
    Public Shared ReadOnly Baza As String = If(Environment.GetEnvironmentVariable("TORRAVAN_DB"), "torravan")
    Public ReadOnly Ciasteczka As New CookieContainer()

    Public Shared ReadOnly Property Katalog As String
        Get
            Dim d As String = Directory.GetCurrentDirectory()
            While Not File.Exists(Path.Combine(d, "scripts", "start.sh"))
                d = Path.GetDirectoryName(d)
            End While
            Return d
        End Get
    End Property

    Public Shared ReadOnly Property Ustawienia As String
        Get
            Return Path.Combine(Katalog, "site", "App_Data", "ustawienia.xml")
        End Get
    End Property

    ''' <summary>GET or, with pola, POST (form-urlencoded); returns status, Location and body.</summary>
    Public Function Pobierz(sciezka As String, Optional pola As Dictionary(Of String, String) = Nothing) As (Status As Integer, Przekierowanie As String, Tresc As String)
        Dim req = CType(WebRequest.Create(Adres & sciezka), HttpWebRequest)
        req.AllowAutoRedirect = False
        req.CookieContainer = Ciasteczka
        req.Timeout = 120000
        If pola IsNot Nothing Then
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            Dim tekst = String.Join("&", pola.Select(Function(p) WebUtility.UrlEncode(p.Key) & "=" & WebUtility.UrlEncode(p.Value)))
            Dim dane = Text.Encoding.UTF8.GetBytes(tekst)
            Using s = req.GetRequestStream()
                s.Write(dane, 0, dane.Length)
            End Using
        End If
        Dim resp As HttpWebResponse
        Try
            resp = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            resp = CType(ex.Response, HttpWebResponse)
        End Try
        Using resp
            Using r As New StreamReader(resp.GetResponseStream(), Text.Encoding.UTF8)
                Return (CInt(resp.StatusCode), resp.Headers("Location"), r.ReadToEnd())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Posts page strona back from its last answer html: its hidden fields, no event target, then the
    ''' pairs of pola (name, value; Nothing drops the field): changed fields, a button's name and caption,
    ''' an image button's name.x and name.y, __EVENTTARGET and __EVENTARGUMENT.
    ''' </summary>
    Public Function Postback(strona As String, html As String, ParamArray pola() As String) As (Status As Integer, Przekierowanie As String, Tresc As String)
        Return Przeslij(strona, UkrytePola(html), pola)
    End Function

    ''' <summary>As Postback, from all that a browser posts of the form (Formularz), then pola.</summary>
    Public Function PostbackFormularza(strona As String, html As String, ParamArray pola() As String) As (Status As Integer, Przekierowanie As String, Tresc As String)
        Return Przeslij(strona, Formularz(html), pola)
    End Function

    ''' <summary>PostbackFormularza that expects the page back (200); returns its body.</summary>
    Public Function Wyslij(strona As String, html As String, ParamArray pola() As String) As String
        Dim odp = PostbackFormularza(strona, html, pola)
        Assert.Equal(200, odp.Status)
        Return odp.Tresc
    End Function

    Private Function Przeslij(strona As String, dane As Dictionary(Of String, String), pola() As String) As (Status As Integer, Przekierowanie As String, Tresc As String)
        dane("__EVENTTARGET") = ""
        dane("__EVENTARGUMENT") = ""
        For i = 0 To pola.Length - 1 Step 2
            If pola(i + 1) Is Nothing Then dane.Remove(pola(i)) Else dane(pola(i)) = pola(i + 1)
        Next
        Return Pobierz(strona, dane)
    End Function

    ''' <summary>What a browser posts of a page's form: hidden fields, enabled text boxes and text areas, ticked boxes, each list's chosen item.</summary>
    Public Shared Function Formularz(html As String) As Dictionary(Of String, String)
        Dim pola = UkrytePola(html)
        For Each m As Match In Regex.Matches(html, "<input [^>]*>")
            Dim tag = m.Value, nazwa = Regex.Match(tag, "name=""([^""]+)""")
            Dim typ = Regex.Match(tag, "type=""(\w+)""").Groups(1).Value
            If Not nazwa.Success OrElse tag.Contains("disabled") Then Continue For
            If typ = "checkbox" OrElse typ = "radio" Then
                If tag.Contains("checked") Then pola(nazwa.Groups(1).Value) = If(typ = "radio", WebUtility.HtmlDecode(Regex.Match(tag, "value=""([^""]*)""").Groups(1).Value), "on")
            ElseIf typ = "text" OrElse typ = "password" OrElse typ = "hidden" Then
                pola(nazwa.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(tag, "value=""([^""]*)""").Groups(1).Value)
            End If
        Next
        For Each m As Match In Regex.Matches(html, "<select name=""([^""]+)""([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            If m.Groups(2).Value.Contains("disabled") Then Continue For
            Dim w = Regex.Match(m.Groups(3).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not w.Success Then w = Regex.Match(m.Groups(3).Value, "<option value=""([^""]*)""")
            If w.Success Then pola(m.Groups(1).Value) = WebUtility.HtmlDecode(w.Groups(1).Value)
        Next
        For Each m As Match In Regex.Matches(html, "<textarea name=""([^""]+)""([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            If Not m.Groups(2).Value.Contains("disabled") Then pola(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(3).Value).TrimStart(vbCr(0), vbLf(0))
        Next
        Return pola
    End Function

    ''' <summary>Posts the sign-in form of page strona (a content page's fields carry the master's prefix); returns the answer.</summary>
    Public Function Zaloguj(login As String, haslo As String, Optional strona As String = "/login.aspx") As (Status As Integer, Przekierowanie As String, Tresc As String)
        Dim prefiks = If(strona = "/login.aspx", "", "ctl00$ContentDane$")
        Return Postback(strona, Pobierz(strona).Tresc, prefiks & "tbLogin", login, prefiks & "tbHaslo", haslo, prefiks & "bZaloguj", "Zaloguj")
    End Function

    ''' <summary>A visitor signed in on the login page as the admin of the default rows (README).</summary>
    Public Shared Function Administrator() As Site
        Dim s As New Site()
        Assert.EndsWith("/Admin/defaulta.aspx", s.Zaloguj("admin", "Admin123").Przekierowanie)
        Return s
    End Function

    ''' <summary>A visitor signed in on the login page as the default customer (README).</summary>
    Public Shared Function Klient() As Site
        Dim s As New Site()
        Assert.Equal(302, s.Zaloguj("klient@budmax.example", "Klient123").Status)
        Return s
    End Function

    ''' <summary>An admin signed in through the shop's login page, as a user of group 1 (password Haslo1!).</summary>
    Public Shared Function Admin(login As String) As Site
        If Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE LOGIN=@l", New SqlParameter("@l", login)) = 0 Then
            Sql("INSERT INTO UZYTKOWNICY (ID_GRUPY, LOGIN, HASLO, IMIE_U, NAZWISKO_U) VALUES (1, @l, 'Haslo1!', 'Anna', 'Admin')",
                New SqlParameter("@l", login))
        End If
        Dim s As New Site()
        Assert.EndsWith("/Admin/defaulta.aspx", s.Zaloguj(login, "Haslo1!").Przekierowanie)
        Return s
    End Function

    ''' <summary>The hidden fields of a page's form, for a postback.</summary>
    Public Shared Function UkrytePola(html As String) As Dictionary(Of String, String)
        Dim pola As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            pola(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return pola
    End Function

    ''' <summary>The text of the element whose id ends with _id ("" when the page has none).</summary>
    Public Shared Function Etykieta(html As String, id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(html, "id=""[^""]*_" & id & """[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    ''' <summary>Sets a shop parameter (PARAMETRY).</summary>
    Public Shared Sub UstawParametr(id As Integer, wartosc As String)
        Sql("UPDATE PARAMETRY SET WARTOSC_PARAMETRU=@w WHERE ID_PARAMETRU=@id", New SqlParameter("@w", wartosc), New SqlParameter("@id", id))
    End Sub

    ''' <summary>The decoded bodies of the mails to adres that hold tekst, as the SMTP stand-in printed them (waits up to 10 s for one).</summary>
    Public Shared Function Maile(adres As String, tekst As String) As List(Of String)
        For i = 1 To 40
            Dim log As String
            Using f As New FileStream("/tmp/torravan-smtp.log", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                log = New StreamReader(f).ReadToEnd()
            End Using
            Dim wynik = log.Split({"---------- MESSAGE FOLLOWS ----------"}, StringSplitOptions.None).
                Where(Function(m) m.Contains("To: " & adres & vbLf) AndAlso m.Contains("base64")).
                Select(Function(m) Text.Encoding.UTF8.GetString(Convert.FromBase64String(
                    Regex.Replace(Regex.Split(m, "\r?\n\r?\n")(1).Split({"------------ END"}, StringSplitOptions.None)(0), "\s", "")))).
                Where(Function(m) m.Contains(tekst)).ToList()
            If wynik.Count > 0 Then Return wynik
            Threading.Thread.Sleep(250)
        Next
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' Runs test with every article of the warehouse stand-in offered (TOWARY); afterwards TOWARY and
    ''' the tables named are as before (their copies meanwhile: kopia followed by the name).
    ''' </summary>
    Public Shared Sub ZOferta(kopia As String, test As Action, ParamArray tabele() As String)
        tabele = {"TOWARY"}.Concat(tabele).ToArray()
        For Each t In tabele
            Sql("DROP TABLE IF EXISTS " & kopia & t)
            Sql("CREATE TABLE " & kopia & t & " AS SELECT * FROM " & t)
        Next
        Try
            Sql("DELETE FROM TOWARY")
            Sql("INSERT INTO TOWARY (ID_ARTYKULU, ID_MAGAZYNU, ID_CENY) SELECT a.ID_ARTYKULU, a.ID_MAGAZYNU, a.ID_CENY_DOM FROM MAG_ARTYKUL a")
            Sql("CALL RT_OdswiezTowary('OPIS', 'M', NULL)")
            test()
        Finally
            For Each t In tabele
                Sql("DELETE FROM " & t)
                Sql("INSERT INTO " & t & " SELECT * FROM " & kopia & t)
                Sql("DROP TABLE " & kopia & t)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' After the page unloads the application (licence order, technical reset): a request that comes
    ''' while the old application goes down gets the host's 502, so this asks again until the site
    ''' answers, and returns that answer.
    ''' </summary>
    Public Shared Function PoRestarcie() As (Status As Integer, Przekierowanie As String, Tresc As String)
        Dim odp = New Site().Pobierz("/default.aspx")
        For i = 1 To 20
            If odp.Status <> 502 Then Exit For
            Threading.Thread.Sleep(500)
            odp = New Site().Pobierz("/default.aspx")
        Next
        Return odp
    End Function

    ''' <summary>Restarts the web server through the start command, as an administrator would.</summary>
    Public Shared Sub Restartuj()
        Dim p = Process.Start(New ProcessStartInfo("bash", "scripts/start.sh") With {
            .WorkingDirectory = Katalog, .UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadToEnd()
        p.WaitForExit()
    End Sub

    ''' <summary>
    ''' A statement on the shop database through the SQL Server stand-in; a name alone calls that
    ''' stored procedure. Returns the first column of the first row, if any.
    ''' </summary>
    Public Shared Function Sql(polecenie As String, ParamArray parametry() As SqlParameter) As Object
        Using cn As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=" & Baza & ";User Id=sa;Password=Torravan1!")
            cn.Open()
            Using cmd As New SqlCommand(polecenie, cn)
                If Not polecenie.Contains(" ") Then cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddRange(parametry)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Class
