Option Explicit On
Option Strict Off

Imports System
Imports System.Drawing.Color
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Net
Imports System.Security.Cryptography


Partial Class uzytkownikedycja
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Edits one shop user account, chosen by the request value "id". On the first load the page
    ''' fills the group list and then fills the form from the stored user row. On a postback it
    ''' reads that row again, so the client id is known before the button handlers run. Saving sends
    ''' the names, contact data, permission flags and group to one stored procedure, and for user 1
    ''' it also changes the login through a second one. The permission flags are held as label
    ''' texts, set from the user row or from a newly chosen group, and the save reads them back from
    ''' there. Every database helper opens GlobalMod.Conn and closes it in Finally, and none calls
    ''' another while the connection is open.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    Dim uzytkownik As String = "<db-user>"
    Dim haslo As String = "<db-password>"
    ''' <summary>
    ''' PobierzDane fills this table and returns this same instance, so callers and the field share
    ''' one table for the request.
    ''' </summary>
    Dim dtUzytkownik As New DataTable

    ''' <summary>
    ''' Converted to Integer when the page is constructed; the value 0 is what UzytkownikOdczytaj
    ''' treats as "no user".
    ''' </summary>
    Dim idU As Integer = HttpContext.Current.Request.Params("id")

    'wybrany klient do wygnenerowania jego dostępu w usłudze: login, hasło, nazwa firmy
    Dim idKlienta As Decimal = Nothing


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' The group list is filled first because UzytkownikOdczytaj selects the user's group by
        ' value in dlGrupa and appends the Administrator or 999 item after the loaded groups.
        If Not Page.IsPostBack Then

            'grupy uzytkownika
            OdczytajGrupyUzytk()

            UzytkownikOdczytaj()


        Else

            ' idKlienta is a page field and starts at 0 on every request, so a postback reloads
            ' the user row to restore it. Page_Load runs before the button handlers, so
            ' UzytkownikZapiszZmiany gets the real value as @id_klienta.
            Dim dtUzytkownik As DataTable = PobierzDane(Convert.ToInt32(idU))

            If dtUzytkownik.Rows.Count <> 0 Then
                idKlienta = CDec(dtUzytkownik.Rows(0)("ID_KLIENTA"))
            End If

            ' Clearing the message here leaves lInfo empty unless a handler later in this request
            ' writes to it, so lInfo_PreRender scrolls only to fresh messages.
            lInfo.Text = ""

            If tbEmail.Text <> "" Then
                tbLogin.Text = tbEmail.Text
            End If


        End If

    End Sub

    ''' <summary>
    ''' Fills the form from the row that PobierzDane returns for idU, and shows "Taki użytkownik nie
    ''' istnieje." when idU is 0 or no row comes back. The permission labels receive the row's flag
    ''' texts, and the save sends them back unchanged unless the group is switched.
    ''' </summary>
    Protected Sub UzytkownikOdczytaj()

        ' idU is an Integer, so comparing it with Nothing means comparing it with 0.
        If idU <> Nothing Then

            Dim dtUzytkownik As DataTable = PobierzDane(Convert.ToInt32(idU))


            If dtUzytkownik.Rows.Count <> 0 Then

                idKlienta = CDec(dtUzytkownik.Rows(0)("ID_KLIENTA"))


                ' User 1 is the only user whose login is shown in an editable text box; all other
                ' users see it in lLogin. bZapisz_Click calls ZmienLogin only while tbLogin is
                ' visible.
                If idU = 1 Then


                    ' Adds an entry with value "1" so that the group value taken from the row can
                    ' be selected; the list is then disabled at the ID_GRUPY line.
                    Dim li As New ListItem("Administrator", "1")

                    dlGrupa.Items.Add(li)

                    dlGrupa.SelectedValue = "1"

                    ' Sending the account e-mail is not offered for user 1.
                    bWyslij.Enabled = False
                    tbLogin.Visible = True
                    lLogin.Visible = False


                    tbNazwisko.Text = dtUzytkownik.Rows(0)("NAZWISKO_U").ToString
                    tbNazwisko.Enabled = True

                    tbImie.Text = dtUzytkownik.Rows(0)("IMIE_U").ToString
                    tbImie.Enabled = True

                    tbLogin.Text = dtUzytkownik.Rows(0)("LOGIN").ToString

                    tbEmail.Text = dtUzytkownik.Rows(0)("EMAIL_U").ToString

                    tbEmail2.Text = dtUzytkownik.Rows(0)("EMAIL_U").ToString

                    tbTelefon.Text = dtUzytkownik.Rows(0)("TELEFON_U").ToString
                    tbTelefon.Enabled = True

                    ' With the list disabled for user 1, dlGrupa_SelectedIndexChanged cannot
                    ' replace this user's permission labels.
                    dlGrupa.SelectedValue = CStr(dtUzytkownik.Rows(0)("ID_GRUPY"))
                    dlGrupa.Enabled = False

                    ' Each flag is kept as label text and later passed to UzytkownikZapiszZmiany
                    ' as a Char(3) parameter.
                    lCzyStany.Text = CStr(dtUzytkownik.Rows(0)("CZY_STANY"))

                    lCzyCeny.Text = CStr(dtUzytkownik.Rows(0)("CZY_CENY"))

                    lCzyZamowienia.Text = CStr(dtUzytkownik.Rows(0)("CZY_ZAMOWIENIA"))

                    lCzyWszystkieZam.Text = CStr(dtUzytkownik.Rows(0)("CZY_WSZYSTKIE_ZAMOWIENIA"))

                    lCzyFaktury.Text = CStr(dtUzytkownik.Rows(0)("CZY_FAKTURY"))

                    lCzyRozrachunki.Text = CStr(dtUzytkownik.Rows(0)("CZY_ROZRACHUNKI"))

                    lCzyZablokowany.Text = CStr(dtUzytkownik.Rows(0)("CZY_ZABLOKOWANY"))

                    lCzyMagazyny.Text = CStr(dtUzytkownik.Rows(0)("CZY_MAGAZYNY"))

                    'dostopne tylko dla wybranej grupy uzytkownikow
                    lCzyStanRealizacji.Text = CStr(dtUzytkownik.Rows(0)("CZY_STAN_REALIZACJI"))

                    lCzyWz.Text = CStr(dtUzytkownik.Rows(0)("CZY_WZ"))

                    lCzyEksport.Text = CStr(dtUzytkownik.Rows(0)("CZY_EXPORT_TXT"))


                Else 'if idU<>1


                    ' For all other users the login is only displayed, so no login change is
                    ' attempted for them.
                    tbLogin.Visible = False
                    lLogin.Visible = True

                    tbNazwisko.Text = dtUzytkownik.Rows(0)("NAZWISKO_U").ToString

                    tbImie.Text = dtUzytkownik.Rows(0)("IMIE_U").ToString


                    lLogin.Text = dtUzytkownik.Rows(0)("LOGIN").ToString

                    tbEmail.Text = dtUzytkownik.Rows(0)("EMAIL_U").ToString

                    tbEmail2.Text = dtUzytkownik.Rows(0)("EMAIL_U").ToString

                    tbTelefon.Text = dtUzytkownik.Rows(0)("TELEFON_U").ToString

                    ' A user without a group gets an extra entry with value 999. bZapisz_Click
                    ' refuses to save while it is selected, and dlGrupa_SelectedIndexChanged loads
                    ' no settings for it, so a real group must be chosen first.
                    If IsDBNull(dtUzytkownik.Rows(0)("ID_GRUPY")) Then

                        Dim li As New ListItem("Nie ustawiono", "999")

                        dlGrupa.Items.Add(li)

                        dlGrupa.SelectedValue = "999"

                    Else

                        dlGrupa.SelectedValue = CStr(dtUzytkownik.Rows(0)("ID_GRUPY"))

                    End If


                    lCzyStany.Text = CStr(dtUzytkownik.Rows(0)("CZY_STANY"))

                    lCzyZamowienia.Text = CStr(dtUzytkownik.Rows(0)("CZY_ZAMOWIENIA"))

                    lCzyWszystkieZam.Text = CStr(dtUzytkownik.Rows(0)("CZY_WSZYSTKIE_ZAMOWIENIA"))

                    lCzyFaktury.Text = CStr(dtUzytkownik.Rows(0)("CZY_FAKTURY"))

                    lCzyRozrachunki.Text = CStr(dtUzytkownik.Rows(0)("CZY_ROZRACHUNKI"))

                    lCzyCeny.Text = CStr(dtUzytkownik.Rows(0)("CZY_CENY"))

                    lCzyZablokowany.Text = CStr(dtUzytkownik.Rows(0)("CZY_ZABLOKOWANY"))

                    lCzyMagazyny.Text = CStr(dtUzytkownik.Rows(0)("CZY_MAGAZYNY"))

                    'dostopne tylko dla wybranej grupy uzytkownikow
                    lCzyStanRealizacji.Text = CStr(dtUzytkownik.Rows(0)("CZY_STAN_REALIZACJI"))

                    lCzyWz.Text = CStr(dtUzytkownik.Rows(0)("CZY_WZ"))

                    lCzyEksport.Text = CStr(dtUzytkownik.Rows(0)("CZY_EXPORT_TXT"))


                End If 'if idU 1

            Else 'if dtUzytkownik.Rows.Count <> 0 

                ' A valid id with no matching row gets the same message as a missing id.
                lInfo.CssClass = "obszKomWazne"
                lInfo.Text = "Taki użytkownik nie istnieje."

            End If 'if dtUzytkownik.Rows.Count <> 0


        Else 'if idU <> Nothing

            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Taki użytkownik nie istnieje."

        End If 'if idU <> Nothing 


    End Sub

    'pobranie wszystkich danych o uzytkowniku z tabeli UZYTKOWNICY w bazie BAZASKLEP
    Protected Function PobierzDane(ByVal id As Integer) As DataTable

        ' Runs RT_SelectUzytkownik with the id as a Decimal parameter and fills the page-level
        ' dtUzytkownik. Callers read only row 0 of the result.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim dtaUzytkownik As SqlDataAdapter
        Dim cmdSelect As SqlCommand
        Dim paramID As SqlParameter

        cmdSelect = New SqlCommand("RT_SelectUzytkownik", Conn)
        cmdSelect.CommandType = CommandType.StoredProcedure
        dtaUzytkownik = New SqlDataAdapter
        dtaUzytkownik.SelectCommand = cmdSelect


        paramID = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paramID.Value = id
        cmdSelect.Parameters.Add(paramID)


        Try
            Conn.Open()
            ' Fill adds rows to the table it is given; each request here calls this method once,
            ' either from Page_Load or from UzytkownikOdczytaj.
            dtaUzytkownik.Fill(dtUzytkownik)

        Finally
            ' The adapter is disposed and the connection closed even when Fill throws; the
            ' exception still reaches the caller.
            dtaUzytkownik.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return dtUzytkownik

    End Function

    'zapis zmian uzytkownika w bazie BAZASKLEP i w bazach klientow
    Protected Function UzytkownikZapiszZmiany(ByVal id_uzytkownika As Decimal, ByVal nazwisko_u As String, ByVal imie_u As String, _
    ByVal email_u As String, ByVal telefon_u As String, ByVal czy_magazyny As String, ByVal czy_stany As String, _
    ByVal czy_zamowienia As String, ByVal czy_faktury As String, ByVal czy_rozrachunki As String, ByVal czy_zablokowany As String, ByVal id_grupy As Decimal, _
    ByVal czy_wszystkie_zam As String, ByVal czy_stan_realizacji As String, ByVal czy_ceny As String) As String
        ' Calls SH_UpdateUzytkownicy with the edited fields, the flags, the group and the page's
        ' idKlienta. It returns the procedure's @komunikat text, or "" when that output is DBNull;
        ' bZapisz_Click treats "" as success.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmdInsert As SqlCommand = New SqlCommand("SH_UpdateUzytkownicy", Conn)
        cmdInsert.CommandType = CommandType.StoredProcedure
        Dim param As SqlParameter

        'id uzytkownika
        param = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param.Value = id_uzytkownika
        cmdInsert.Parameters.Add(param)

        'nazwisko_u
        param = New SqlParameter("@nazwisko_u", SqlDbType.VarChar, 50)
        param.Value = nazwisko_u
        cmdInsert.Parameters.Add(param)

        'imie_u
        param = New SqlParameter("@imie_u", SqlDbType.VarChar, 30)
        param.Value = imie_u
        cmdInsert.Parameters.Add(param)

        'email_u
        param = New SqlParameter("@email_u", SqlDbType.VarChar, 50)
        param.Value = email_u
        cmdInsert.Parameters.Add(param)

        'telefon_u
        param = New SqlParameter("@telefon_u", SqlDbType.VarChar, 30)
        param.Value = telefon_u
        cmdInsert.Parameters.Add(param)


        'czy_magazyny
        param = New SqlParameter("@czy_magazyny", SqlDbType.Char, 3)
        param.Value = czy_magazyny
        cmdInsert.Parameters.Add(param)


        'czy_stany
        param = New SqlParameter("@czy_stany", SqlDbType.Char, 3)
        param.Value = czy_stany
        cmdInsert.Parameters.Add(param)


        'czy_zamowienia
        param = New SqlParameter("@czy_zamowienia", SqlDbType.Char, 3)
        param.Value = czy_zamowienia
        cmdInsert.Parameters.Add(param)


        'czy_faktury
        param = New SqlParameter("@czy_faktury", SqlDbType.Char, 3)
        param.Value = czy_faktury
        cmdInsert.Parameters.Add(param)


        'czy_rozrachunki
        param = New SqlParameter("@czy_rozrachunki", SqlDbType.Char, 3)
        param.Value = czy_rozrachunki
        cmdInsert.Parameters.Add(param)

        'czy_ceny
        param = New SqlParameter("@czy_ceny", SqlDbType.Char, 3)
        param.Value = czy_ceny
        cmdInsert.Parameters.Add(param)

        'czy_zablokowany
        param = New SqlParameter("@czy_zablokowany", SqlDbType.Char, 3)
        param.Value = czy_zablokowany
        cmdInsert.Parameters.Add(param)

        'czy_wszystkie_zam      
        param = New SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.Char, 3)
        param.Value = czy_wszystkie_zam
        cmdInsert.Parameters.Add(param)

        'id_grupy
        param = New SqlParameter("@id_grupy", SqlDbType.Char, 3)
        param.Value = id_grupy
        cmdInsert.Parameters.Add(param)

        'czy stan_realizacji
        param = New SqlParameter("@czy_stan_realizacji", SqlDbType.VarChar, 3)
        param.Value = czy_stan_realizacji
        cmdInsert.Parameters.Add(param)

        'id klienta z  tabeli UZYTKOWNICY w bazie BAZASKLEP
        param = New SqlParameter("@id_klienta", SqlDbType.Decimal, 9)
        ' This value comes from the row read in Page_Load or UzytkownikOdczytaj during the same
        ' request; without that read it would be 0.
        param.Value = idKlienta
        cmdInsert.Parameters.Add(param)


        'komunikat
        param = New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param.Direction = ParameterDirection.Output
        cmdInsert.Parameters.Add(param)

        ' CommandTimeout is in seconds, so 6000 allows the update up to 100 minutes.
        cmdInsert.CommandTimeout = 6000

        Try
            Conn.Open()
            cmdInsert.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try


        Dim komunikat As String
        ' A DBNull message becomes "", which the caller reports as "Zmiany zostały zapisane".
        If IsDBNull(param.Value) Then
            komunikat = ""
        Else
            komunikat = CType(param.Value, String)
        End If

        Return komunikat

    End Function

    'lista grup uzytkownikow
    Protected Sub OdczytajGrupyUzytk()

        ' Runs RT_SelectGrupyUzytkownikow and adds one item per row, with nazwa_grupy as the text
        ' and id_grupy as the value.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmdSelect As SqlCommand = New SqlCommand("RT_SelectGrupyUzytkownikow", Conn)
        cmdSelect.CommandType = CommandType.StoredProcedure

        Dim param As New SqlParameter
        param.Direction = ParameterDirection.ReturnValue
        cmdSelect.Parameters.Add(param)

        Dim rdr As SqlDataReader = Nothing

        Try
            Conn.Open()
            rdr = cmdSelect.ExecuteReader

            ' i counts only the items this loop adds, so Items(i) is the item just added only when
            ' the list is empty at the start. That holds here because the method runs on the first
            ' load before anything else adds items.
            Dim i As Integer = 0
            Do While rdr.Read

                Dim idGrupy As Integer = CInt(rdr("id_grupy"))
                Dim nazwaGrupy As String = CStr(rdr("nazwa_grupy"))

                dlGrupa.Items.Add(nazwaGrupy)
                dlGrupa.Items(i).Value = CStr(idGrupy)
                i = i + 1
            Loop

            dlGrupa.DataBind()

        Finally

            ' rdr is still Nothing when ExecuteReader fails, so the check avoids closing a reader
            ' that was never opened. The reader is closed before the connection.
            If rdr Is Nothing OrElse rdr.IsClosed Then
            Else
                rdr.Close()
            End If

            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try


    End Sub

    Protected Sub bZapisz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZapisz.Click

        'uzytkownik musi byc przypisany do jakiejkolwiek grupy, aby dokonac modyfikacji

        If (dlGrupa.SelectedValue = "999") Then

            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Należy wybrać grupę uprawnień, aby zapisać zmiany"

        Else


            lInfo.Text = ""


            Dim validEmail2 As Boolean = False
            Dim validEmail As Boolean = False

            ' The three required-field validators are run explicitly, so their IsValid below
            ' reflects the current input.
            rfvNazwisko.Validate()
            rfvImie.Validate()
            rfvEmail.Validate()

            ' The repeat-e-mail check is done by hand. An empty repeat field fails, and a filled
            ' one must match tbEmail exactly.
            If tbEmail2.Text.Trim = "" Then
                lvalidator.Text = "Pole Powtórz e-mail jest wymagane!"
                validEmail2 = False

            Else 'if tbEmail2.Text.Trim = ""
                validEmail2 = True

                If tbEmail2.Text = tbEmail.Text Then
                    validEmail = True
                    lvalidator.Text = ""

                Else 'if tbEmail2.Text = tbEmail.Text
                    validEmail = False
                    lvalidator.Text = "Różne adresy e-mail!"

                End If

            End If

            If rfvNazwisko.IsValid And rfvImie.IsValid And rfvEmail.IsValid And validEmail2 And validEmail Then

                ' The permission values are taken from the labels, not from the database, so they
                ' are either the values loaded with the user or those of the last group chosen.
                Dim czyWszystkieZam As String = lCzyWszystkieZam.Text


                ' The id is read again from the request "id" value, the same source as idU, and
                ' converted with CDec to match the Decimal parameter.
                Dim komunikat As String = UzytkownikZapiszZmiany(CDec(Request.Params("id")), tbNazwisko.Text, tbImie.Text, tbEmail.Text, tbTelefon.Text, lCzyMagazyny.Text, _
                  lCzyStany.Text, lCzyZamowienia.Text, lCzyFaktury.Text, lCzyRozrachunki.Text, lCzyZablokowany.Text, CDec(dlGrupa.SelectedValue), _
                  czyWszystkieZam, lCzyStanRealizacji.Text, lCzyCeny.Text)

                ' tbLogin is made visible only in the user 1 branch, so only that account goes
                ' through ZmienLogin.
                If tbLogin.Visible Then

                    'zmiana loginu w bazie BAZASKLEP i w bazach klientow
                    Dim komunikatLogin As String = ZmienLogin()
                    If komunikatLogin <> "" Then
                        ' Joins the two messages and trims the result. For example, "" and "X"
                        ' give "X", and "A" and "B" give "A B".
                        komunikat = (komunikat & " " & komunikatLogin).Trim()
                    End If

                End If


                ' Any text from either procedure is shown as an important message; only an empty
                ' result counts as success.
                If komunikat <> "" Then
                    lInfo.CssClass = "obszKomWazne"
                    lInfo.Text = komunikat

                Else

                    lInfo.CssClass = "obszKomInfo"
                    lInfo.Text = "Zmiany zostały zapisane"

                End If


            End If

        End If

    End Sub

    'zmiana loginu uzytkownika w bazie BAZASKLEP i w bazach klientów
    Private Function ZmienLogin() As String
        ' Calls SH_UpdateUserLogin with the text of tbLogin, which Page_Load set from the e-mail
        ' on this postback. It returns the @komunikat output, or "" when that output is DBNull.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmdInsert As SqlCommand = New SqlCommand("SH_UpdateUserLogin", Conn)
        cmdInsert.CommandType = CommandType.StoredProcedure
        Dim param As SqlParameter

        'id uzytkownika
        param = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        ' The id is fixed at 1, which matches the only path that calls this method.
        param.Value = 1
        cmdInsert.Parameters.Add(param)

        'new_login
        param = New SqlParameter("@new_login", SqlDbType.VarChar, 50)
        param.Value = tbLogin.Text
        cmdInsert.Parameters.Add(param)

        'komunikat
        param = New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param.Direction = ParameterDirection.Output
        cmdInsert.Parameters.Add(param)

        'zmiana_ok
        param = New SqlParameter("@zmiana_ok", SqlDbType.TinyInt, 1)
        param.Direction = ParameterDirection.Output
        cmdInsert.Parameters.Add(param)

        Try
            Conn.Open()
            cmdInsert.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' The message is looked up by name because param now refers to @zmiana_ok, the last
        ' parameter added.
        If IsDBNull(cmdInsert.Parameters("@komunikat").Value) Then
            Return ""
        End If
        Return CStr(cmdInsert.Parameters("@komunikat").Value)


    End Function

    'odczyt parametru sklepu
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        ' Reads one shop parameter by its id through the @wartosc_parametru output, returning ""
        ' for DBNull. Each call is a separate round trip: an authenticated mail in WyslijMail
        ' makes 8 calls, plus 1 in TrescMaila.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmdSelect As SqlCommand = New SqlCommand("SH_SelectParametr", Conn)
        cmdSelect.CommandType = CommandType.StoredProcedure

        'id parametru
        Dim paramid As SqlParameter = New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        paramid.Value = parametr
        cmdSelect.Parameters.Add(paramid)

        'wartość parametru
        Dim paramValue As SqlParameter = New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        paramValue.Direction = ParameterDirection.Output
        cmdSelect.Parameters.Add(paramValue)


        Try
            Conn.Open()
            cmdSelect.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Dim wartosc_parametru As String
        If IsDBNull(paramValue.Value) Then
            wartosc_parametru = ""
        Else
            wartosc_parametru = CType(paramValue.Value, String)
        End If

        Return wartosc_parametru

    End Function

    'wyslanie e-maila z informacjami o koncie nowego uzytkownika
    Private Function WyslijMail(ByVal idUzytk As Decimal) As Byte

        ' Returns 1 only when the mail is handed to SMTP without an exception. It returns 0 when
        ' the body is empty (TrescMaila has then already set lInfo) or when any step in the Try
        ' throws.
        Dim valid As Byte = 1

        Dim tresc As String = TrescMaila(idUzytk)
        ' This return comes before the MailMessage and SmtpClient are created, so there is nothing
        ' to dispose.
        If tresc = "" Then Return 0


        Dim mail As New MailMessage
        Dim smtp As New SmtpClient
        Dim cred As New NetworkCredential

        Try

            'od kogo
            mail.From = New MailAddress(OdczytParametru(6), OdczytParametru(22))

            'kodowanie maila
            mail.BodyEncoding = System.Text.Encoding.GetEncoding("utf-8")

            'dla zamawiajacego 
            mail.To.Add(New MailAddress(tbEmail.Text))

            ' The body is plain text, matching the vbNewLine layout that TrescMaila builds.
            mail.IsBodyHtml = False

            'temat maila
            mail.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            ' The subject uses parameter 22, the same value used as the sender's display name.
            mail.Subject = OdczytParametru(22) & " - informacja o edycji konta"

            'tresc maila
            mail.Body = tresc

            'autoryzacja nadawcy
            If OdczytParametru(27) = "TAK" Then


                ' When parameter 27 is "TAK", the client logs in with the user name from parameter
                ' 25 and the password from parameter 26, and default credentials are turned off.
                cred.UserName = OdczytParametru(25)
                cred.Password = OdczytParametru(26)

                smtp.UseDefaultCredentials = False
                smtp.Credentials = cred
                smtp.Host = OdczytParametru(7)
                ' The port is parsed from parameter text. A non-numeric value throws inside the
                ' Try and ends in the same catch message as a failed send.
                smtp.Port = CType(OdczytParametru(28), Integer)
                ' SSL is chosen from GlobalMod.Param(74) rather than OdczytParametru; only "TAK"
                ' turns it on.
                smtp.EnableSsl = CBool(IIf(GlobalMod.Param(74) = "TAK", True, False))
                smtp.DeliveryMethod = SmtpDeliveryMethod.Network

                smtp.Send(mail)


            Else 'if OdczytParametru(27) = "TAK"

                ' This path uses the same host, port, SSL and delivery settings as the
                ' authenticated one, but sets no credentials.
                smtp.Host = OdczytParametru(7)
                smtp.Port = CType(OdczytParametru(28), Integer)
                smtp.EnableSsl = CBool(IIf(GlobalMod.Param(74) = "TAK", True, False))
                smtp.DeliveryMethod = SmtpDeliveryMethod.Network

                smtp.Send(mail)


            End If

        Catch ex As Exception
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = " Nie udało się wysłać wiadomości. Najprawdopodobniej podany adres e-mail nie istnieje."
            Return 0

        Finally
            ' Finally also runs after the Return 0 in the catch, so both objects are disposed on
            ' every path past the empty-body check.
            mail.Dispose()
            smtp.Dispose()
        End Try

        Return valid

    End Function

    'na podstawie id odczyt danych konta uzytkownika potrzebnych w mailu
    Protected Function TrescMaila(ByVal idUzytk As Decimal) As String

        ' Gets the user's name, login, password, company name and NIP as outputs of
        ' SH_SelectUserMailAdm and builds a plain-text body from them. If the call fails, it sets
        ' lInfo and returns "", which makes WyslijMail stop.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectUserMailAdm", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        'id uzytkownika
        Dim paramID As SqlParameter
        paramID = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paramID.Value = idUzytk
        cmd.Parameters.Add(paramID)

        'nazwisko uzytkonika
        Dim paramWartosciNaz As SqlParameter = New SqlParameter("@nazwisko_u", SqlDbType.VarChar, 50)
        paramWartosciNaz.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramWartosciNaz)

        'imie uzytkownika
        Dim paramWartosciIm As SqlParameter = New SqlParameter("@imie_u", SqlDbType.VarChar, 30)
        paramWartosciIm.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramWartosciIm)

        'login
        Dim paramWartosciLog As SqlParameter = New SqlParameter("@login", SqlDbType.VarChar, 50)
        paramWartosciLog.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramWartosciLog)

        'haslo
        Dim paramHaslo As SqlParameter

        ' The password output is written into the mail body as returned by the procedure.
        paramHaslo = New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        paramHaslo.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramHaslo)

        'nazwa firmy
        Dim paramFirma As SqlParameter

        paramFirma = New SqlParameter("@nazwa_firmy", SqlDbType.VarChar, 200)
        paramFirma.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramFirma)

        'nip firmy
        Dim paramNip As SqlParameter

        paramNip = New SqlParameter("@nip", SqlDbType.VarChar, 30)
        paramNip.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramNip)

        Dim tresc As String = ""

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = " Nie udało się utworzyć wiadomości e-mail. Wystąpił wewnętrzny błąd programu."
            Return ""

        Finally

            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

        End Try


        'utworzenie wiadomosci
        tresc = "Administrator sklepu " & OdczytParametru(22) & " zmienił dane Twojego konta." & vbNewLine & vbNewLine
        ' Each line ends with vbNewLine to match the plain-text body set in WyslijMail.
        tresc += "Dane konta:" & vbNewLine
        tresc &= "Imię: " & paramWartosciIm.Value & vbNewLine
        tresc &= "Nazwisko: " & paramWartosciNaz.Value & vbNewLine
        tresc &= "Login: " & paramWartosciLog.Value & vbNewLine
        tresc &= "Hasło: " & paramHaslo.Value & vbNewLine

        ' The company line and the NIP line are added only when the procedure returns a non-empty
        ' value for them.
        If paramFirma.Value <> "" Then
            tresc &= "Konto założono dla: " & paramFirma.Value & vbNewLine
        End If
        If paramNip.Value <> "" Then
            tresc &= "NIP: " & paramNip.Value & vbNewLine
        End If


        tresc &= vbNewLine & "Dane swojego konta możesz zmienić samodzielnie po zalogowaniu się do naszego systemu." & vbNewLine & vbNewLine


        ' Adds the text of message item 4 when it exists.
        Dim informacje As String = OdczytajInformacje(4)
        If informacje <> "" Then
            tresc &= informacje & vbNewLine
        End If

        tresc &= "-----" & vbNewLine

        ' The footer uses GlobalMod.Param(22), while the greeting uses OdczytParametru(22).
        tresc &= "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."

        Return tresc

    End Function

    'odczyt itemu informacje
    Protected Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String

        ' Runs RT_SelectKomunikaty for one message id and returns the first column of the first
        ' row, or "" when no row comes back.
        Dim dta As New SqlDataAdapter

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmdSelect As SqlCommand = New SqlCommand("RT_SelectKomunikaty", Conn)
        cmdSelect.CommandType = CommandType.StoredProcedure
        dta.SelectCommand = cmdSelect

        'id_komunikatu
        Dim paramID1 As SqlParameter = New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        paramID1.Value = id_komunikatu
        cmdSelect.Parameters.Add(paramID1)

        Dim dt As DataTable = New DataTable

        Try
            Conn.Open()
            dta.Fill(dt)

        Finally
            dta.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Dim info As String
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            info = CType("", String)

        Else 'If dt Is Nothing

            ' Only the first column of the first row is used; any other rows or columns are
            ' ignored.
            info = CType(dt.Rows(0).Item(0), String)

        End If

        Return info

    End Function

    Protected Sub bWyslij_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWyslij.Click


        ' WyslijMail sets its own error text in lInfo, so this handler writes only the success
        ' message.
        Dim wartosc As Byte = WyslijMail(CDec(idU))

        If wartosc = 1 Then

            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "E-mail został wysłany do użytkownika"

        End If

    End Sub


    'generator losowego klucza
    Private Function GenerujKlucz(ByVal iloscZankow As Integer) As String

        ' Builds a key of the given length from lowercase letters and digits, drawing random bytes
        ' from the cryptographic generator. A length of 0 or less gives "".
        Dim Klucz As String = ""
        Dim Pula As String = "abcdefghijklmnopqrstuvwxyz1234567890"
        Dim Generator As RandomNumberGenerator = RandomNumberGenerator.Create()
        Dim bajt(0) As Byte

        For i As Integer = 1 To iloscZankow
            Dim Index As Integer
            Do
                Generator.GetBytes(bajt)
            Loop While bajt(0) >= 252
            Index = bajt(0) Mod 36
            Klucz += Pula.Substring(Index, 1)
        Next
        Return Klucz

    End Function

    'ustawienie nowego klucza dla uzytkownika zapominającego hasla
    Private Function UstawNowyKlucz(login As String, klucz As String) As Integer

        ' Passes the login and key to SH_UpdateUzytkownikKlucz and returns the @id_uzytkownika
        ' output, or 0 when it is DBNull. @klucz is VarChar(15), so keys are expected to be at
        ' most 15 characters.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_UpdateUzytkownikKlucz", Conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim param As SqlParameter


        'login
        param = New SqlParameter("@login", SqlDbType.VarChar, 50)
        param.Value = login
        cmd.Parameters.Add(param)

        'klucz
        param = New SqlParameter("@klucz", SqlDbType.VarChar, 15)
        param.Value = klucz
        cmd.Parameters.Add(param)

        'id uzytkownika
        Dim idUzytk As SqlParameter
        idUzytk = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        idUzytk.Direction = ParameterDirection.Output
        cmd.Parameters.Add(idUzytk)

        'email uzytkownika
        Dim emailUzytk As SqlParameter
        emailUzytk = New SqlParameter("@email_u", SqlDbType.VarChar, 50)
        emailUzytk.Direction = ParameterDirection.Output
        cmd.Parameters.Add(emailUzytk)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()


        Finally

            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

        End Try


        Dim id_uzytkownika As Integer
        If IsDBNull(idUzytk.Value) Then
            id_uzytkownika = 0

        Else 'if IsDBNull(idUzytk)
            ' Only the id output is converted and returned.
            id_uzytkownika = CInt(idUzytk.Value)
        End If


        Return id_uzytkownika



    End Function

    'odczytanie ustawień dla wybranej grupy uprawnień
    Private Function OdczytajUstawieniaGrupy() As DataTable

        ' Runs SH_SelectUprawnieniaDlaGrupy for the group currently selected in dlGrupa and
        ' returns the permission rows.
        Dim dta As New SqlDataAdapter

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmdSelect As SqlCommand = New SqlCommand("SH_SelectUprawnieniaDlaGrupy", Conn)
        cmdSelect.CommandType = CommandType.StoredProcedure
        dta.SelectCommand = cmdSelect

        'id_grupy
        Dim paramID As SqlParameter = New SqlParameter("@id_grupy", SqlDbType.Decimal, 14)
        paramID.Value = dlGrupa.SelectedValue
        cmdSelect.Parameters.Add(paramID)

        Dim dt As DataTable = New DataTable

        Try
            Conn.Open()
            dta.Fill(dt)
        Finally
            dta.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Changing the group replaces only the permission labels; nothing is stored until
    ''' bZapisz_Click sends them.
    ''' </summary>
    Private Sub dlGrupa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dlGrupa.SelectedIndexChanged

        If (dlGrupa.SelectedValue = "999") Then
            'nie wypelniamy danymi pol przy braku wybranej grupy


        Else

            ' Only row 0 is read, so the procedure must return at least one row for every group
            ' listed except 999.
            Dim dt As DataTable = OdczytajUstawieniaGrupy()

            'zezwolenia dla grupy
            lCzyMagazyny.Text = CStr(dt.Rows(0)("CZY_MAGAZYNY"))
            lCzyRozrachunki.Text = CStr(dt.Rows(0)("CZY_ROZRACHUNKI"))
            lCzyStany.Text = CStr(dt.Rows(0)("CZY_STANY"))
            lCzyZamowienia.Text = CStr(dt.Rows(0)("CZY_ZAMOWIENIA"))
            lCzyStanRealizacji.Text = CStr(dt.Rows(0)("CZY_STAN_REALIZACJI"))
            lCzyCeny.Text = CStr(dt.Rows(0)("CZY_CENY"))
            lCzyWszystkieZam.Text = CStr(dt.Rows(0)("CZY_WSZYSTKIE_ZAMOWIENIA"))
            lCzyZablokowany.Text = CStr(dt.Rows(0)("CZY_ZABLOKOWANY"))
            lCzyFaktury.Text = CStr(dt.Rows(0)("CZY_FAKTURY"))
            lCzyWz.Text = CStr(dt.Rows(0)("CZY_WZ"))
            lCzyEksport.Text = CStr(dt.Rows(0)("CZY_EXPORT_TXT"))

        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that jumps to the anchor "#a" plus the name; for example "lInfo"
    ''' gives "#alInfo". The key "SetFocus" plus the name ensures that repeated calls in one request
    ''' add the script once.
    ''' </summary>
    Private Sub LabelFocus(ByVal lNazwa As String)

        If Not ClientScript.IsStartupScriptRegistered("SetFocus" & lNazwa) Then
            Page.ClientScript.RegisterStartupScript(Me.GetType(), "SetFocus" & lNazwa, "<script>window.location.href='#a" & lNazwa & "';</script>")
        End If

    End Sub

    ''' <summary>
    ''' PreRender runs after the click handlers, so any message set during this request makes the
    ''' page scroll to it.
    ''' </summary>
    Private Sub lInfo_PreRender(sender As Object, e As EventArgs) Handles lInfo.PreRender

        If lInfo.Text = "" Then
        Else
            LabelFocus("lInfo")
        End If

    End Sub

    'odczyt, gdzie sa zapisane obrazki
    Protected Function ZrodloObrazkow() As Char
        ' Calls SH_GdzieObrazki with bazamag and the value of shop parameter 11 as @id_firmy, and
        ' returns the one-character @gdzie_obrazki output.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmdObrazki As SqlCommand = New SqlCommand("SH_GdzieObrazki", Conn)
        cmdObrazki.CommandType = CommandType.StoredProcedure
        Dim param As SqlParameter

        'nazwa bazy magazynowej
        param = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param.Value = bazamag
        cmdObrazki.Parameters.Add(param)

        'id firmy

        param = New SqlParameter("@id_firmy", SqlDbType.Decimal, 12)
        param.Value = OdczytParametru(11)
        cmdObrazki.Parameters.Add(param)

        'gdzie_obrazki
        param = New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        param.Direction = ParameterDirection.Output
        cmdObrazki.Parameters.Add(param)

        Try
            Conn.Open()
            cmdObrazki.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' A DBNull output becomes Chr(0), so callers get a character on every path.
        Dim wart_char As Char
        If IsDBNull(param.Value) Then
            wart_char = Chr(0)
        Else
            wart_char = CType(param.Value, Char)
        End If

        Return wart_char

    End Function

End Class
