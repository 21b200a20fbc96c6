' Lets a shop customer request a password reset. On a button click, bPrzypomnij_Click generates a
' random key and passes it with the login to UstawNowyKlucz, which stores it through a stored
' procedure. That call also fills the page fields emailU and komunikat, which the handler reads
' next. If a user was found and no message came back, WyslijMailaReset emails a link to reset.aspx
' carrying the user id and that same key. The remaining helpers look up master-page controls, read
' shop parameters and record events through stored procedures.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports System.Net.Mail
Imports System.Net
Imports System.Text

Public Class przypomnijhaslo
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Read from the XML configuration each time the page object is constructed, which happens once
    ''' per request.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "shop_user"
    Dim haslo As String = "<db-password>"

    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    ''' <summary>
    ''' Filled by UstawNowyKlucz and read afterwards by the click handler, so these only hold values
    ''' after that call in the same request.
    ''' </summary>
    Dim emailU As String
    Dim komunikat As String

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' Redirect with False does not end the response, so the rest of the page lifecycle still
        ' runs after the redirect is issued.
        If Application("wersjaOk") = "N" Then
            System.Web.HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=N", False)
        ElseIf Application("wersjaOk") = "X" Then
            System.Web.HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=X", False)
        Else
            Page.Header.Title = GlobalMod.Param(22) & " - resetowanie hasła"
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' On the first load only, hides the articles link found anywhere in the master page's
            ' control tree.
            Dim lbArtykuly As HtmlControls.HtmlAnchor = CType(FindControlRecursive(Master, "lbArtykuly"), System.Web.UI.HtmlControls.HtmlAnchor)
            lbArtykuly.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only the exact Environment.NewLine sequence is replaced, so on Windows a lone line feed
    ''' stays as it is.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        'pobierz aktualny separator wierszy
        Dim separatorWierszy As String = System.Environment.NewLine
        'zawin
        Dim tekstZawiniety As String = tekst.Replace(separatorWierszy, "<br/>")
        Return tekstZawiniety
    End Function

    ''' <summary>
    ''' Takes both the CSS class and the text from Komunikaty by the same id and puts them into the
    ''' master page's lText label.
    ''' </summary>
    Private Sub ZaladujKomunikat(ByVal idKomunikatu As Decimal)
        Dim lText As Label = CType(FindControlRecursive(Master, "lText"), System.Web.UI.WebControls.Label)
        lText.CssClass = Komunikaty.Styl(idKomunikatu)
        lText.Text = Komunikaty.Odczytaj(idKomunikatu)
    End Sub

    ''' <summary>
    ''' Depth-first search that checks root itself first, then each child subtree in order. It
    ''' returns the first control whose ID matches, or Nothing when none does.
    ''' </summary>
    Protected Function FindControlRecursive(ByVal root As Control, ByVal id As String) As Control
        If root.ID = id Then
            Return root
        End If
        For Each Ctl As Control In root.Controls
            Dim FoundCtl As Control = FindControlRecursive(Ctl, id)
            If FoundCtl IsNot Nothing Then
                Return FoundCtl
            End If
        Next
        Return Nothing
    End Function

    Protected Sub bPrzypomnij_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bReset.Click
        If HttpContext.Current.Session.IsNewSession = True Then
            System.Web.HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If

        Dim idUsera As Integer = 0

        'wygeneruj klucz do resetu
        Dim klucz As String = GenerujKlucz(15)

        If tbLogin.Text.Trim() <> "" Then
            idUsera = UstawNowyKlucz(tbLogin.Text.Trim(), klucz)

            ' A Nothing string compares equal to "" in VB. So when no user was found, komunikat
            ' stays unset and the idUsera = 0 branch is reached instead.
            If komunikat <> "" Then
                lInfo.Text = komunikat
                lInfo.CssClass = Komunikaty.Styl(38)
            ElseIf idUsera = 0 Then
                lInfo.Text = "Nie ma takiego użytkownika zarejestrowanego w systemie."
                lInfo.CssClass = Komunikaty.Styl(38)
            Else
                ' emailU was filled by the UstawNowyKlucz call above, so the two calls must stay
                ' in this order.
                Dim wyslano As Boolean = WyslijMailaReset(idUsera, klucz, emailU)

                If wyslano = True Then
                    lInfo.Text = "Na podany adres e-mail została wysłana wiadomość, umożliwiająca utworzenie nowego hasła."
                    lInfo.CssClass = Komunikaty.Styl(4)
                Else
                    lInfo.Text = "Nie udało się wysłać e-maila z linkiem do resetu hasła."
                    lInfo.CssClass = Komunikaty.Styl(38)
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Returns 0 when the procedure's id output is NULL, and in that case it leaves emailU and
    ''' komunikat untouched. Otherwise it stores the email in emailU and turns a NULL komunikat into
    ''' "".
    ''' </summary>
    Private Function UstawNowyKlucz(ByVal login As String, ByVal klucz As String) As Integer
        Dim polaczenie As SqlConnection = GlobalMod.Conn()
        Dim polecenie As SqlCommand = New SqlCommand("SH_UpdateUzytkownikKlucz", polaczenie)

        polecenie.CommandType = CommandType.StoredProcedure

        Dim prmLogin As New SqlParameter("@login", SqlDbType.VarChar, 50)
        prmLogin.Value = login
        polecenie.Parameters.Add(prmLogin)

        Dim prmKlucz As New SqlParameter("@klucz", SqlDbType.VarChar, 15)
        prmKlucz.Value = klucz
        polecenie.Parameters.Add(prmKlucz)

        Dim prmIdUsera As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        prmIdUsera.Direction = ParameterDirection.Output
        polecenie.Parameters.Add(prmIdUsera)

        Dim prmEmailU As New SqlParameter("@email_u", SqlDbType.VarChar, 50)
        prmEmailU.Direction = ParameterDirection.Output
        polecenie.Parameters.Add(prmEmailU)

        Dim prmKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 250)
        prmKomunikat.Direction = ParameterDirection.Output
        polecenie.Parameters.Add(prmKomunikat)


        ' The output parameters are read after the Finally block. Their values stay on the
        ' parameter objects after the connection closes.
        Try
            polaczenie.Open()
            polecenie.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        If IsDBNull(prmIdUsera.Value) Then
            Return 0
        Else
            emailU = prmEmailU.Value
            If IsDBNull(prmKomunikat.Value) Then
                komunikat = ""
            Else
                komunikat = prmKomunikat.Value
            End If

            ' The Decimal output is narrowed to the Integer return type by implicit conversion.
            Return prmIdUsera.Value
        End If

    End Function

    Private Function WyslijMailaReset(ByVal idUsera As Integer, ByVal klucz As String, ByVal email As String) As Boolean
        Dim tekst As String = "<html><body> Jeśli wygenerowałeś prośbę o możliwość zmiany hasła w sklepie " & GlobalMod.Param(22) & " i chcesz je zmienić to kliknij poniższy link: <br /><br />"
        ' The link text and its href are the same URL. For example, with id 42 it reads
        ' Param(23)/reset.aspx?id=42&key= followed by the 15-character key stored above.
        tekst &= "<a href=""" & GlobalMod.Param(23) & "/reset.aspx?id=" & idUsera & "&key=" & klucz & """>" & GlobalMod.Param(23) & "/reset.aspx?id=" & idUsera & "&key=" & klucz & "</a> <br /><br />"
        tekst &= "<br />"
        tekst &= "------------------------- <br />"
        tekst &= "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
        tekst &= "</body></html>"

        Dim mailWyslany As Boolean = True
        Dim mail As New MailMessage
        Dim mailK As New SmtpClient
        Dim mailLogin As New NetworkCredential

        Try
            mail.From = New MailAddress(GlobalMod.Param(6), GlobalMod.Param(22))
            mail.BodyEncoding = System.Text.Encoding.GetEncoding("utf-8")
            mail.IsBodyHtml = True
            mail.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            mail.Subject = "Reset hasła w sklepie " & GlobalMod.Param(22)
            mail.Body = tekst
            mail.To.Add(New MailAddress(emailU))

            ' "TAK" in parameter 27 switches on SMTP login with the user name and password from
            ' parameters 25 and 26. Both branches take host, port and SSL from parameters 7, 28
            ' and 74.
            If GlobalMod.Param(27) = "TAK" Then
                mailLogin.UserName = GlobalMod.Param(25)
                mailLogin.Password = GlobalMod.Param(26)
                mailK.UseDefaultCredentials = False
                mailK.Credentials = mailLogin

                mailK.Host = GlobalMod.Param(7)
                mailK.Port = GlobalMod.Param(28)
                mailK.EnableSsl = IIf(GlobalMod.Param(74) = "TAK", True, False)
                mailK.DeliveryMethod = SmtpDeliveryMethod.Network

                mailK.Send(mail)
            Else
                mailK.Host = GlobalMod.Param(7)
                mailK.Port = GlobalMod.Param(28)
                mailK.EnableSsl = IIf(GlobalMod.Param(74) = "TAK", True, False)
                mailK.DeliveryMethod = SmtpDeliveryMethod.Network

                mailK.Send(mail)
            End If


        Catch ex As Exception
            Log.Zapisz(ex.Message, "", "WyslijMailaReset")
            mailWyslany = False
        End Try

        Return mailWyslany
    End Function


    ''' <summary>
    ''' Builds the key one character at a time from 36 allowed characters, using the cryptographic
    ''' random generator.
    ''' </summary>
    Private Function GenerujKlucz(ByVal iloscZankow As Integer) As String
        Dim tekst As String = ""
        Dim dozwoloneZnaki As String = "abcdefghijklmnopqrstuvwxyz1234567890"
        Dim x As Integer
        Dim generator As New System.Security.Cryptography.RNGCryptoServiceProvider
        Dim bajt(0) As Byte
        Dim losowy As Integer

        For x = 1 To iloscZankow
            Do
                generator.GetBytes(bajt)
            Loop While bajt(0) >= 252
            losowy = bajt(0) Mod dozwoloneZnaki.Length
            tekst = tekst & dozwoloneZnaki.Substring(losowy, 1)
        Next

        generator.Dispose()
        Return tekst
    End Function

    ''' <summary>
    ''' Returns the value of shop parameter number parametr from the database, or "" when the
    ''' procedure returns NULL.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        'šczenie się z bazš danych
        Dim polaczenie As SqlConnection = GlobalMod.Conn()

        'tworzenie polecenia
        Dim polecenie As SqlCommand
        polecenie = New SqlCommand("SH_SelectParametr", polaczenie)
        polecenie.CommandType = CommandType.StoredProcedure

        Dim prmParametr As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        prmParametr.Value = parametr
        polecenie.Parameters.Add(prmParametr)

        Dim prmWartosc As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        prmWartosc.Direction = ParameterDirection.Output
        polecenie.Parameters.Add(prmWartosc)

        Try
            'otwórz poŠšczenie
            polaczenie.Open()

            'wywoaj zapytanie
            polecenie.ExecuteNonQuery()

        Finally
            'zamknij poŠšczenie
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If

        End Try

        If IsDBNull(prmWartosc.Value) Then
            Return ""
        Else
            Return prmWartosc.Value
        End If
    End Function

    ''' <summary>
    ''' Records an event for the current session, user and basket through SH_InsertZdarzenie. The
    ''' procedure returns the event time and user name as outputs.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal)
        'polšczenie z base danych
        Dim polaczenie As SqlConnection = GlobalMod.Conn()

        'utworzenie polecenia
        Dim polecenie As SqlCommand
        polecenie = New SqlCommand("SH_InsertZdarzenie", polaczenie)
        polecenie.CommandType = CommandType.StoredProcedure
        ''ustawienie parametrów
        'id_sesji
        Dim idSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesji.Value = HttpContext.Current.Session("idSesji")
        polecenie.Parameters.Add(idSesji)
        'id_definicji_zdarzenia
        Dim idZdarzeniaPar As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        idZdarzeniaPar.Value = idZdarzenia
        polecenie.Parameters.Add(idZdarzeniaPar)
        'id_uzytkownika
        Dim idUzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' A session without a logged-in user is recorded with user id 0.
        If HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            idUzytkownika.Value = 0
        Else
            idUzytkownika.Value = HttpContext.Current.Session("idUzytkownika")
        End If
        polecenie.Parameters.Add(idUzytkownika)
        'czas
        Dim czas As New SqlParameter("@czas", SqlDbType.VarChar, 19)
        czas.Direction = ParameterDirection.Output
        polecenie.Parameters.Add(czas)
        'uzytkownik
        Dim uzytkownik As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        uzytkownik.Direction = ParameterDirection.Output
        polecenie.Parameters.Add(uzytkownik)
        'id_koszyka
        Dim idKoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' A missing basket is sent as SQL NULL rather than 0.
        idKoszyka.Value = IIf(HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, HttpContext.Current.Session("idKoszyka"))
        polecenie.Parameters.Add(idKoszyka)

        Try
            '•ščie się z serwerem
            polaczenie.Open()
            'wywolanie zapytania
            polecenie.ExecuteNonQuery()

            ' Only events 7 and 8 send an email. It is built from the czas and uzytkownik outputs
            ' of the insert, so it must run after ExecuteNonQuery.
            If idZdarzenia = 7 Or idZdarzenia = 8 Then 'opłacono zamówienie lub status się zmienił
                'przygotowanie maila
                Dim mailZdarzenia As New Email(HttpContext.Current.Session("idSesji"), idZdarzenia, uzytkownik.Value, czas.Value, "", HttpContext.Current.Session("CzyPokazywacRabat"), "")
                'wysłanie maila
                Email.WyslijMaila()
            End If

        Finally
            'zamknij poŠšczenie
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If

        End Try
    End Sub
End Class
