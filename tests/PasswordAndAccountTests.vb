Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The forgotten password (reminder mail with its link, then reset.aspx) and the
''' signed-in customer's own account page, with the default customer of the shop database script.
''' The customer's login, password, e-mail address and key are restored after each test.
''' </summary>
<Collection("site")>
Public Class PasswordAndAccountTests

    ''' <summary>
    ''' Drives the forgotten-password flow and the customer's own account page through HTTP
    ''' requests, and checks each outcome both in the returned page and in the UZYTKOWNICY row of
    ''' user 2. Every test wraps its steps in Try/Finally so PrzywrocKlienta runs even after a
    ''' failed assertion, because the other tests sign in with the constant login and password.
    ''' Wyslij fetches the page before posting it, so each postback is built from that page's
    ''' current form. Zaloguj turns a sign-in attempt into a yes/no on the redirect. A new Site is
    ''' used wherever a step must not share state with an earlier request.
    ''' </summary>
    Private Const Klient As String = "klient@budmax.example"
    Private Const HasloKlienta As String = "Klient123"
    ''' <summary>
    ''' Form fields on these pages carry this content prefix; Wyslij adds it to field names only,
    ''' never to their values.
    ''' </summary>
    Private Const Prefiks As String = "ctl00$ContentDane$"

    ''' <summary>
    ''' Puts user 2 back to a known state: login and e-mail both equal Klient, the known password,
    ''' no pending reset key and not blocked. Without it, a reset, block or login change made by one
    ''' test would break the sign-ins of the next.
    ''' </summary>
    Private Shared Sub PrzywrocKlienta()
        Site.Sql("UPDATE UZYTKOWNICY SET LOGIN=@l, HASLO=@h, EMAIL_U=@l, KLUCZ=NULL, CZY_ZABLOKOWANY='NIE' WHERE ID_UZYTKOWNIKA=2",
                 New SqlParameter("@l", Klient), New SqlParameter("@h", HasloKlienta))
    End Sub

    ''' <summary>Posts a page's form with these fields (names without the content prefix).</summary>
    Private Shared Function Wyslij(s As Site, strona As String, ParamArray pary() As String) As String
        ' Pairs alternate name, value, so even indexes get the prefix and odd ones pass through.
        ' For example ("tbLogin", x, "bReset", "Resetuj") becomes (Prefiks+"tbLogin", x,
        ' Prefiks+"bReset", "Resetuj").
        Return s.Postback(strona, s.Pobierz(strona).Tresc, pary.Select(Function(p, i) If(i Mod 2 = 1, p, Prefiks & p)).ToArray()).Tresc
    End Function

    ''' <summary>Signs in on the shop's login page; True when it sends the customer on to the shop.</summary>
    Private Shared Function Zaloguj(s As Site, login As String, haslo As String) As Boolean
        Dim odp = s.Zaloguj(login, haslo)
        ' Only a 302 whose target contains sklep.aspx counts as success; a login page shown again,
        ' or a redirect anywhere else, gives False.
        Return odp.Status = 302 AndAlso odp.Przekierowanie.Contains("sklep.aspx")
    End Function

    ''' <summary>
    ''' Requests a reminder, finds the mailed link, sets a new password through it, and then shows
    ''' that the same link is refused a second time.
    ''' </summary>
    <Fact>
    Public Sub ReminderMailLinkSetsNewPasswordOnce()
        Try
            Dim s As New Site()
            Dim odp = Wyslij(s, "/przypomnijhaslo.aspx", "tbLogin", Klient, "bReset", "Resetuj")
            Assert.Contains("została wysłana wiadomość", odp)
            ' The reminder stores a key on the user row. The test expects 15 characters and later
            ' requires the mailed link to carry exactly this key.
            Dim klucz = CStr(Site.Sql("SELECT KLUCZ FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA=2"))
            Assert.Equal(15, klucz.Length)
            Dim link As Match = Nothing
            ' The mail may arrive after the page has answered, so the lookup is retried up to 20
            ' times, 250 ms apart. That gives about five seconds before the NotNull check fails.
            For i = 1 To 20
                ' Group 1 keeps only the path and query of the href, with id=2 and this key. The
                ' host is dropped, so the link can be posted through Site.
                link = Site.Maile(Klient, "/reset.aspx?id=").Select(Function(m) Regex.Match(m, "href=""[^""]*(/reset\.aspx\?id=2&key=" & klucz & ")""")).FirstOrDefault(Function(m) m.Success)
                If link IsNot Nothing Then Exit For
                Threading.Thread.Sleep(250)
            Next
            Assert.NotNull(link)

            ' A separate Site follows the link, independent of the one that asked for the
            ' reminder.
            Dim r As New Site()
            Assert.Contains("Hasło zostało zmienione.", Wyslij(r, link.Groups(1).Value, "tbHaslo", "Nowe456", "tbHaslo2", "Nowe456", "bReset", "Zmień hasło"))
            ' Fresh sites for both attempts: the new password must work and the old one must now
            ' be refused.
            Assert.True(Zaloguj(New Site(), Klient, "Nowe456"))
            Assert.False(Zaloguj(New Site(), Klient, HasloKlienta))
            ' The link works once.
            Assert.Contains("został już wykorzystany", Wyslij(r, link.Groups(1).Value, "tbHaslo", "Inne789", "tbHaslo2", "Inne789", "bReset", "Zmień hasło"))
        Finally
            PrzywrocKlienta()
        End Try
    End Sub

    ''' <summary>
    ''' Covers each refusal in turn: an unknown login, an empty login, a blocked account, a reset
    ''' page without parameters, a key posted under another id, a non-numeric id and an empty new
    ''' password. It ends by showing that no stored password changed.
    ''' </summary>
    <Fact>
    Public Sub ReminderAndResetGiveTheirMessagesForUnknownEmptyBlockedAndWrongKey()
        Try
            Dim s As New Site()
            Assert.Contains("Nie ma takiego użytkownika zarejestrowanego w systemie.", Wyslij(s, "/przypomnijhaslo.aspx", "tbLogin", "nikt@nigdzie.example", "bReset", "Resetuj"))
            Dim pusty = Wyslij(s, "/przypomnijhaslo.aspx", "tbLogin", "", "bReset", "Resetuj")
            ' The empty login is stopped by the page's required-field validator, matched in the
            ' raw HTML, so no mail message may appear.
            Assert.Contains("RequiredFieldValidator1"" class=""obszKomWazne"" style=""color:Red;""> !", pusty)
            Assert.DoesNotContain("wysłana wiadomość", pusty)
            Site.Sql("UPDATE UZYTKOWNICY SET CZY_ZABLOKOWANY='TAK' WHERE ID_UZYTKOWNIKA=2")
            ' The mail count is taken before the blocked account's request and compared after it,
            ' proving the refusal sends no reminder.
            Dim maile = Site.Maile(Klient, "/reset.aspx?id=").Count
            Assert.Contains("jest zablokowane", Wyslij(s, "/przypomnijhaslo.aspx", "tbLogin", Klient, "bReset", "Resetuj"))
            Assert.Equal(maile, Site.Maile(Klient, "/reset.aspx?id=").Count)

            ' Without id and key, a plain GET already reports incomplete data.
            Assert.Contains("nieprawidłowe lub niepełne dane", s.Pobierz("/reset.aspx").Tresc)
            ' A key of another user, or an empty password, sets nothing.
            Site.Sql("UPDATE UZYTKOWNICY SET KLUCZ='abc' WHERE ID_UZYTKOWNIKA=2")
            ' The key abc belongs to user 2 but is posted with id=1, so the id and key do not
            ' match.
            Assert.Contains("Link do zmiany hasła jest nieprawidłowy", Wyslij(s, "/reset.aspx?id=1&key=abc", "tbHaslo", "Nowe456", "tbHaslo2", "Nowe456", "bReset", "Zmień hasło"))
            ' An id that is not a number is an invalid link, shown on the page and answered on posting.
            Assert.Contains("nieprawidłowe lub niepełne dane", s.Pobierz("/reset.aspx?id=2x&key=abc").Tresc)
            Assert.Contains("Link do zmiany hasła jest nieprawidłowy", Wyslij(s, "/reset.aspx?id=2x&key=abc", "tbHaslo", "Nowe456", "tbHaslo2", "Nowe456", "bReset", "Zmień hasło"))
            ' Here id 2 and its own key make a valid link, so only the empty password stops the
            ' change.
            Assert.Contains("Hasło nie może być puste.", Wyslij(s, "/reset.aspx?id=2&key=abc", "tbHaslo", "", "tbHaslo2", "", "bReset", "Zmień hasło"))
            ' Checking both users' passwords also shows that the earlier id=1 post changed nothing
            ' for user 1.
            Assert.Equal(HasloKlienta, CStr(Site.Sql("SELECT HASLO FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA=2")))
            Assert.Equal("Admin123", CStr(Site.Sql("SELECT HASLO FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA=1")))
        Finally
            PrzywrocKlienta()
        End Try
    End Sub

    ''' <summary>
    ''' Signs in, then changes e-mail, login and password in that order on the account page. It
    ''' checks that the new login and password work together and that rights and group are kept.
    ''' </summary>
    <Fact>
    Public Sub OwnAccountChangesLoginEmailAndPassword()
        Try
            Dim s As New Site()
            Assert.True(Zaloguj(s, Klient, HasloKlienta))
            Dim strona = s.Pobierz("/uzytkownikzmiana.aspx").Tresc
            Assert.Contains("Zmiana danych użytkownika: Jan Nowak", strona)
            ' The shown login is checked before any change, so the later e-mail assertion compares
            ' against a known start.
            Assert.Contains(">" & Klient & "</span>", strona)
            Assert.Contains("Adres e-mail został zmieniony", Wyslij(s, "/uzytkownikzmiana.aspx", "tbEmail", "jan@budmax.example", "tbEmail2", "jan@budmax.example", "bEmail", "Zmień e-mail"))
            Assert.Contains("Login został zmieniony", Wyslij(s, "/uzytkownikzmiana.aspx", "tbLogin", "jan.nowak", "tbLogin2", "jan.nowak", "bLogin", "Zmień login"))
            ' The password change still needs the old password in tbHaslo0, and it succeeds in the
            ' same session even after the login was changed.
            Assert.Contains("Hasło zostało zmienione.", Wyslij(s, "/uzytkownikzmiana.aspx", "tbHaslo0", HasloKlienta, "tbHaslo", "Haslo789", "tbHaslo2", "Haslo789", "bHaslo", "Zmień hasło"))
            Assert.Contains(">jan@budmax.example</span>", s.Pobierz("/uzytkownikzmiana.aspx").Tresc)
            Assert.True(Zaloguj(New Site(), "jan.nowak", "Haslo789"))
            ' The old login with the old password must fail, since both of them changed.
            Assert.False(Zaloguj(New Site(), Klient, HasloKlienta))
            ' The rights and the group stay as they were.
            Assert.Equal("TAK|2", CStr(Site.Sql("SELECT CONCAT(CZY_WZ, '|', ID_GRUPY) FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA=2")))
        Finally
            PrzywrocKlienta()
        End Try
    End Sub

    ''' <summary>
    ''' Each refused change must leave login, password and e-mail untouched, which the single
    ''' concatenated query near the end checks.
    ''' </summary>
    <Fact>
    Public Sub OwnAccountRefusesMismatchedEmptyTakenAndWrongOldPassword()
        Try
            Dim s As New Site()
            Assert.True(Zaloguj(s, Klient, HasloKlienta))
            Assert.Contains("Różne adresy e-mail!", Wyslij(s, "/uzytkownikzmiana.aspx", "tbEmail", "a@budmax.example", "tbEmail2", "b@budmax.example", "bEmail", "Zmień e-mail"))
            Assert.Contains("Różne loginy!", Wyslij(s, "/uzytkownikzmiana.aspx", "tbLogin", "a", "tbLogin2", "b", "bLogin", "Zmień login"))
            Assert.Contains("Wymagane pole jest puste!</span>", Wyslij(s, "/uzytkownikzmiana.aspx", "tbLogin", "", "tbLogin2", "", "bLogin", "Zmień login"))
            ' Taking the login already held by another user is refused. Only a non-empty lInfo
            ' message is required, not its wording.
            Assert.Matches("lInfo"" class=""obszKomWazne"">[^<]+<", Wyslij(s, "/uzytkownikzmiana.aspx", "tbLogin", "admin", "tbLogin2", "admin", "bLogin", "Zmień login"))
            Assert.Contains("Wpisane hasła różnią się od siebie.", Wyslij(s, "/uzytkownikzmiana.aspx", "tbHaslo0", HasloKlienta, "tbHaslo", "Haslo789", "tbHaslo2", "Haslo788", "bHaslo", "Zmień hasło"))
            Assert.Contains("Nieprawidłowe stare hasło.", Wyslij(s, "/uzytkownikzmiana.aspx", "tbHaslo0", "zle", "tbHaslo", "Haslo789", "tbHaslo2", "Haslo789", "bHaslo", "Zmień hasło"))
            ' CONCAT joins the three columns with "|", so one Equal covers all of them.
            Assert.Equal(Klient & "|" & HasloKlienta & "|" & Klient, CStr(Site.Sql("SELECT CONCAT(LOGIN, '|', HASLO, '|', EMAIL_U) FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA=2")))
            ' Without a sign-in the page sends the visitor to the start page.
            Assert.Equal(302, New Site().Pobierz("/uzytkownikzmiana.aspx").Status)
        Finally
            PrzywrocKlienta()
        End Try
    End Sub
End Class
