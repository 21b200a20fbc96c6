Imports System.Text.RegularExpressions

''' <summary>
''' The users admin (Admin/uzytkownicy.aspx, uzytkownikdodaj.aspx, uzytkownikedycja.aspx) for a
''' signed-in admin, against the site the start command runs. Each test deletes the users and the
''' client it adds and puts back the administrator's login and e-mail.
''' </summary>
<Collection("site")>
Public Class UsersAdminTests
    ''' <summary>
    ''' Prefix of the UniqueIDs of controls in the master page's AdminContent placeholder; every
    ''' posted field name must carry it to reach its control.
    ''' </summary>
    Const P As String = "ctl00$AdminContent$"
    ''' <summary>
    ''' Login of the account Admin() signs in with; Usun deletes any user with this login.
    ''' </summary>
    Const Login As String = "admin_a4"

    ''' <summary>An admin signed in through the shop's login page, with a user of group 1.</summary>
    Private Shared Function Admin() As Site
        Return Site.Admin(Login)
    End Function

    Private Shared Sub Usun()
        Site.Sql("UPDATE UZYTKOWNICY SET LOGIN = 'admin', EMAIL_U = 'sklep@torravan.local' WHERE ID_UZYTKOWNIKA = 1")
        Site.Sql("DELETE FROM UZYTKOWNICY WHERE LOGIN LIKE '%@a4.example' OR LOGIN=@l", New SqlParameter("@l", Login))
        Site.Sql("DELETE FROM KLIENCI WHERE NAZWA = 'A4 Klient'")
    End Sub

    ''' <summary>
    ''' The e-mail doubles as the login, and the password is Stare1. The new id is found by login,
    ''' so the e-mail must not already be a login.
    ''' </summary>
    Private Shared Function Uzytkownik(email As String, grupa As Integer) As Integer
        Site.Sql("INSERT INTO UZYTKOWNICY (ID_KLIENTA, ID_GRUPY, LOGIN, HASLO, IMIE_U, NAZWISKO_U, EMAIL_U) VALUES (1, @g, @e, 'Stare1', 'Olga', 'A4Nowa', @e)",
                 New SqlParameter("@g", grupa), New SqlParameter("@e", email))
        Return CInt(Site.Sql("SELECT ID_UZYTKOWNIKA FROM UZYTKOWNICY WHERE LOGIN=@e", New SqlParameter("@e", email)))
    End Function

    <Fact>
    Public Sub UsersAreListedSearchedAndPaged()
        Try
            ' seq_1_to_22 yields 22 users. Surnames are zero-padded (A4Zz01 to A4Zz22), so the
            ' search A4Zz1 matches exactly A4Zz10 to A4Zz19, ten users.
            Site.Sql("INSERT INTO UZYTKOWNICY (ID_KLIENTA, ID_GRUPY, LOGIN, HASLO, NAZWISKO_U) SELECT 1, 2, CONCAT('p', seq, '@a4.example'), 'x', CONCAT('A4Zz', LPAD(seq, 2, '0')) FROM seq_1_to_22")
            Dim s = Admin()
            ' Counted after signing in, so the total includes any user the sign-in added.
            Dim wszyscy = CInt(Site.Sql("SELECT COUNT(*) FROM UZYTKOWNICY"))
            Dim html = s.Pobierz("/Admin/uzytkownicy.aspx").Tresc
            Assert.Contains("lCount"">" & wszyscy & "<", html)
            ' Each grid row carries one delete button whose name ends in $bUsun, so counting them
            ' counts rows; a page holds 20.
            Assert.Equal(20, Regex.Matches(html, "\$bUsun""").Count)
            Dim strona2 = s.Wyslij("/Admin/uzytkownicy.aspx", html, "__EVENTTARGET", P & "gvUzytkownicy", "__EVENTARGUMENT", "Page$2")
            ' Page 2 holds the remaining wszyscy - 20 rows, which holds only while the total is 40
            ' or fewer.
            Assert.Equal(wszyscy - 20, Regex.Matches(strona2, "\$bUsun""").Count)
            Assert.Contains("A4Zz22", strona2)
            html = s.Wyslij("/Admin/uzytkownicy.aspx", html, P & "tbWyszukaj", "A4Zz1", P & "bWyszukaj", "Szukaj")
            Assert.Contains("lCount"">10<", html)
            ' Paging a search keeps to its matches.
            html = s.Wyslij("/Admin/uzytkownicy.aspx", html, P & "tbWyszukaj", "A4Zz", P & "bWyszukaj", "Szukaj")
            ' tbWyszukaj is resent with the page event, so page 2 shows the last 2 of the 22
            ' matches and the count still reads 22.
            strona2 = s.Wyslij("/Admin/uzytkownicy.aspx", html, P & "tbWyszukaj", "A4Zz", "__EVENTTARGET", P & "gvUzytkownicy", "__EVENTARGUMENT", "Page$2")
            Assert.Equal(2, Regex.Matches(strona2, "\$bUsun""").Count)
            Assert.Contains("lCount"">22<", strona2)
            html = s.Wyslij("/Admin/uzytkownicy.aspx", html, P & "tbWyszukaj", "nie ma takiego", P & "bWyszukaj", "Szukaj")
            ' The page HTML-encodes the Polish characters, so the response is decoded before
            ' matching.
            Assert.Contains("Brak użytkowników spełniających wybrane kryteria", WebUtility.HtmlDecode(html))
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub UserIsDeletedButNotTheAdministrator()
        Try
            Uzytkownik("olga@a4.example", 2)
            Dim s = Admin()
            ' The search leaves only the user with surname A4Nowa, so that user is the grid's
            ' first data row.
            Dim html = s.Wyslij("/Admin/uzytkownicy.aspx", s.Pobierz("/Admin/uzytkownicy.aspx").Tresc, P & "tbWyszukaj", "A4Nowa", P & "bWyszukaj", "Szukaj")
            ' ctl02 is the first data row, after the header. An image button posts click
            ' coordinates as .x and .y, and any values trigger it.
            html = s.Wyslij("/Admin/uzytkownicy.aspx", html, P & "gvUzytkownicy$ctl02$bUsun.x", "3", P & "gvUzytkownicy$ctl02$bUsun.y", "3")
            Assert.Equal("Użytkownik został usunięty.", Site.Etykieta(html, "AdminContent_lInfo"))
            Assert.Equal(0, CInt(Site.Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE LOGIN = 'olga@a4.example'")))

            ' Searching the administrator's e-mail puts user 1 in the first row; the delete is
            ' refused and the row stays.
            html = s.Wyslij("/Admin/uzytkownicy.aspx", html, P & "tbWyszukaj", "sklep@torravan.local", P & "bWyszukaj", "Szukaj")
            html = s.Wyslij("/Admin/uzytkownicy.aspx", html, P & "gvUzytkownicy$ctl02$bUsun.x", "3", P & "gvUzytkownicy$ctl02$bUsun.y", "3")
            Assert.Contains("Nie można usunąć konta administratora", html)
            Assert.Equal(1, CInt(Site.Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA = 1")))
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub NewUserIsAddedForAClientMailedAndSignsIn()
        Try
            Site.Sql("INSERT INTO KLIENCI (NAZWA, NAZWA_PELNA, NIP, MIEJSCOWOSC) VALUES ('A4 Klient', 'A4 Klient Sp. j.', '9990001122', 'Gdańsk')")
            Dim klient = CStr(Site.Sql("SELECT ID_KLIENTA FROM KLIENCI WHERE NAZWA = 'A4 Klient'"))
            Dim s = Admin()
            Const Strona As String = "/Admin/uzytkownikdodaj.aspx"
            ' Posting dlKlienci as the event target runs its change handler, which shows the
            ' selected client's full name.
            Dim html = s.Wyslij(Strona, s.Pobierz(Strona).Tresc, "__EVENTTARGET", P & "dlKlienci", P & "dlKlienci", klient)
            Assert.Contains("A4 Klient Sp. j.", html)
            ' Choosing group 1 sets the all-orders flag shown in lCzyWszystkieZam to TAK.
            html = s.Wyslij(Strona, html, "__EVENTTARGET", P & "dlGrupa", P & "dlGrupa", "1")
            Assert.Matches("lCzyWszystkieZam"">TAK<", html)
            html = s.Wyslij(Strona, html, P & "tbNazwisko", "Wiśniewska", P & "tbImie", "Ewa", P & "tbEmail", "ewa@a4.example",
                          P & "tbEmail2", "ewa@a4.example", P & "tbTelefon", "600 700 800", P & "bDodaj", "Dodaj")
            Assert.Equal("Użytkownik został dodany. Wyślij mu e-mail z danymi konta.", Site.Etykieta(html, "AdminContent_lInfo"))
            ' The stored row reads group|flag|client, e.g. 1|TAK|<client id>, and the e-mail
            ' became the login.
            Assert.Equal("1|TAK|" & klient, CStr(Site.Sql("SELECT CONCAT(ID_GRUPY, '|', CZY_WSZYSTKIE_ZAMOWIENIA, '|', ID_KLIENTA) FROM UZYTKOWNICY WHERE LOGIN = 'ewa@a4.example'")))

            html = s.Wyslij(Strona, html, P & "bWyslij", "Wyślij e-mail")
            Assert.Equal("E-mail został wysłany do użytkownika", Site.Etykieta(html, "AdminContent_lInfo"))
            ' Takes the last matching message so that mails left by earlier runs are ignored.
            Dim mail = Site.Maile("ewa@a4.example", "Login: ").Last()
            Assert.Contains("Login: ewa@a4.example", mail)
            Assert.Contains("Konto założono dla: A4 Klient Sp. j.", mail)
            ' The password reaches the test only through the mail; \S+ stops at the first
            ' whitespace.
            Dim haslo = Regex.Match(mail, "Hasło: (\S+)").Groups(1).Value

            ' A new Site carries none of the admin's cookies; a 302 from the login form means the
            ' mailed credentials were accepted.
            Dim klientSklepu As New Site()
            Dim pola = Site.UkrytePola(klientSklepu.Pobierz("/login.aspx").Tresc)
            pola("tbLogin") = "ewa@a4.example"
            pola("tbHaslo") = haslo
            pola("bZaloguj") = "Zaloguj"
            Assert.Equal(302, klientSklepu.Pobierz("/login.aspx", pola).Status)
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub AddingRefusesAnEmptyFieldOtherEmailsAndATakenLogin()
        Try
            Uzytkownik("olga@a4.example", 2)
            Dim s = Admin()
            Const Strona As String = "/Admin/uzytkownikdodaj.aspx"
            Dim html = s.Pobierz(Strona).Tresc
            ' Every post starts from the same freshly loaded page, so each refusal is tested on
            ' its own; here the surname is missing.
            Dim odp = s.Wyslij(Strona, html, P & "tbImie", "Olga", P & "tbEmail", "x@a4.example", P & "tbEmail2", "x@a4.example", P & "bDodaj", "Dodaj")
            Assert.Matches("rfvNazwisko"" style=""color:Red;"">Pole Nazwisko jest wymagane!", odp)
            odp = s.Wyslij(Strona, html, P & "tbNazwisko", "Nowa", P & "tbImie", "Olga", P & "tbEmail", "x@a4.example", P & "tbEmail2", "y@a4.example", P & "bDodaj", "Dodaj")
            Assert.Contains("Różne adresy e-mail!", odp)
            odp = s.Wyslij(Strona, html, P & "tbNazwisko", "Nowa", P & "tbImie", "Olga", P & "tbEmail", "olga@a4.example", P & "tbEmail2", "olga@a4.example", P & "bDodaj", "Dodaj")
            Assert.Equal("Użytkownik o loginie olga@a4.example już istnieje.", Site.Etykieta(odp, "AdminContent_lInfo"))
            ' Only the user added by Uzytkownik remains, so none of the three posts added a row.
            Assert.Equal(1, CInt(Site.Sql("SELECT COUNT(*) FROM UZYTKOWNICY WHERE LOGIN LIKE '%@a4.example'")))
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub UserIsEditedWithTheGroupsRightsAndMailed()
        Try
            Dim id = Uzytkownik("olga@a4.example", 2)
            Dim s = Admin()
            Dim strona = "/Admin/uzytkownikedycja.aspx?id=" & id
            ' The group change posts back first and shows TAK before the form is saved.
            Dim html = s.Wyslij(strona, s.Pobierz(strona).Tresc, "__EVENTTARGET", P & "dlGrupa", P & "dlGrupa", "1")
            Assert.Matches("lCzyWszystkieZam"">TAK<", html)
            html = s.Wyslij(strona, html, P & "tbNazwisko", "A4Zmieniona", P & "tbTelefon", "500 600 700", P & "bZapisz", "Zapisz zmiany")
            Assert.Equal("Zmiany zostały zapisane", Site.Etykieta(html, "AdminContent_lInfo"))
            ' Surname and phone changed, the group and flag follow the posted group, and the login
            ' stays the same.
            Assert.Equal("A4Zmieniona|500 600 700|1|TAK|olga@a4.example", CStr(Site.Sql("SELECT CONCAT(NAZWISKO_U, '|', TELEFON_U, '|', ID_GRUPY, '|', CZY_WSZYSTKIE_ZAMOWIENIA, '|', LOGIN) FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA = @i", New SqlParameter("@i", id))))

            html = s.Wyslij(strona, html, P & "bWyslij", "Wyślij e-mail")
            Assert.Equal("E-mail został wysłany do użytkownika", Site.Etykieta(html, "AdminContent_lInfo"))
            Dim mail = Site.Maile("olga@a4.example", "zmienił dane Twojego konta").Last()
            Assert.Contains("zmienił dane Twojego konta", mail)
            Assert.Contains("Nazwisko: A4Zmieniona", mail)
            ' The mail repeats the unchanged password Stare1 that Uzytkownik stored.
            Assert.Contains("Hasło: Stare1", mail)

            html = s.Wyslij(strona, html, P & "tbImie", "", P & "bZapisz", "Zapisz zmiany")
            Assert.Matches("rfvImie"" style=""color:Red;"">Pole Imię nie może być puste!", html)
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub SavingAUserKeepsItsOrderStatusRight()
        Try
            Dim id = Uzytkownik("olga@a4.example", 2)
            ' Flags are set directly so that saving without edits must write back NIE|TAK rather
            ' than other values.
            Site.Sql("UPDATE UZYTKOWNICY SET CZY_STAN_REALIZACJI = 'NIE', CZY_ZAMOWIENIA = 'TAK' WHERE ID_UZYTKOWNIKA = @i", New SqlParameter("@i", id))
            Dim s = Admin()
            Dim strona = "/Admin/uzytkownikedycja.aspx?id=" & id
            Dim html = s.Wyslij(strona, s.Pobierz(strona).Tresc, P & "bZapisz", "Zapisz zmiany")
            Assert.Equal("Zmiany zostały zapisane", Site.Etykieta(html, "AdminContent_lInfo"))
            Assert.Equal("NIE|TAK", CStr(Site.Sql("SELECT CONCAT(CZY_STAN_REALIZACJI, '|', CZY_ZAMOWIENIA) FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA = @i", New SqlParameter("@i", id))))
        Finally
            Usun()
        End Try
    End Sub

    <Fact>
    Public Sub AdministratorsLoginFollowsItsEmailUnlessTaken()
        Try
            Uzytkownik("olga@a4.example", 2)
            Dim s = Admin()
            ' User 1 is the administrator, whose login and e-mail Usun restores.
            Const Strona As String = "/Admin/uzytkownikedycja.aspx?id=1"
            Dim html = s.Pobierz(Strona).Tresc
            ' The administrator's login follows the e-mail, so a taken address is refused and the
            ' login stays admin.
            Dim odp = s.Wyslij(Strona, html, P & "tbEmail", "olga@a4.example", P & "tbEmail2", "olga@a4.example", P & "bZapisz", "Zapisz zmiany")
            Assert.Equal("Login olga@a4.example jest już zajęty przez innego użytkownika.", Site.Etykieta(odp, "AdminContent_lInfo"))
            Assert.Equal("admin", CStr(Site.Sql("SELECT LOGIN FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA = 1")))
            ' Posted from the same loaded page; a free address becomes the login.
            s.Wyslij(Strona, html, P & "tbEmail", "szef@a4.example", P & "tbEmail2", "szef@a4.example", P & "bZapisz", "Zapisz zmiany")
            Assert.Equal("szef@a4.example", CStr(Site.Sql("SELECT LOGIN FROM UZYTKOWNICY WHERE ID_UZYTKOWNIKA = 1")))
        Finally
            Usun()
        End Try
    End Sub
End Class
