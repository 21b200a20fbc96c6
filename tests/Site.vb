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

    ''' <summary>An admin signed in through the shop's login page, as a user of group 1 (password Haslo1!).</summary>
    Public Shared Function Admin(login As String) As Site
        If Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE LOGIN=@l", New SqlParameter("@l", login)) = 0 Then
            Sql("INSERT INTO UZYTKOWNICY (ID_GRUPY, LOGIN, HASLO, IMIE_U, NAZWISKO_U) VALUES (1, @l, 'Haslo1!', 'Anna', 'Admin')",
                New SqlParameter("@l", login))
        End If
        Dim s As New Site()
        Dim pola = UkrytePola(s.Pobierz("/login.aspx").Tresc)
        pola("tbLogin") = login
        pola("tbHaslo") = "Haslo1!"
        pola("bZaloguj") = "Zaloguj"
        Assert.EndsWith("/Admin/defaulta.aspx", s.Pobierz("/login.aspx", pola).Przekierowanie)
        Return s
    End Function

    ''' <summary>The hidden fields of a page's form, for a postback.</summary>
    Public Shared Function UkrytePola(html As String) As Dictionary(Of String, String)
        Dim pola As New Dictionary(Of String, String)
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            pola(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return pola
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
