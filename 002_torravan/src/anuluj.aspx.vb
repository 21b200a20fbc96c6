Partial Public Class anuluj
    Inherits System.Web.UI.Page
    Private idSesji As String = System.Web.HttpContext.Current.Request.Params("id")
    Private serwer As String = OperacjeXml.Odczytaj("serwer")
    Private baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private uzytkownik As String = "portemaster"
    Private haslo As String = "<DB_PASSWORD>"
    Private bazamag As String = OperacjeXml.Odczytaj("bazamag")

    ''' <summary>
    ''' Init runs before Load. It sets the browser title from GlobalMod.Param(22), which is the same
    ''' value later used as the mail sender name. It also writes the description and keywords meta
    ''' tags into the lmeta literal as raw markup.
    ''' </summary>
    Private Sub potwierdzenie_Init(sender As Object, e As System.EventArgs) Handles Me.Init
        'ustawienie tytulu strony
        Page.Header.Title = GlobalMod.Param(22) & " - anulacja zamówienia"
        'ustawienie metatagu
        lmeta.Text = "<meta name=""description"" content=""" & GlobalMod.Metatag(1) & """ />" & vbNewLine & "<meta name=""keywords"" content=""" & GlobalMod.Metatag(2) & """ />"
    End Sub

    ''' <summary>
    ''' On the first GET, any basket belonging to the session is deleted. The user sees either the
    ''' confirmation text or message 10 from Komunikaty when no basket exists. Any postback,
    ''' including a click on lbSklep, redirects to the home page. Redirect is called with False, so
    ''' the request is not ended here, and the click handler still runs afterwards in the same
    ''' request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Page.IsPostBack = False Then
            ' IstniejeKoszyk returns 0 when the procedure finds no basket, so any positive value
            ' means a basket exists for this session.
            Dim idKoszyka As Integer = Me.IstniejeKoszyk()
            If idKoszyka > 0 Then
                Me.OproznijKoszyk(idKoszyka)
                lInfo.Text = "Twoje zamówienie zostało anulowane."
            Else
                lInfo.Text = Komunikaty.Odczytaj(10)
            End If
        Else
            Dim aktPage As System.Web.HttpContext = System.Web.HttpContext.Current
            aktPage.Response.Redirect("~/default.aspx", False)
        End If
    End Sub

    Private Function IstniejeKoszyk() As Integer
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_IfIstniejeKoszyk", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param2 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param2.Value = Me.idSesji
        command.Parameters.Add(param2)

        Dim param As New SqlClient.SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        param.Direction = ParameterDirection.Output
        command.Parameters.Add(param)
        Try
            ' The connection comes from GlobalMod.Conn. It is closed in the Finally block, so an
            ' exception from the procedure still releases it, while the exception itself
            ' propagates to Page_Load.
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim reti As Integer
        If IsDBNull(param.Value) Then
            reti = 0
        Else
            reti = param.Value
        End If
        Return reti
    End Function

    ''' <summary>
    ''' Inserts an order for the current session through SH_InsertZamowienie. The order-number
    ''' suffix comes from Param(5) and a three-character flag from Param(15). Nothing is returned,
    ''' and errors propagate after the connection is closed.
    ''' </summary>
    Private Sub DodajZamowienie()
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_InsertZamowienie", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param1 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Value = Me.idSesji
        command.Parameters.Add(param1)

        Dim param2 As New SqlClient.SqlParameter("@sufix_nr_zam", SqlDbType.VarChar, 50)
        param2.Value = GlobalMod.Param(5)
        command.Parameters.Add(param2)

        Dim param3 As New SqlClient.SqlParameter("@czy_rez_auto", SqlDbType.Char, 3)
        param3.Value = GlobalMod.Param(15)
        command.Parameters.Add(param3)

        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    Private Function ObslugaZamowienia() As Integer
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_ObslugaKlientaIZamowienia", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim paramSes As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramSes.Value = Me.idSesji
        command.Parameters.Add(paramSes)

        Dim paramKon As New SqlClient.SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        paramKon.Value = GlobalMod.Param(4)
        command.Parameters.Add(paramKon)

        Dim param1 As New SqlClient.SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param1.Value = Me.bazamag
        command.Parameters.Add(param1)

        Dim paramFirma As New SqlClient.SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        paramFirma.Value = GlobalMod.Param(11)
        command.Parameters.Add(paramFirma)

        Dim param As New SqlClient.SqlParameter("@flaga_user", SqlDbType.TinyInt, 2)
        param.Direction = ParameterDirection.Output
        command.Parameters.Add(param)

        Dim param2 As New SqlClient.SqlParameter("@czy_kazdy_kontr ", SqlDbType.VarChar, 3)
        param2.Value = GlobalMod.Param(40)
        command.Parameters.Add(param2)

        Dim param3 As New SqlClient.SqlParameter("@id_uprawnien_default ", SqlDbType.VarChar, 50)
        param3.Value = GlobalMod.Param(50)
        command.Parameters.Add(param3)

        ' This procedure gets 300 seconds instead of the default 30, so a slow call waits up to
        ' five minutes before a SqlException is raised.
        command.CommandTimeout = 300
        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim reti As Integer
        If IsDBNull(param.Value) Then
            reti = 0
        Else
            reti = param.Value
        End If
        Return reti
    End Function

    Private Function ExportZam() As String
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_ExportZamMag", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param1 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Value = Me.idSesji
        command.Parameters.Add(param1)

        Dim param2 As New SqlClient.SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param2.Value = Me.bazamag
        command.Parameters.Add(param2)

        Dim paramMag As New SqlClient.SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        paramMag.Value = GlobalMod.Param(11)
        command.Parameters.Add(paramMag)

        Dim param3 As New SqlClient.SqlParameter("@czy_kazdy_kontr", SqlDbType.VarChar, 3)
        param3.Value = GlobalMod.Param(40)
        command.Parameters.Add(param3)

        Dim paramKont As New SqlClient.SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        paramKont.Value = GlobalMod.Param(4)
        command.Parameters.Add(paramKont)

        Dim param4 As New SqlClient.SqlParameter("@czy_zamowienia_bufor", SqlDbType.VarChar, 50)
        param4.Value = GlobalMod.Param(52)
        command.Parameters.Add(param4)

        Dim param As New SqlClient.SqlParameter("@numer", SqlDbType.VarChar, 20)
        param.Direction = ParameterDirection.Output
        command.Parameters.Add(param)

        ' The same 300-second timeout as ObslugaZamowienia applies here.
        command.CommandTimeout = 300
        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim reti As String
        reti = param.Value
        Return reti
    End Function

    Private Function OdczytajEmail(ByVal idSesji As String) As String
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_SelectMailFromKoszyk", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param2 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param2.Value = idSesji
        command.Parameters.Add(param2)

        Dim param As New SqlClient.SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        param.Direction = ParameterDirection.Output
        command.Parameters.Add(param)

        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim rtn As String
        rtn = param.Value
        Return rtn
    End Function

    ''' <summary>
    ''' Reads the account data for the session from six output parameters and returns them as a list
    ''' in a fixed order. Index 0 is the surname, 1 the first name, 2 the login, 3 the password, 4
    ''' the company name and 5 the NIP number. WyslijKonto reads by these indexes, so any reordering
    ''' here must be mirrored there.
    ''' </summary>
    Private Function DaneMail() As ArrayList
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim ar As New ArrayList
        Dim command As New SqlClient.SqlCommand("SH_SelectUserMail", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param3 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param3.Value = idSesji
        command.Parameters.Add(param3)

        Dim param6 As New SqlClient.SqlParameter("@nazwisko_u", SqlDbType.VarChar, 50)
        param6.Direction = ParameterDirection.Output
        command.Parameters.Add(param6)

        Dim param4 As New SqlClient.SqlParameter("@imie_u", SqlDbType.VarChar, 30)
        param4.Direction = ParameterDirection.Output
        command.Parameters.Add(param4)

        Dim param5 As New SqlClient.SqlParameter("@login", SqlDbType.VarChar, 50)
        param5.Direction = ParameterDirection.Output
        command.Parameters.Add(param5)

        Dim param As New SqlClient.SqlParameter("@haslo", SqlDbType.VarChar, 20)
        param.Direction = ParameterDirection.Output
        command.Parameters.Add(param)

        Dim param2 As New SqlClient.SqlParameter("@nazwa_firmy", SqlDbType.VarChar, 200)
        param2.Direction = ParameterDirection.Output
        command.Parameters.Add(param2)

        Dim param7 As New SqlClient.SqlParameter("@nip", SqlDbType.VarChar, 30)
        param7.Direction = ParameterDirection.Output
        command.Parameters.Add(param7)

        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            ' The values are added inside Finally, which runs before an exception leaves the
            ' method. The list is therefore only returned after a successful call; on failure it
            ' is discarded together with the exception.
            ar.Add(param6.Value)
            ar.Add(param4.Value)
            ar.Add(param5.Value)
            ar.Add(param.Value)
            ar.Add(param2.Value)
            ar.Add(param7.Value)
        End Try

        DaneMail = ar
    End Function

    ''' <summary>
    ''' Deletes the basket with SH_DeleteKoszyk. Page_Load passes its Integer id, which widens to
    ''' Decimal without loss.
    ''' </summary>
    Private Sub OproznijKoszyk(ByVal idKoszyka As Decimal)
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_DeleteKoszyk", conn)
        command.CommandType = CommandType.StoredProcedure
        Dim param As New SqlClient.SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param.Value = idKoszyka
        command.Parameters.Add(param)

        Try
            conn.Open()
            command.ExecuteNonQuery()

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Works like IstniejeKoszyk but calls SH_SelectIdKoszyka and keeps the result as a Decimal. A
    ''' NULL output becomes 0.
    ''' </summary>
    Private Function OdczytIdKoszyka() As Decimal
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim adapter As New SqlClient.SqlDataAdapter
        Dim command As New SqlClient.SqlCommand("SH_SelectIdKoszyka", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param2 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param2.Value = idSesji
        command.Parameters.Add(param2)

        Dim param As New SqlClient.SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param.Direction = ParameterDirection.Output
        command.Parameters.Add(param)

        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim reti As Decimal
        If IsDBNull(param.Value) Then
            reti = 0
        Else
            reti = param.Value
        End If
        Return reti
    End Function

    ''' <summary>
    ''' Loads the message with the given id from RT_SelectKomunikaty and returns the first column of
    ''' the first row, or an empty string when there are no rows. The connection is opened before
    ''' Fill, so Fill leaves it open and the Finally block closes it. A NULL first cell would make
    ''' the String conversion throw.
    ''' </summary>
    Protected Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String
        Dim adapter As New SqlClient.SqlDataAdapter
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        Dim command As New SqlClient.SqlCommand("RT_SelectKomunikaty", conn)
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Dim param As New SqlClient.SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        param.Value = id_komunikatu
        command.Parameters.Add(param)
        Dim dt As New DataTable

        Try
            conn.Open()
            adapter.Fill(dt)
        Finally
            adapter.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            OdczytajInformacje = ""
            Exit Function
        End If
        OdczytajInformacje = dt.Rows(0).Item(0)
    End Function

    ''' <summary>
    ''' Builds a plain-text account notice for the session and mails it to the address stored with
    ''' the basket. The body contains the name, login, password, optional company and NIP, and
    ''' optional message 4. Any failure while building or sending the message redirects to the info
    ''' page with id 29.
    ''' </summary>
    Private Sub WyslijKonto()
        Dim arruser As ArrayList = DaneMail()

        Dim tresc As String = "Dziękujemy za złożenie pierwszego zamówienia. " & vbNewLine
        tresc += "Nasz system obsługi transakcji internetowych automatycznie założył Twoje konto." & vbNewLine & vbNewLine
        ' The indexes follow the order fixed in DaneMail. A DBNull value prints as an empty string
        ' because DBNull.ToString returns an empty string.
        tresc &= "Imię: " & arruser(1).ToString & vbNewLine
        tresc &= "Nazwisko: " & arruser(0).ToString & vbNewLine
        tresc &= "Login: " & arruser(2).ToString & vbNewLine
        tresc &= "Hasło: " & arruser(3).ToString & vbNewLine
        ' The company and NIP lines are written only when non-empty. A NULL or empty column
        ' therefore leaves its line out.
        If arruser(4).ToString.Length > 0 Then
            tresc &= "Konto założono dla: " & arruser(4) & vbNewLine
        End If
        If arruser(5).ToString.Length > 0 Then
            tresc &= "NIP: " & arruser(5) & vbNewLine
        End If
        tresc &= vbNewLine & "Dane swojego konta możesz zmienić samodzielnie po zalogowaniu się do naszego systemu." & vbNewLine & vbNewLine
        ' Message 4 is an optional footer. OdczytajInformacje returns an empty string when no row
        ' exists, and in that case nothing is appended.
        Dim info As String = OdczytajInformacje(4)
        If info <> "" Then
            tresc &= info & vbNewLine
        End If
        tresc += "-----" & vbNewLine
        tresc &= "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."

        Dim msg As New System.Net.Mail.MailMessage
        Dim mClient As New System.Net.Mail.SmtpClient()
        Dim netCredential As New System.Net.NetworkCredential

        Try
            msg.From = New System.Net.Mail.MailAddress(GlobalMod.Param(6), GlobalMod.Param(22))
            msg.BodyEncoding = System.Text.Encoding.GetEncoding("utf-8")
            ' The recipient comes from SH_SelectMailFromKoszyk. A malformed address makes the
            ' MailAddress constructor throw, and the Catch block handles it.
            msg.To.Add(New System.Net.Mail.MailAddress(Me.OdczytajEmail(idSesji)))
            msg.IsBodyHtml = False
            msg.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            msg.Subject = GlobalMod.Param(22) & " - informacja o założeniu konta użytkownika"
            msg.Body = tresc
            ' With Param(27) equal to "TAK", the SMTP login comes from Param(25) and Param(26).
            ' Otherwise no credentials are set. Host, port, SSL (Param(74) equal to "TAK") and
            ' network delivery are set the same way in both branches.
            If GlobalMod.Param(27) = "TAK" Then
                netCredential.UserName = GlobalMod.Param(25)
                netCredential.Password = GlobalMod.Param(26)
                mClient.UseDefaultCredentials = False
                mClient.Credentials = netCredential
                mClient.Host = GlobalMod.Param(7)
                ' The port is a configuration string converted implicitly to Integer. A
                ' non-numeric value throws and ends in the info-page redirect.
                mClient.Port = GlobalMod.Param(28)
                mClient.EnableSsl = IIf(GlobalMod.Param(74) = "TAK", True, False)
                mClient.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                mClient.Send(msg)
            Else
                mClient.Host = GlobalMod.Param(7)
                mClient.Port = GlobalMod.Param(28)
                mClient.EnableSsl = IIf(GlobalMod.Param(74) = "TAK", True, False)
                mClient.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                mClient.Send(msg)
            End If
        Catch ex As Exception
            Dim page As System.Web.HttpContext = System.Web.HttpContext.Current
            ' This Redirect overload ends the response, so nothing after the Catch block runs for
            ' this request.
            page.Response.Redirect("~/Info/info.aspx?id=29")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Turns each Environment.NewLine into an HTML line break. For example, "a" &amp; vbCrLf &amp;
    ''' "b" becomes "a&lt;br/&gt;b" on Windows. A lone line feed that is not part of the platform
    ''' newline is left unchanged.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim line As String = System.Environment.NewLine
        Dim txt As String = tekst.Replace(line, "<br/>")

        Return txt
    End Function

    ''' <summary>
    ''' Logs an event for the session through SH_InsertZdarzenie. The procedure returns the event
    ''' time and user name as outputs. For event definitions 7 and 8, those outputs are passed to
    ''' Email along with the order number before Email.WyslijMaila is called.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal, ByVal idSesji As String, ByVal idKoszyka As Decimal, Optional ByVal nrZam As String = "")
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        Dim command As New SqlClient.SqlCommand("SH_InsertZdarzenie", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param2 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param2.Value = idSesji
        command.Parameters.Add(param2)

        Dim param7 As New SqlClient.SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        param7.Value = idZdarzenia
        command.Parameters.Add(param7)

        Dim pramUser As New SqlClient.SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' With no user id in the session, 0 is sent as the user id.
        If System.Web.HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            pramUser.Value = 0
        Else
            pramUser.Value = System.Web.HttpContext.Current.Session("idUzytkownika")
        End If
        command.Parameters.Add(pramUser)

        ' The 19-character @czas output and the 81-character @uzytkownik output are only read when
        ' a notification is built below.
        Dim param3 As New SqlClient.SqlParameter("@czas", SqlDbType.VarChar, 19)
        param3.Direction = ParameterDirection.Output
        command.Parameters.Add(param3)

        Dim param9 As New SqlClient.SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        param9.Direction = ParameterDirection.Output
        command.Parameters.Add(param9)

        Dim param8 As New SqlClient.SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' A basket id of 0 is stored as NULL. IIf evaluates both arms and returns Object, so the
        ' parameter receives either DBNull or the Decimal.
        param8.Value = IIf(idKoszyka = 0, DBNull.Value, idKoszyka)
        command.Parameters.Add(param8)

        Try
            conn.Open()
            command.ExecuteNonQuery()

            'wysylka powiadomienia
            'poprzez klase Email
            If idZdarzenia = 7 Or idZdarzenia = 8 Then
                If nrZam <> "" Then
                    Dim ma1 As New Email(idSesji, idZdarzenia, param9.Value, param3.Value, "TAK", "TAK", nrZam)
                Else
                    Dim ma1 As New Email(idSesji, idZdarzenia, param9.Value, param3.Value, "TAK", "TAK", "")
                End If

                Email.WyslijMaila()
            End If

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first cell of SH_SelectNaglowekFirmy. Unlike OdczytajInformacje, there is no
    ''' empty check, so a result with no rows makes dt.Rows(0) throw.
    ''' </summary>
    Protected Function OdczytajNaglowek() As String
        Dim adapter As New SqlClient.SqlDataAdapter
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        Dim reti As String
        Dim command As New SqlClient.SqlCommand("SH_SelectNaglowekFirmy", conn)
        command.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = command
        Dim dt As New DataTable
        Try
            conn.Open()
            adapter.Fill(dt)

        Finally
            adapter.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        reti = dt.Rows(0).Item(0)
        Return reti
    End Function

    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_InsertSesja", conn)
        command.CommandType = CommandType.StoredProcedure

        Dim param As New SqlClient.SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        If idUzytkownika > 0 Then
            param.Value = idUzytkownika
        Else
            param.Value = DBNull.Value
        End If
        command.Parameters.Add(param)

        Dim param2 As New SqlClient.SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        param2.Value = IP
        command.Parameters.Add(param2)

        Dim param3 As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param3.Direction = ParameterDirection.Output
        command.Parameters.Add(param3)

        Try
            conn.Open()
            command.ExecuteNonQuery()

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim reti As String
        reti = param3.Value
        Return reti
    End Function

    Private Sub lbSklep_Click(sender As Object, e As System.EventArgs) Handles lbSklep.Click
        PowrotDoSklepu()
    End Sub

    ''' <summary>
    ''' Starts a fresh session before returning to the shop. For a logged-in user the new session is
    ''' tied to the user id; otherwise it is anonymous. The new id replaces "idSesji" in the ASP.NET
    ''' session, event 9 is logged with no basket, and the user is redirected to the home page.
    ''' </summary>
    Private Sub PowrotDoSklepu()
        'uzytkownika oprogramowujemy linkiem do strony glownej

        If System.Web.HttpContext.Current.Session("idUzytkownika") > 0 Then
            Dim idUzytkownika As Integer = System.Web.HttpContext.Current.Session("idUzytkownika")
            ' A forwarded-for header is preferred. When it is absent, Nothing compares equal to
            ' "", and REMOTE_ADDR is used with its colons stripped, so "::1" becomes "1".
            Dim IP As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If IP = "" Then
                IP = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            Dim pomidSesji As String = ZapiszSesje(idUzytkownika, IP)
            If System.Web.HttpContext.Current.Session("idSesji") IsNot Nothing Then
                System.Web.HttpContext.Current.Session.Remove("idSesji")
            End If
            ' Remove followed by Add replaces any previous session id, so later pages use only the
            ' new one.
            System.Web.HttpContext.Current.Session.Add("idSesji", pomidSesji) 'warstwa sesji klienta
            DodajZdarzenie(9, pomidSesji, 0)
        Else
            Dim IP As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If IP = "" Then
                IP = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            Dim pomidSesji As String = ZapiszSesje(0, IP)
            If System.Web.HttpContext.Current.Session("idSesji") IsNot Nothing Then
                System.Web.HttpContext.Current.Session.Remove("idSesji")
            End If
            System.Web.HttpContext.Current.Session.Add("idSesji", pomidSesji) 'warstwa sesji klienta
            DodajZdarzenie(9, pomidSesji, 0)
        End If

        Dim page As System.Web.HttpContext = System.Web.HttpContext.Current
        ' Redirect with False lets the rest of the page lifecycle finish. This is the same target
        ' that Page_Load already set for the postback.
        page.Response.Redirect("~/default.aspx", False)
    End Sub
End Class
