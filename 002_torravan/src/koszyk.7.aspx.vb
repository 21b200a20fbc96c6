' Handles order confirmation on the cart page. The send handler checks the notes length, the
' acceptance of the regulations, the cart value and the sales-block session flag. It then stores
' the cart, optionally mails its contents, marks the cart confirmed in the database and redirects
' to an info page chosen by the outcome. When mailing is switched off, PotwierdzenieZamowienia
' creates the order instead and may mail new account data built from DaneMail. All steps share the
' session keys idSesji and idKoszyka, which are removed before each final redirect, and
' GlobalMod.Conn, which each database method opens and closes itself.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class koszyk
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sends the HTML rendering from ZawartoscKoszyka to the address that OdczytajEmail returns for
    ''' the session. Returns 1 on success. Returns 0 when any exception from building or sending the
    ''' message is caught; in that case lMsg shows a notice and the error goes to the log file. The
    ''' flag is passed straight through to ZawartoscKoszyka.
    ''' </summary>
    Private Function WyslijMail(ByVal czyLinkAktywujacy As Boolean) As Byte
        Dim ok As Byte = 1
        Dim tresc As String = ZawartoscKoszyka(czyLinkAktywujacy)
        ' An empty rendering is replaced by a fixed notice, so the customer still gets a message
        ' with a body.
        If tresc = "" Then tresc = "Wystąpił błąd przy odczycie twojego koszyka. Skontaktuj się z administratorem sklepu w celu sprawdzenia poprawności zamówienia."

        Dim msg As New MailMessage
        Dim smtp As New SmtpClient
        Dim cred As New System.Net.NetworkCredential
        ' Read before the Try so the Catch can pass the address to ErrorLog. An address the
        ' MailAddress constructor rejects throws inside the Try and yields 0.
        Dim mail As String = OdczytajEmail(HttpContext.Current.Session("idSesji"))

        Try
            msg.From = New MailAddress(Param(6), Param(22))
            msg.BodyEncoding = Encoding.GetEncoding("utf-8")
            msg.[To].Add(New MailAddress(mail))
            msg.IsBodyHtml = True
            msg.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            msg.Subject = Param(22) & " - informacja o złożonym zamówieniu"
            msg.Body = tresc

            ' When Param(27) is "TAK", explicit credentials from Param(25) and Param(26) are
            ' attached; otherwise only host, port and SSL are set. Param(28) is converted
            ' implicitly to the port, so a non-numeric value throws and counts as a failed send.
            If Param(27) = "TAK" Then
                'uwierzytelnianie
                cred.UserName = Param(25)
                cred.Password = Param(26)
                smtp.UseDefaultCredentials = False
                smtp.Credentials = cred
                smtp.Host = Param(7)
                smtp.Port = Param(28)
                ' SSL is on only for the exact string "TAK"; any other value, including an empty
                ' one, turns it off.
                smtp.EnableSsl = IIf(Param(74) = "TAK", True, False)
                smtp.DeliveryMethod = SmtpDeliveryMethod.Network
                smtp.Send(msg)
            Else
                'uwierzytelnianie u klienta
                smtp.Host = Param(7)
                smtp.Port = Param(28)
                smtp.EnableSsl = IIf(Param(74) = "TAK", True, False)
                smtp.DeliveryMethod = SmtpDeliveryMethod.Network
                smtp.Send(msg)
            End If

        Catch ex As Exception
            lMsg.Text = " Nie udało się wysłać wiadomości z Twoim zamówieniem. Najprawdopodobniej podany przez Ciebie adres e-mail nie istnieje."
            ErrorLog(ex.Message, mail)
            ok = 0
        End Try

        Return ok
    End Function

    ''' <summary>
    ''' Appends a block to App_Data/log.txt holding the application version, the recipient, the
    ''' message and a separator line; File.AppendText creates the file if it is missing. Every
    ''' exception, including one from MapPath or file access, is swallowed, so logging cannot
    ''' interrupt the order flow.
    ''' </summary>
    Private Sub ErrorLog(ByVal wiadomosc As String, ByVal eMail As String)
        Try
            Dim log As String = ""
            log = "Wersja aplikacji: " & Wersja & Chr(13) + Chr(10)
            log += "Adres odbiorcy: " & eMail & Chr(13) + Chr(10)
            log += wiadomosc & Chr(13) + Chr(10)
            log += " -------------------------- " & Chr(13) + Chr(10)
            Dim sw As StreamWriter
            Dim fn As String = Server.MapPath("~/App_Data/log.txt")
            sw = File.AppendText(fn)
            Try
                sw.WriteLine(log)
            Finally
                sw.Close()
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Function PotwierdzenieKoszyka() As Integer
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_UpdateKoszykPotwierdzenie", Conn)

        cmd.CommandType = CommandType.StoredProcedure

        Dim prmidSesji As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmidSesji.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(prmidSesji)

        Dim prmRes As SqlParameter = New SqlParameter("@okay", SqlDbType.Int)
        prmRes.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmRes)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()

            DodajZdarzenie(6, "")

        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' The output parameter keeps its value after the connection is closed, so it is read here
        ' rather than inside the Try.
        PotwierdzenieKoszyka = prmRes.Value
    End Function

    ''' <summary>
    ''' Ties the notes limit to cbInnyAdres: 400 characters when it is checked, 200 when it is not.
    ''' The validator pattern, its message and the label showing the limit are updated together.
    ''' Because [\s\S] also matches line breaks, 250 characters spread over several lines pass only
    ''' when the box is checked.
    ''' </summary>
    Private Sub UstawRozmiarUwagi()
        If cbInnyAdres.Checked Then
            rev1.ValidationExpression = "^[\s\S]{0,400}$"
            rev1.ErrorMessage = "Pole Uwagi może mieć maksymalnie 400 znaków !"
            lDlUwagi.Text = "400"
        Else
            rev1.ValidationExpression = "^[\s\S]{0,200}$"
            rev1.ErrorMessage = "Pole Uwagi może mieć maksymalnie 200 znaków !"
            lDlUwagi.Text = "200"
        End If
    End Sub

    Protected Sub bWyslij_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWyslij.Click
        ' The checks run in order: notes length, regulations checkbox, SprawdzWartKoszyka, then
        ' the CzyBlokowacSprzedaz flag. Each failure exits before anything is stored.
        rev1.Validate()
        If rev1.IsValid = False Then Exit Sub

        If cbAkceptujReg.Checked Then
            If SprawdzWartKoszyka() = False Then Exit Sub
            If HttpContext.Current.Session("CzyBlokowacSprzedaz") = "TAK" Then
                lMsg.CssClass = Komunikaty.Styl(107)
                lMsg.Text = Komunikaty.Odczytaj(107)
                Exit Sub
            End If
            ' wyslano records the outcome. 1 means the mail was sent and 0 that it failed; both
            ' clear the session and redirect to info page 4 or 29. 2 means mail is skipped because
            ' Param(39) is "NIE", and only this value leads to PotwierdzenieZamowienia.
            Dim wyslano As Integer = 0
            ' Both updates run before the mail and the confirmation, so the cart is stored
            ' whichever branch follows.
            AktualizacjaDanychKoszyka()
            AktualizacjaWartosciKoszyka()

            If Param(39) = "NIE" Then
                wyslano = 2
            Else
                wyslano = WyslijMail(True)
            End If

            ' The confirmation runs in all three branches, before any redirect.
            PotwierdzenieKoszyka()
            If wyslano = 1 Then
                UsunSesje()
                ' The identifiers are removed before the redirect, so later requests no longer
                ' carry this cart or session id.
                If HttpContext.Current.Session("idKoszyka") <> "" Then HttpContext.Current.Session.Remove("idKoszyka")
                If HttpContext.Current.Session("idSesji") <> "" Then HttpContext.Current.Session.Remove("idSesji")
                Response.Redirect("~/Info/info.aspx?id=4")
            ElseIf wyslano = 2 Then
                PotwierdzenieZamowienia()
            ElseIf wyslano = 0 Then
                UsunSesje()
                If HttpContext.Current.Session("idKoszyka") <> "" Then HttpContext.Current.Session.Remove("idKoszyka")
                If HttpContext.Current.Session("idSesji") <> "" Then HttpContext.Current.Session.Remove("idSesji")
                Response.Redirect("~/Info/info.aspx?id=29")
            End If

        Else
            lMsg.CssClass = "error"
            lMsg.Text = "Nie zaakceptowałeś zasad regulaminu sklepu!"
        End If
    End Sub

    ''' <summary>
    ''' Reached only when mailing is skipped. If IstniejeKoszyk returns a positive value, the order
    ''' is created and ObslugaZamowienia decides the next step: 1 sends the account mail, records
    ''' event 8 and redirects to page 5, while any other value redirects to page 6. A missing cart
    ''' is logged and redirects to page 10.
    ''' </summary>
    Private Sub PotwierdzenieZamowienia()
        Dim iKoszyk As Integer = IstniejeKoszyk()

        If iKoszyk > 0 Then
            DodajZamowienie()
            Dim isNew As Integer = ObslugaZamowienia()

            Dim sZam As String = ExportZam()
            ' The extra Email message is sent only when Param(39) is "NIE" and Param(63) is "TAK".
            ' The same export string sZam is passed to it and also stored with event 7.
            If Param(39) = "NIE" AndAlso Param(63) = "TAK" Then
                Dim mw As New Email(HttpContext.Current.Session("idSesji"), 99, "", "", "TAK", "TAK", sZam)
                Email.WyslijMailaTeraz()
            End If

            DodajZdarzenie(7, sZam)
            If isNew = 1 Then
                WyslijKonto()
                DodajZdarzenie(8, "")
                UsunSesje()
                If HttpContext.Current.Session("idKoszyka") <> "" Then HttpContext.Current.Session.Remove("idKoszyka")
                If HttpContext.Current.Session("idSesji") <> "" Then HttpContext.Current.Session.Remove("idSesji")
                Response.Redirect("~/Info/info.aspx?id=5")
            Else
                UsunSesje()
                If HttpContext.Current.Session("idKoszyka") <> "" Then HttpContext.Current.Session.Remove("idKoszyka")
                If HttpContext.Current.Session("idSesji") <> "" Then HttpContext.Current.Session.Remove("idSesji")
                Response.Redirect("~/Info/info.aspx?id=6")
            End If
        Else
            Log.Zapisz("Nie istnieje koszyk " & HttpContext.Current.Session("idKoszyka") & " do zatwierdzenia dla użytkownika" & HttpContext.Current.Session("idUzytkownika"), Application("vbazamag"), "PotwierdzenieZamowienia")
            UsunSesje()
            If HttpContext.Current.Session("idKoszyka") <> "" Then HttpContext.Current.Session.Remove("idKoszyka")
            If HttpContext.Current.Session("idSesji") <> "" Then HttpContext.Current.Session.Remove("idSesji")
            Response.Redirect("~/Info/info.aspx?id=10")
        End If
    End Sub

    ''' <summary>
    ''' Builds a plain-text mail from the DaneMail list: surname (0), first name (1), login (2),
    ''' password (3), company (4) and NIP (5). A send failure is logged through Log.Zapisz and
    ''' redirects to info page 29 instead of the usual page 5.
    ''' </summary>
    Private Sub WyslijKonto()
        Dim dane As ArrayList = DaneMail()

        Dim tekst As String = "Dziękujemy za złożenie pierwszego zamówienia. " & vbCr & vbLf
        tekst += "Nasz system obsługi transakcji internetowych automatycznie założył Twoje konto." & vbCr & vbLf & vbCr & vbLf
        tekst += "Imię: " & dane(1).ToString() & vbCr & vbLf
        tekst += "Nazwisko: " & dane(0).ToString() & vbCr & vbLf
        tekst += "Login: " & dane(2).ToString() & vbCr & vbLf
        tekst += "Hasło: " & dane(3).ToString() & vbCr & vbLf

        ' ToString on a DBNull output gives an empty string, so a missing company name or NIP
        ' simply leaves out its line.
        If dane(4).ToString().Length > 0 Then
            tekst += "Konto założono dla: " & dane(4) & vbCr & vbLf
        End If

        If dane(5).ToString().Length > 0 Then
            tekst += "NIP: " & dane(5) & vbCr & vbLf
        End If

        tekst += vbCr & vbLf & "Dane swojego konta możesz zmienić samodzielnie po zalogowaniu się do naszego systemu." & vbCr & vbLf & vbCr & vbLf
        ' Extra text from OdczytajInformacje(4) is added only when it is not empty.
        Dim stext As String = OdczytajInformacje(4)
        If Not stext = "" Then
            tekst += stext & vbCr & vbLf
        End If
        tekst += "-----" & vbCr & vbLf
        tekst += "Ta wiadomość została wygenerowana automatycznie przez system " & Param(22) & ". Nie odpowiadaj na nią."


        Dim msg As New MailMessage
        Dim smtp As New SmtpClient
        Dim cred As New System.Net.NetworkCredential
        Try
            msg.From = New MailAddress(Param(6), Param(22))
            msg.BodyEncoding = Encoding.GetEncoding("utf-8")
            msg.[To].Add(New MailAddress(OdczytajEmail(HttpContext.Current.Session("idSesji"))))
            msg.IsBodyHtml = False
            msg.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            msg.Subject = Param(22) & " - informacja o założeniu konta użytkownika"
            msg.Body = tekst

            If Param(27) = "TAK" Then
                'uwierzytelnianie
                cred.UserName = Param(25)
                cred.Password = Param(26)
                smtp.UseDefaultCredentials = False
                smtp.Credentials = cred
                smtp.Host = Param(7)
                smtp.Port = Param(28)
                smtp.EnableSsl = IIf(Param(74) = "TAK", True, False)
                smtp.DeliveryMethod = SmtpDeliveryMethod.Network
                smtp.Send(msg)
            Else
                'uwierzytelnianie u klienta
                smtp.Host = Param(7)
                smtp.Port = Param(28)
                smtp.EnableSsl = IIf(Param(74) = "TAK", True, False)
                smtp.DeliveryMethod = SmtpDeliveryMethod.Network
                smtp.Send(msg)
            End If
        Catch ex As Exception
            Log.Zapisz(ex.Message, Application("vbazamag"), "WyslijKonto")
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=29")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Reads the session user's data through the output parameters of SH_SelectUserMail. The values
    ''' are added in the Finally block, so the list is filled even when the query throws, before the
    ''' exception propagates.
    ''' </summary>
    Private Function DaneMail() As ArrayList
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim AL As New ArrayList
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectUserMail", Conn)

        cmd.CommandType = CommandType.StoredProcedure

        Dim prmidSesji As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        prmidSesji.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(prmidSesji)

        Dim prmNazwisko As SqlParameter = New SqlParameter("@nazwisko_u", SqlDbType.VarChar, 50)
        prmNazwisko.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmNazwisko)

        Dim prmImie As SqlParameter = New SqlParameter("@imie_u", SqlDbType.VarChar, 30)
        prmImie.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmImie)

        Dim prmLogin As SqlParameter = New SqlParameter("@login", SqlDbType.VarChar, 50)
        prmLogin.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmLogin)

        Dim prmHaslo As SqlParameter = New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        prmHaslo.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmHaslo)

        Dim prmNazwaFirmy As New SqlParameter("@nazwa_firmy", SqlDbType.VarChar, 200)
        prmNazwaFirmy.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmNazwaFirmy)

        Dim prmNIP As New SqlParameter("@nip", SqlDbType.VarChar, 30)
        prmNIP.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmNIP)


        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
            ' This order sets the indices that WyslijKonto reads, so the two methods must change
            ' together.
            AL.Add(prmNazwisko.Value)
            AL.Add(prmImie.Value)
            AL.Add(prmLogin.Value)
            AL.Add(prmHaslo.Value)
            AL.Add(prmNazwaFirmy.Value)
            AL.Add(prmNIP.Value)
        End Try

        DaneMail = AL
    End Function

    ''' <summary>
    ''' Checking cbInnyAdres disables the five shipping-address fields, and unchecking it enables
    ''' them again. UstawRozmiarUwagi then moves the notes limit to match the box.
    ''' </summary>
    Private Sub cbInnyAdres_Check(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbInnyAdres.CheckedChanged
        If cbInnyAdres.Checked Then
            tbOsoba.Enabled = False
            tbUlicaWysylka.Enabled = False
            tbKodWysylka.Enabled = False
            tbMiejscowoscWysylka.Enabled = False
            tbFirmaWysylka.Enabled = False
        Else
            tbOsoba.Enabled = True
            tbUlicaWysylka.Enabled = True
            tbKodWysylka.Enabled = True
            tbMiejscowoscWysylka.Enabled = True
            tbFirmaWysylka.Enabled = True
        End If
        UstawRozmiarUwagi()
    End Sub

    ''' <summary>
    ''' Depth-first search that returns root itself when it matches, otherwise the first match found
    ''' in control-tree order, or Nothing. It descends through nested containers, so it can reach a
    ''' control placed deep in the master page.
    ''' </summary>
    Protected Function FindControlRecursive(ByVal root As Control, ByVal id As String) As Control
        If root.ID = id Then Return root

        For Each ctl As Control In root.Controls
            Dim found As Control = FindControlRecursive(ctl, id)
            If Not found Is Nothing Then Return found
        Next

        Return Nothing
    End Function

    Private Sub ZaladujKomunikat(ByVal idKomunikatu As Decimal)
        ' Looks up lText anywhere in the master page and fills it with the text and CSS class for
        ' the given message id.
        Dim l As Label = FindControlRecursive(Master, "lText")
        l.CssClass = Komunikaty.Styl(idKomunikatu)
        l.Text = Komunikaty.Odczytaj(idKomunikatu)
    End Sub

    ''' <summary>
    ''' Polls every 100 ms until the socket has data, then receives at most the buffer size. The
    ''' first three characters are parsed as an integer and compared with the expected SMTPResponse
    ''' value; for example, a reply "250 OK" gives 250.
    ''' </summary>
    Private Function Check_Response(ByVal s As Socket, ByVal response_expected As SMTPResponse) As Boolean

        ' In VB the bound 1024 is the upper index, so the buffer holds 1025 bytes.
        Dim incoming_buffer As Byte() = New Byte(1024) {}

        While s.Available = 0
            System.Threading.Thread.Sleep(100)
        End While

        Dim bytes As Int32 = s.Receive(incoming_buffer, 0, Math.Min(s.Available, incoming_buffer.Length), SocketFlags.None)
        Dim buffer As String = System.Text.Encoding.ASCII.GetString(incoming_buffer)

        Dim response As Integer = Convert.ToInt32(buffer.Substring(0, 3))
        If response <> response_expected Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills a DataTable from SH_SelectPolaListyArtkulow, with the columns taken from the result
    ''' set. The adapter is disposed and the connection closed in the Finally block, so both happen
    ''' even if Fill throws.
    ''' </summary>
    Private Function OdczytPolListy() As System.Data.DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_SelectPolaListyArtkulow", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim adapter As New SqlDataAdapter()
        adapter.SelectCommand = cmd

        Dim table As New DataTable

        Try
            Conn.Open()
            adapter.Fill(table)
        Finally
            adapter.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return table
    End Function

End Class
