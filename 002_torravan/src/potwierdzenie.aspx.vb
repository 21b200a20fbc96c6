Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Net
Imports System.Web

Partial Public Class potwierdzenie
    Inherits System.Web.UI.Page

    Dim idSesji As String = System.Web.HttpContext.Current.Request.Params("id")
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "YOUR_DB_USER"
    Dim haslo As String = "YOUR_DB_PASSWORD"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

#Region "Zdarzenia"
    Private Sub potwierdzenie_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' Param(22) is used both here and as the e-mail sender display name and subject prefix, so
        ' changing it changes page and mail text together.
        Page.Header.Title = torravan.GlobalMod.Param(22) & " - potwierdzenie autoryzacji zamówienia"
        ' The two Metatag values are placed into the attribute text exactly as returned and
        ' rendered through the lmeta literal.
        lmeta.Text = "<meta name=""description"" content=""" & torravan.GlobalMod.Metatag(1) & """ />" & vbCrLf & "<meta name=""keywords"" content=""" & torravan.GlobalMod.Metatag(2) & """ />"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The whole order is processed only on the first GET; any postback, including a click on
        ' lbSklep, takes the Else branch and is redirected home.
        If Not IsPostBack Then
            Dim idKoszyka As Integer = IstniejeKoszyk()
            ' IstniejeKoszyk returns 0 when the procedure gives no basket, so a session without a
            ' basket skips every write and only shows message 10.
            If idKoszyka > 0 Then
                ' The order of calls matters: the order row is inserted first, then customer and
                ' order handling runs, then the export produces the number that the e-mail and
                ' event 7 both need.
                DodajZamowienie()
                Dim resp As Integer = ObslugaZamowienia()
                Dim nrZam As String = ExportZam()
                ' An immediate message with event code 99 is sent only when Param(39) is "NIE" and
                ' Param(63) is "TAK"; any other pair leaves mailing to DodajZdarzenie.
                If torravan.GlobalMod.Param(39) = "NIE" AndAlso torravan.GlobalMod.Param(63) = "TAK" Then
                    Dim wiadomosc = New Email(idSesji, 99, "", "", "TAK", "TAK", nrZam)
                    Email.WyslijMailaTeraz()
                End If
                DodajZdarzenie(7, idSesji, idKoszyka, nrZam)
                ' resp is the @flaga_user output; only the value 1 triggers the account e-mail and
                ' event 8, and a NULL flag already became 0, so it selects message 6.
                If resp = 1 Then
                    WyslijKonto()
                    DodajZdarzenie(8, idSesji, idKoszyka)
                End If

                If resp = 1 Then
                    lInfo.Text = Komunikaty.Odczytaj(5)
                Else
                    lInfo.Text = Komunikaty.Odczytaj(6)
                End If
            Else
                lInfo.Text = Komunikaty.Odczytaj(10)
            End If
        Else
            ' endResponse is False, so the page lifecycle goes on and a postback click handler
            ' still runs after this redirect is set.
            HttpContext.Current.Response.Redirect("~/default.aspx", False)
        End If
    End Sub

    Private Sub lbSklep_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbSklep.Click
        PowrotDoSklepu()
    End Sub
#End Region


#Region "Metody"
    ''' <summary>
    ''' Asks SH_IfIstniejeKoszyk whether the current session has a basket and returns its id, or 0
    ''' when the output is NULL.
    ''' </summary>
    Private Function IstniejeKoszyk() As Integer
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_IfIstniejeKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmIdSesji.Value = idSesji
        cmd.Parameters.Add(prmIdSesji)

        Dim prmIdKoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        prmIdKoszyka.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmIdKoszyka)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            ' The connection is closed in Finally only if it actually opened, so a failed Open
            ' does not raise a second error here.
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

        Dim idKoszyka As Integer
        If IsDBNull(prmIdKoszyka.Value) Then
            idKoszyka = 0
        Else
            ' The Decimal output is converted to Integer implicitly, which rounds any fraction and
            ' throws OverflowException for an id above 2,147,483,647.
            idKoszyka = prmIdKoszyka.Value
        End If
        Return idKoszyka
    End Function

    ''' <summary>
    ''' Inserts the order for the session through SH_InsertZamowienie, passing Param(5) as the
    ''' number suffix and Param(15) as a three-character flag; it returns nothing, so later steps
    ''' find the order by session id.
    ''' </summary>
    Private Sub DodajZamowienie()
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_InsertZamowienie", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmid_sesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmid_sesji.Value = idSesji
        cmd.Parameters.Add(prmid_sesji)

        Dim prmSufixNr_Zam As New SqlParameter("@sufix_nr_zam", SqlDbType.VarChar, 50)
        prmSufixNr_Zam.Value = torravan.GlobalMod.Param(5)
        cmd.Parameters.Add(prmSufixNr_Zam)

        Dim prmCzyRezAuto As New SqlParameter("@czy_rez_auto", SqlDbType.Char, 3)
        prmCzyRezAuto.Value = torravan.GlobalMod.Param(15)
        cmd.Parameters.Add(prmCzyRezAuto)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    Private Function ObslugaZamowienia() As Integer
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_ObslugaKlientaIZamowienia", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmid_sesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmid_sesji.Value = idSesji
        cmd.Parameters.Add(prmid_sesji)

        Dim prmIdKontr As New SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        prmIdKontr.Value = torravan.GlobalMod.Param(4)
        cmd.Parameters.Add(prmIdKontr)

        Dim prmBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBazaMag.Value = bazamag
        cmd.Parameters.Add(prmBazaMag)

        Dim prmIdFirmy As New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        prmIdFirmy.Value = torravan.GlobalMod.Param(11)
        cmd.Parameters.Add(prmIdFirmy)

        Dim prmFlagaUser As New SqlParameter("@flaga_user", SqlDbType.TinyInt, 2)
        prmFlagaUser.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmFlagaUser)

        Dim prmCzyKazdyKontr As New SqlParameter("@czy_kazdy_kontr ", SqlDbType.VarChar, 3)
        prmCzyKazdyKontr.Value = torravan.GlobalMod.Param(40)
        cmd.Parameters.Add(prmCzyKazdyKontr)

        Dim prmIdUprawDefault As New SqlParameter("@id_uprawnien_default ", SqlDbType.VarChar, 50)
        prmIdUprawDefault.Value = torravan.GlobalMod.Param(50)
        cmd.Parameters.Add(prmIdUprawDefault)

        ' 300 seconds replaces the default 30-second command timeout for this procedure.
        cmd.CommandTimeout = 300

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

        Dim flagaUser As Integer
        ' A NULL flag is mapped to 0, so the caller treats a missing flag like any value other
        ' than 1.
        If IsDBNull(prmFlagaUser.Value) Then
            flagaUser = 0
        Else
            flagaUser = prmFlagaUser.Value
        End If

        Return flagaUser
    End Function

    Private Function ExportZam() As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_ExportZamMag", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmIdSesji.Value = idSesji
        cmd.Parameters.Add(prmIdSesji)

        Dim prmBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBazaMag.Value = bazamag
        cmd.Parameters.Add(prmBazaMag)

        Dim prmIdFirmy As New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        prmIdFirmy.Value = torravan.GlobalMod.Param(11)
        cmd.Parameters.Add(prmIdFirmy)

        Dim prmczy_kazdy_kontr As New SqlParameter("@czy_kazdy_kontr", SqlDbType.VarChar, 3)
        prmczy_kazdy_kontr.Value = torravan.GlobalMod.Param(40)
        cmd.Parameters.Add(prmczy_kazdy_kontr)

        Dim prmIdKontr As New SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        prmIdKontr.Value = torravan.GlobalMod.Param(4)
        cmd.Parameters.Add(prmIdKontr)

        Dim prmCzyZamBufor As New SqlParameter("@czy_zamowienia_bufor", SqlDbType.VarChar, 50)
        prmCzyZamBufor.Value = torravan.GlobalMod.Param(52)
        cmd.Parameters.Add(prmCzyZamBufor)

        Dim prmNumer As New SqlParameter("@numer", SqlDbType.VarChar, 20)
        prmNumer.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmNumer)

        cmd.CommandTimeout = 300

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

        ' A DBNull output cannot convert to String and throws InvalidCastException here, which
        ' Page_Load does not catch.
        Dim nrZam As String = prmNumer.Value

        Return nrZam
    End Function

    ''' <summary>
    ''' Reads the e-mail address stored with the basket of the given session; WyslijKonto uses it as
    ''' the only recipient.
    ''' </summary>
    Private Function OdczytajEmail(ByVal idSesji As String) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectMailFromKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmId_Sesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmId_Sesji.Value = idSesji
        cmd.Parameters.Add(prmId_Sesji)

        Dim prmEmail As New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        prmEmail.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmEmail)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

        Dim email As String = prmEmail.Value
        Return email
    End Function

    ''' <summary>
    ''' Returns the account data as a six-item list in fixed positions: 0 surname, 1 first name, 2
    ''' login, 3 password, 4 company name, 5 NIP; WyslijKonto reads it by these indexes.
    ''' </summary>
    Private Function DaneMail() As System.Collections.ArrayList
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim lista As New ArrayList
        Dim cmd As New SqlCommand("SH_SelectUserMail", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmid_sesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmid_sesji.Value = idSesji
        cmd.Parameters.Add(prmid_sesji)

        Dim prmNazwisko As New SqlParameter("@nazwisko_u", SqlDbType.VarChar, 50)
        prmNazwisko.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmNazwisko)

        Dim prmImie As New SqlParameter("@imie_u", SqlDbType.VarChar, 30)
        prmImie.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmImie)

        Dim prmLogin As New SqlParameter("@login", SqlDbType.VarChar, 50)
        prmLogin.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmLogin)

        Dim prmHaslo As New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        prmHaslo.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmHaslo)

        Dim prmFirma As New SqlParameter("@nazwa_firmy", SqlDbType.VarChar, 200)
        prmFirma.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmFirma)

        Dim prmNip As New SqlParameter("@nip", SqlDbType.VarChar, 30)
        prmNip.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmNip)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
            ' The values are added in Finally, so the list is filled even when the call fails,
            ' though the exception still leaves the method; an output the procedure leaves unset
            ' stays DBNull.
            lista.Add(prmNazwisko.Value)
            lista.Add(prmImie.Value)
            lista.Add(prmLogin.Value)
            lista.Add(prmHaslo.Value)
            lista.Add(prmFirma.Value)
            lista.Add(prmNip.Value)
        End Try

        Return lista

    End Function

    ''' <summary>
    ''' Deletes the basket with the given id through SH_DeleteKoszyk.
    ''' </summary>
    Private Sub OproznijKoszyk(ByVal idKoszyka As Decimal)
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_DeleteKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmid_sesji As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        prmid_sesji.Value = idKoszyka
        cmd.Parameters.Add(prmid_sesji)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as IstniejeKoszyk through SH_SelectIdKoszyka, but it keeps the id as Decimal, so
    ''' no rounding or Integer overflow can occur; NULL still gives 0.
    ''' </summary>
    Private Function OdczytIdKoszyka() As Decimal
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim ta As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectIdKoszyka", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmId_Sesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmId_Sesji.Value = idSesji
        cmd.Parameters.Add(prmId_Sesji)

        Dim prmIdKoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        prmIdKoszyka.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmIdKoszyka)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

        Dim idKoszyka As Decimal
        If IsDBNull(prmIdKoszyka.Value) Then
            idKoszyka = 0
        Else
            idKoszyka = prmIdKoszyka.Value
        End If

        Return idKoszyka
    End Function


    ''' <summary>
    ''' Returns the first column of the first row of RT_SelectKomunikaty for the given id, or an
    ''' empty string when no row comes back.
    ''' </summary>
    Protected Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String
        Dim ta As New SqlDataAdapter
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("RT_SelectKomunikaty", conn)
        cmd.CommandType = CommandType.StoredProcedure
        ta.SelectCommand = cmd

        Dim parId As New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        parId.Value = id_komunikatu
        cmd.Parameters.Add(parId)

        Dim dt As New DataTable
        Try
            conn.Open()
            ta.Fill(dt)
        Finally
            ta.Dispose()
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        ' Fill always leaves a table object, so in practice only the row count decides between ""
        ' and the stored text.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        Else
            Return dt.Rows(0)(0)
        End If
    End Function

    Private Sub WyslijKonto()
        ' The account data is read before the body is built because the text embeds first name,
        ' surname, login and password by list index.
        Dim daneUzytkownika As ArrayList = DaneMail()

        Dim tresc As String = "Dziękujemy za złożenie pierwszego zamówienia. " & vbCrLf
        tresc += "Nasz system obsługi transakcji internetowych automatycznie założył Twoje konto." & vbCrLf & vbCrLf
        tresc += "Imię: " & daneUzytkownika(1).ToString & vbCrLf
        tresc += "Nazwisko: " & daneUzytkownika(0).ToString & vbCrLf
        tresc += "Login: " & daneUzytkownika(2).ToString & vbCrLf
        tresc += "Hasło: " & daneUzytkownika(3).ToString & vbCrLf
        ' ToString on a DBNull gives "", so the company and NIP lines appear only when the
        ' procedure returned a non-empty value, e.g. a NULL NIP drops that line.
        If daneUzytkownika(4).ToString.Length > 0 Then
            tresc += "Konto założono dla: " & daneUzytkownika(4) & vbCrLf
        End If
        If daneUzytkownika(5).ToString.Length > 0 Then
            tresc += "NIP: " & daneUzytkownika(5) & vbCrLf
        End If
        tresc += vbCrLf & "Dane swojego konta możesz zmienić samodzielnie po zalogowaniu się do naszego systemu." & vbCrLf & vbCrLf
        ' Message 4 is appended only when non-empty, so the body works whether or not that text is
        ' defined.
        Dim txtinfo As String = OdczytajInformacje(4)
        If txtinfo <> "" Then
            tresc += txtinfo & vbCrLf
        End If
        tresc += "-----" & vbCrLf
        tresc += "Ta wiadomość została wygenerowana automatycznie przez system " & torravan.GlobalMod.Param(22) & ". Nie odpowiadaj na nią."

        Dim mailMsg As New MailMessage
        Dim clientSmtp As New Mail.SmtpClient
        Dim daneCredenial As New NetworkCredential
        Try
            'wiadomość
            mailMsg.From = New MailAddress(torravan.GlobalMod.Param(6), torravan.GlobalMod.Param(22))
            mailMsg.BodyEncoding = System.Text.Encoding.GetEncoding("utf-8")
            ' An empty or malformed stored address makes MailAddress throw, which the Catch below
            ' turns into the redirect.
            mailMsg.To.Add(New MailAddress(OdczytajEmail(idSesji)))
            mailMsg.IsBodyHtml = False
            mailMsg.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            mailMsg.Subject = torravan.GlobalMod.Param(22) & " - informacja o założeniu konta użytkownika"
            mailMsg.Body = tresc

            ' Both branches set the same host, port (Param(28)), SSL (Param(74) = "TAK") and
            ' network delivery; only the "TAK" branch adds the login from Param(25) and Param(26).
            If torravan.GlobalMod.Param(27) = "TAK" Then
                daneCredenial.UserName = torravan.GlobalMod.Param(25)
                daneCredenial.Password = torravan.GlobalMod.Param(26)
                clientSmtp.UseDefaultCredentials = False
                clientSmtp.Credentials = daneCredenial
                clientSmtp.Host = torravan.GlobalMod.Param(7)
                ' CInt throws for a non-numeric port setting, which also ends in the redirect
                ' below.
                clientSmtp.Port = CInt(torravan.GlobalMod.Param(28))
                clientSmtp.EnableSsl = IIf(torravan.GlobalMod.Param(74) = "TAK", True, False)
                clientSmtp.DeliveryMethod = SmtpDeliveryMethod.Network
                clientSmtp.Send(mailMsg)
            Else
                clientSmtp.Host = torravan.GlobalMod.Param(7)
                clientSmtp.Port = CInt(torravan.GlobalMod.Param(28))
                clientSmtp.EnableSsl = IIf(torravan.GlobalMod.Param(74) = "TAK", True, False)
                clientSmtp.DeliveryMethod = SmtpDeliveryMethod.Network
                clientSmtp.Send(mailMsg)
            End If
        Catch ex As Exception
            ' This Redirect ends the response, so after any send failure Page_Load does not log
            ' event 8 or set lInfo; the Finally block still disposes the message and client.
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=29")

        Finally
            mailMsg.Dispose()
            clientSmtp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces each Environment.NewLine with a &lt;br/&gt; tag, e.g. "a" + NewLine + "b" becomes
    ''' "a&lt;br/&gt;b"; a newline in any other form is kept as it is.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim dzielnik As String = System.Environment.NewLine
        Dim wynik As String = tekst.Replace(dzielnik, "<br/>")
        Return wynik
    End Function

    ''' <summary>
    ''' Logs an event for the session through SH_InsertZdarzenie; for codes 7 and 8 it then e-mails
    ''' using the user name and time returned by the procedure, so the insert must succeed before
    ''' the message is built.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal, ByVal idSesji As String, ByVal idKoszyka As Decimal, Optional ByVal nrZam As String = "")
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_InsertZdarzenie", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmid_sesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmid_sesji.Value = idSesji
        cmd.Parameters.Add(prmid_sesji)

        Dim prmidZdarzenia As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        prmidZdarzenia.Value = idZdarzenia
        cmd.Parameters.Add(prmidZdarzenia)

        Dim prmId_Uzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' Without a logged-in user in the session, 0 is sent as the user id.
        If HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            prmId_Uzytkownika.Value = 0
        Else
            prmId_Uzytkownika.Value = HttpContext.Current.Session("idUzytkownika")
        End If
        cmd.Parameters.Add(prmId_Uzytkownika)

        Dim prmCzas = New SqlParameter("@czas", SqlDbType.VarChar, 19)
        prmCzas.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmCzas)

        Dim prmUzytkownik = New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        prmUzytkownik.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmUzytkownik)

        Dim prmIdKoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' A basket id of 0, as sent by PowrotDoSklepu, is stored as NULL rather than as a zero id.
        prmIdKoszyka.Value = IIf(idKoszyka = 0, DBNull.Value, idKoszyka)
        cmd.Parameters.Add(prmIdKoszyka)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
            ' Only codes 7 and 8 produce a message; code 9 from PowrotDoSklepu is logged only.
            If idZdarzenia = 7 Or idZdarzenia = 8 Then
                If nrZam <> "" Then
                    Dim wiadomosc As New Email(idSesji, idZdarzenia, prmUzytkownik.Value, prmCzas.Value, "TAK", "TAK", nrZam)
                Else
                    Dim wiadomosc As New Email(idSesji, idZdarzenia, prmUzytkownik.Value, prmCzas.Value, "TAK", "TAK", "")
                End If
                ' The message is sent while the connection is still open; a send failure skips
                ' nothing here because the Finally block still closes it.
                Email.WyslijMaila()
            End If
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row from SH_SelectNaglowekFirmy; an empty result
    ''' throws at Rows(0).
    ''' </summary>
    Protected Function OdczytajNaglowek() As String
        Dim ta As New SqlDataAdapter
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectNaglowekFirmy", conn)
        cmd.CommandType = CommandType.StoredProcedure
        ta.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            conn.Open()
            ta.Fill(dt)
        Finally
            ta.Dispose()
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        Dim naglowek As String = dt.Rows(0)(0)

        Return naglowek
    End Function

    ''' <summary>
    ''' Creates a new session record for the user and IP and returns the id the procedure generates.
    ''' </summary>
    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_InsertSesja", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmId_Uzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        ' A user id of 0 or less is stored as NULL, which is how PowrotDoSklepu records an
        ' anonymous visitor.
        If idUzytkownika > 0 Then
            prmId_Uzytkownika.Value = idUzytkownika
        Else
            prmId_Uzytkownika.Value = DBNull.Value
        End If
        cmd.Parameters.Add(prmId_Uzytkownika)

        Dim prmIP As New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        prmIP.Value = IP
        cmd.Parameters.Add(prmIP)

        Dim prmIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmIdSesji.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmIdSesji)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

        Dim idSesji As String = prmIdSesji.Value
        Return idSesji
    End Function

#End Region

    ''' <summary>
    ''' Starts a fresh session before returning to the shop, so the next visit does not reuse the
    ''' session whose order was just confirmed; both branches differ only in the user id passed to
    ''' ZapiszSesje.
    ''' </summary>
    Private Sub PowrotDoSklepu()
        ' A missing session value compares as 0 under late binding, so a visitor who is not logged
        ' in takes the Else branch.
        If Web.HttpContext.Current.Session("idUzytkownika") > 0 Then  'zalogowany klient
            Dim idUzytkownika As Integer = Web.HttpContext.Current.Session("idUzytkownika")
            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            ' A missing forwarded header compares equal to "", so the direct client address is
            ' used instead.
            If ip = "" Then
                ' Colons are stripped, e.g. a local "::1" is stored as "1", which helps keep IPv6
                ' text within the 15-character @numer_ip parameter.
                ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            Dim identyfikatorSesji As String = ZapiszSesje(idUzytkownika, ip)
            'jezeli sesja istnieje to przypisz do niej aktualny id
            If System.Web.HttpContext.Current.Session("idSesji") IsNot Nothing Then
                System.Web.HttpContext.Current.Session.Remove("idSesji")
            End If
            ' The new id replaces any earlier "idSesji" value, and event 9 is then logged against
            ' the new session with no basket.
            System.Web.HttpContext.Current.Session.Add("idSesji", identyfikatorSesji)
            DodajZdarzenie(9, identyfikatorSesji, 0)
        Else
            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If ip = "" Then
                ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            Dim identyfikatorSesji As String = ZapiszSesje(0, ip)
            'jezeli sesja istnieje to przypisz do niej aktualny id
            If System.Web.HttpContext.Current.Session("idSesji") IsNot Nothing Then
                System.Web.HttpContext.Current.Session.Remove("idSesji")
            End If
            System.Web.HttpContext.Current.Session.Add("idSesji", identyfikatorSesji)
            DodajZdarzenie(9, identyfikatorSesji, 0)
        End If
        HttpContext.Current.Response.Redirect("~/default.aspx", False)
    End Sub
End Class
