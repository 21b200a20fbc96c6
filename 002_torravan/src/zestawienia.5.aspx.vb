' Builds an HTML e-mail describing a submitted shopping cart and sends it over SMTP, and also
' provides helpers that empty a cart and read per-session user data. WyslijMail drives the flow:
' it asks ZawartoscKoszyka for the body, then OdczytajEmail for the recipient, then sends with
' server, port, SSL and login settings taken from GlobalMod.Param. Every database helper takes a
' connection from GlobalMod.Conn, opens it for one stored-procedure call and closes it in a
' Finally block. Send and build failures are reported by writing a message into the page's lInfo
' label rather than by throwing.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Collections
Imports System.Net
Imports System.Net.Mail
Imports System.Text

Partial Public Class zestawienia
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Empties a cart by running SH_DeleteKoszyk with the cart id; nothing is read back, and any
    ''' exception from Open or the procedure still reaches the caller after the Finally block has
    ''' closed the connection.
    ''' </summary>
    Private Sub OproznijKoszyk(ByVal idKoszyka As Decimal)
        'czyszczenie zawartości koszyka
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_DeleteKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim param_id_koszyka As SqlParameter = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param_id_koszyka.Value = idKoszyka
        cmd.Parameters.Add(param_id_koszyka)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            ' The state check means Close runs only when Open succeeded, so a failed Open surfaces
            ' its own exception rather than one from Close.
            If (conn.State = ConnectionState.Open) Then conn.Close()
        End Try
    End Sub

    Private Function OdczytajEmail(ByVal idSesji As String) As String
        Dim wynik As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectMailFromKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim param_id_sesji As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param_id_sesji.Value = idSesji
        cmd.Parameters.Add(param_id_sesji)
        Dim param_email_wys As SqlParameter = New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        param_email_wys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_email_wys)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If (conn.State = ConnectionState.Open) Then conn.Close()
        End Try
        ' Output values are only available after ExecuteNonQuery completes, which is why they are
        ' read here. If the procedure leaves the address NULL, CStr of DBNull raises
        ' InvalidCastException, which reaches WyslijMail outside its Try block.
        wynik = CStr(param_email_wys.Value)
        Return wynik
    End Function

    ''' <summary>
    ''' Gathers the user's data for a session from the output parameters of SH_SelectUserMail and
    ''' returns them as an untyped list whose order is fixed by the Add calls below.
    ''' </summary>
    Private Function DaneMail(ByVal idSesji As String) As ArrayList
        ' pobieranie danych mail
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectUserMail", conn)
        cmd.CommandType = CommandType.StoredProcedure
        '@id_sesji varchar(50) 
        'select @nazwisko_u = nazwisko, @imie_u = imie, 
        '@login = login, @haslo = haslo
        '@nazwa_firmy=nazwa_firmy ,@nip=nip
        Dim param_id_sesji As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param_id_sesji.Value = idSesji
        cmd.Parameters.Add(param_id_sesji)
        Dim param_nazwisko_u As New SqlParameter("@nazwisko_u", SqlDbType.VarChar, 50)
        param_nazwisko_u.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_nazwisko_u)
        Dim param_imie_u As New SqlParameter("@imie_u", SqlDbType.VarChar, 30)
        param_imie_u.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_imie_u)
        Dim param_login As New SqlParameter("@login", SqlDbType.VarChar, 50)
        param_login.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_login)
        Dim param_haslo As New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        param_haslo.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_haslo)
        Dim param_nazwa_firmy As New SqlParameter("@nazwa_firmy", SqlDbType.VarChar, 200)
        param_nazwa_firmy.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_nazwa_firmy)
        Dim param_nip As New SqlParameter("@nip", SqlDbType.VarChar, 30)
        param_nip.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_nip)
        ' Callers must index by position: @nazwisko_u at 0, @imie_u at 1, @login at 2, @haslo at
        ' 3, @nazwa_firmy at 4 and @nip at 5; any value the procedure leaves unset arrives as
        ' DBNull.
        Dim dM As New ArrayList
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If (conn.State = ConnectionState.Open) Then conn.Close()
            ' The list is filled inside Finally, after the connection is closed. On failure the
            ' exception still propagates after this block, so the partly filled list is never
            ' returned.
            dM.Add(param_nazwisko_u.Value)
            dM.Add(param_imie_u.Value)
            dM.Add(param_login.Value)
            dM.Add(param_haslo.Value)
            dM.Add(param_nazwa_firmy.Value)
            dM.Add(param_nip.Value)
        End Try
        DaneMail = dM
    End Function

    ''' <summary>
    ''' Returns 1 when the message was handed to the SMTP server and 0 when building, addressing or
    ''' sending it threw inside the Try block. The flag and the price, discount and cart arguments
    ''' are passed unchanged to ZawartoscKoszyka.
    ''' </summary>
    Private Function WyslijMail(ByVal czyLinkAktywujacy As Boolean, ByVal idSesji As String, ByVal czyCeny As String, ByVal czyPokazywacRabaty As String, ByVal idKoszyka As Decimal) As Byte
        Dim wynik As Byte = 1

        ' The body is built before anything else. An empty result means ZawartoscKoszyka's query
        ' failed, so a fixed apology text is sent instead and the customer still gets a message.
        Dim zawartoscEmail As String = ZawartoscKoszyka(czyLinkAktywujacy, idSesji, czyCeny, czyPokazywacRabaty, idKoszyka)
        If (zawartoscEmail = "") Then zawartoscEmail = "Wystąpił błąd przy odczycie twojego koszyka. Skontaktuj się z administratorem sklepu w celu sprawdzenia poprawności zamówienia."
        Dim email As MailMessage = New MailMessage
        Dim poczta As SmtpClient = New SmtpClient
        Dim credential As NetworkCredential = New NetworkCredential
        Dim odbiorca As String
        ' The recipient is read before the Try block, so a database or conversion error here
        ' propagates to the caller instead of producing the 0 result.
        odbiorca = OdczytajEmail(idSesji)

        Try
            ' Param(6) is the sender address and Param(22) is both its display name and the prefix
            ' of the subject line.
            email.From = New MailAddress(GlobalMod.Param(6), GlobalMod.Param(22))
            ' Montowanie naglowka listy
            email.BodyEncoding = System.Text.Encoding.GetEncoding("utf-8")
            ' An empty or malformed recipient makes MailAddress throw here, which the Catch turns
            ' into the failure label text and a 0 result.
            email.To.Add(New MailAddress(odbiorca))
            email.IsBodyHtml = True
            email.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            email.Subject = GlobalMod.Param(22) & " - informacja o złożonym zamówieniu"
            ' Montowanie tresci listy
            email.Body = zawartoscEmail

            ' Wysylanie listy
            If (GlobalMod.Param(27) = "TAK") Then
                ' Dane dostepowe skrzynki pocztowej
                credential.UserName = GlobalMod.Param(25)
                credential.Password = GlobalMod.Param(26)
                ' Adres i port serwera SMTP
                poczta.UseDefaultCredentials = False
                ' Credentials are set only in this branch, when Param(27) is "TAK", using
                ' Param(25) and Param(26). Both branches use the same host Param(7), port
                ' Param(28) and SSL switch Param(74).
                poczta.Credentials = credential
                poczta.Host = GlobalMod.Param(7)
                ' A non-numeric Param(28) makes CInt throw, which the Catch below handles like a
                ' send failure.
                poczta.Port = CInt(GlobalMod.Param(28))
                ' SSL is enabled only when Param(74) equals "TAK"; any other value, including an
                ' empty one, leaves it off.
                poczta.EnableSsl = IIf(GlobalMod.Param(74) = "TAK", True, False)
                poczta.DeliveryMethod = SmtpDeliveryMethod.Network
                poczta.Send(email)
            Else
                ' Adres i port serwera SMTP
                poczta.Host = GlobalMod.Param(7)
                ' This path is the same as the authenticated one minus the credentials, so host,
                ' port and SSL changes must be made in both places.
                poczta.Port = CInt(GlobalMod.Param(28))
                poczta.EnableSsl = IIf(GlobalMod.Param(74) = "TAK", True, False)
                poczta.DeliveryMethod = SmtpDeliveryMethod.Network
                poczta.Send(email)
            End If

        Catch ex As Exception
            ' The failure text goes into the page's lInfo label; the Return still runs the Finally
            ' block, so both objects are disposed.
            lInfo.Text = " Nie udało się wysłać wiadomości z zamówieniem."
            Return 0
        Finally
            email.Dispose()
            poczta.Dispose()
        End Try
        ' This is reached only after a successful Send, so the result here is always 1.
        WyslijMail = wynik
    End Function

    ''' <summary>
    ''' Runs SH_SelectPozycjeKoszykaMail once: the rows become the item table and the output
    ''' parameters supply totals, flags and shipping data, from which the whole HTML document is
    ''' concatenated. It returns "" if the query throws.
    ''' </summary>
    Protected Function ZawartoscKoszyka(ByVal czyLinkAktywujacy As Boolean, ByVal idSesji As String, ByVal czyCeny As String, ByVal czyPokazywacRabaty As String, ByVal idKoszyka As Decimal) As String

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectPozycjeKoszykaMail", conn)
        cmd.CommandType = CommandType.StoredProcedure
        'baza_mag varchar(50), @id_sesji varchar(50), 
        '	@razem_netto_bez_rabatu decimal(14,2) output,@razem_brutto_bez_rabatu decimal(14,2) output,
        '	@rabat_brutto decimal(14,2) output,@do_zaplaty decimal(14,2) output, @razem_vat_bez_rabatu decimal(14,2) output,
        '	@data_utworzenia datetime output,
        '	@koszty_dostawy decimal(14,2) output,
        '	@nazwa_sposobu_dostawy varchar(50) output, @czy_faktura char(3) output, @czy_czesciowo char(3) output,
        '	@email_wys varchar(50) output, @uwagi varchar(100) output, @osoba_wys varchar(50) output, @firma_wys varchar(50) output,
        '	@kod_pocz_wys varchar(20) output, @miasto_wys varchar(50) output, @adres_wys varchar(50) output,
        '	@uzytkownik varchar(100) output 
        '@czy_ceny char(3) OUTPUT, @czy_pokazywac_rabat char(3) OUTPUT
        '@czy_rabat_dla_art char(3) OUTPUT, @rabat_kontr decimal(12,2) OUTPUT

        Dim param_baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param_baza_mag.Value = bazamag
        cmd.Parameters.Add(param_baza_mag)
        Dim param_id_sesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param_id_sesji.Value = idSesji
        cmd.Parameters.Add(param_id_sesji)
        ' Precision 14 and scale 2 mirror the decimal(14,2) outputs in the procedure signature
        ' noted above; @rabat_kontr uses precision 12 to match its decimal(12,2).
        Dim param_razem_netto_bez_rabatu As New SqlParameter("@razem_netto_bez_rabatu", SqlDbType.Decimal, 14)
        param_razem_netto_bez_rabatu.Scale = 2
        param_razem_netto_bez_rabatu.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_razem_netto_bez_rabatu)
        Dim param_razem_brutto_bez_rabatu As New SqlParameter("@razem_brutto_bez_rabatu", SqlDbType.Decimal, 14)
        param_razem_brutto_bez_rabatu.Scale = 2
        param_razem_brutto_bez_rabatu.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_razem_brutto_bez_rabatu)
        Dim param_rabat_brutto As New SqlParameter("@rabat_brutto", SqlDbType.Decimal, 14)
        param_rabat_brutto.Scale = 2
        param_rabat_brutto.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_rabat_brutto)
        Dim param_do_zaplaty As New SqlParameter("@do_zaplaty", SqlDbType.Decimal, 14)
        param_do_zaplaty.Scale = 2
        param_do_zaplaty.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_do_zaplaty)
        Dim param_razem_vat_bez_rabatu As New SqlParameter("@razem_vat_bez_rabatu", SqlDbType.Decimal, 14)
        param_razem_vat_bez_rabatu.Scale = 2
        param_razem_vat_bez_rabatu.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_razem_vat_bez_rabatu)
        Dim param_data_utworzenia As New SqlParameter("@data_utworzenia", SqlDbType.DateTime)
        param_data_utworzenia.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_data_utworzenia)
        Dim param_koszty_dostawy As New SqlParameter("@koszty_dostawy", SqlDbType.Decimal, 14)
        param_koszty_dostawy.Scale = 2
        param_koszty_dostawy.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_koszty_dostawy)
        Dim param_nazwa_sposobu_dostawy As New SqlParameter("@nazwa_sposobu_dostawy", SqlDbType.VarChar, 50)
        param_nazwa_sposobu_dostawy.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_nazwa_sposobu_dostawy)
        Dim param_czy_faktura As New SqlParameter("@czy_faktura", SqlDbType.Char, 3)
        param_czy_faktura.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_czy_faktura)
        Dim param_czy_czesciowo As New SqlParameter("@czy_czesciowo", SqlDbType.Char, 3)
        param_czy_czesciowo.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_czy_czesciowo)
        Dim param_email_wys As New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        param_email_wys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_email_wys)
        Dim param_uwagi As New SqlParameter("@uwagi", SqlDbType.VarChar, 100)
        param_uwagi.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_uwagi)
        Dim param_osoba_wys As New SqlParameter("@osoba_wys", SqlDbType.VarChar, 50)
        param_osoba_wys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_osoba_wys)
        Dim param_firma_wys As New SqlParameter("@firma_wys", SqlDbType.VarChar, 50)
        param_firma_wys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_firma_wys)
        Dim param_kod_pocz_wys As New SqlParameter("@kod_pocz_wys", SqlDbType.VarChar, 20)
        param_kod_pocz_wys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_kod_pocz_wys)
        Dim param_miasto_wys As New SqlParameter("@miasto_wys", SqlDbType.VarChar, 50)
        param_miasto_wys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_miasto_wys)
        Dim param_adres_wys As New SqlParameter("@adres_wys", SqlDbType.VarChar, 50)
        param_adres_wys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_adres_wys)
        Dim param_uzytkownik As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 100)
        param_uzytkownik.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_uzytkownik)
        Dim param_czy_ceny As SqlParameter = New SqlParameter("@czy_ceny", SqlDbType.Char, 3)
        param_czy_ceny.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_czy_ceny)
        Dim param_czy_pokazywac_rabat As SqlParameter = New SqlParameter("@czy_pokazywac_rabat", SqlDbType.Char, 3)
        param_czy_pokazywac_rabat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_czy_pokazywac_rabat)
        Dim param_czy_rabat_dla_art As New SqlParameter("@czy_rabat_dla_art", SqlDbType.Char, 3)
        param_czy_rabat_dla_art.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_czy_rabat_dla_art)
        Dim param_rabat_kontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        param_rabat_kontr.Scale = 2
        param_rabat_kontr.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param_rabat_kontr)

        ' Fill runs the procedure through the adapter. Because the connection is opened explicitly
        ' first, Fill leaves it open, and the Finally block closes it. Output parameter values are
        ' only populated once Fill has consumed the result set.
        da.SelectCommand = cmd
        Dim tresc As String = ""
        Dim dt As New DataTable
        Try
            conn.Open()
            da.Fill(dt)
        Catch ex As Exception
            ' Returning "" here is the signal WyslijMail relies on to substitute its fallback
            ' text.
            lInfo.Text = " Nie udało się utworzyć wiadomości e-mail."
            Return ""
        Finally
            da.Dispose()
            If (conn.State = ConnectionState.Open) Then conn.Close()
        End Try

        Dim czyRabat As String
        ' The per-item discount column is shown only when all three hold: Param(75) is "TAK",
        ' @czy_rabat_dla_art is "TAK", and @rabat_brutto is nonzero. The same test is repeated for
        ' the cells and for the summary, so header and rows keep the same column count.
        If GlobalMod.Param(75) = "TAK" And param_czy_rabat_dla_art.Value = "TAK" And param_rabat_brutto.Value <> 0 Then
            czyRabat = "<td>Rabat %</td>"
        Else
            czyRabat = ""
        End If

        ' The number of rows returned here (0, 1, or 2 and more) decides how many extra POLE
        ' columns the table gets. Each row's column index 3 supplies the header text; for example,
        ' one row yields the headers Nazwa towaru, its column-3 text, Ilość, Jm.
        Dim dtPolaListy As DataTable = OdczytPolListy()


        ' The creation date is concatenated with default formatting, while the user name is
        ' HTML-encoded before insertion.
        tresc = "<html><body> W dniu " & param_data_utworzenia.Value & " użytkownik " & Server.HtmlEncode(param_uzytkownik.Value.ToString) & " złożył poniższe zamówienie. <br/>"
        tresc = tresc & "Numer tymczasowy zamówienia: " & idKoszyka & "<br /><br />"
        tresc = tresc & "<table>"
        ' Passing "NIE" as czyCeny drops both price columns and, further down, the totals block;
        ' any other value shows them.
        If (czyCeny = "NIE") Then
            If dtPolaListy.Rows.Count = 0 Then
                tresc = tresc & "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td></tr>"
            ElseIf dtPolaListy.Rows.Count = 1 Then
                tresc = tresc & "<tr><td>Nazwa towaru</td><td>" & dtPolaListy.Rows(0).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td></tr>"
            Else
                tresc = tresc & "<tr><td>Nazwa towaru</td><td>" & dtPolaListy.Rows(0).Item(3).ToString & "</td><td>" & dtPolaListy.Rows(1).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td></tr>"
            End If
        Else
            If dtPolaListy.Rows.Count = 0 Then
                tresc = tresc & "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & czyRabat & "</tr>"
            ElseIf dtPolaListy.Rows.Count = 1 Then
                tresc = tresc & "<tr><td>Nazwa towaru</td><td>" & dtPolaListy.Rows(0).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & czyRabat & "</tr>"
            Else
                tresc = tresc & "<tr><td>Nazwa towaru</td><td>" & dtPolaListy.Rows(0).Item(3).ToString & "</td><td>" & dtPolaListy.Rows(1).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & czyRabat & "</tr>"
            End If
        End If


        ' Each result row becomes one table row whose cells follow the same order as the header:
        ' name, optional POLE columns, quantity, unit, then the price and discount cells when
        ' enabled.
        For Each dr As DataRow In dt.Rows
            tresc = tresc & "<tr><td>" & dr("NAZWA").ToString & "</td>"

            ' With two or more field rows, only POLE_1 and POLE_2 are emitted, matching the header
            ' branch above. The result set must contain those columns whenever the corresponding
            ' rows exist.
            If dtPolaListy.Rows.Count = 1 Then
                tresc = tresc & "<td>" & dr("POLE_1").ToString & "</td>"
            ElseIf dtPolaListy.Rows.Count >= 2 Then
                tresc = tresc & "<td>" & dr("POLE_1").ToString & "</td><td>" & dr("POLE_2").ToString & "</td>"
            End If

            tresc = tresc & "<td>" & dr("ILOSC").ToString & "</td>"
            tresc = tresc & "<td>" & dr("JM").ToString & "</td>"

            If (czyCeny <> "NIE") Then
                tresc = tresc & "<td>" & dr("CENA_BRUTTO").ToString & "</td>"
                tresc = tresc & "<td>" & dr("WARTOSC_BRUTTO").ToString & "</td>"

                If (GlobalMod.Param(75) = "TAK" And param_czy_rabat_dla_art.Value = "TAK" And param_rabat_brutto.Value <> 0) Then
                    tresc = tresc & "<td>" & dr("RABAT_PROC").ToString & "</td>"
                End If
            End If

            tresc = tresc & "</tr>"
        Next
        tresc = tresc & "</table>-----<br/>"

        ' A NULL percentage becomes 0, so the comparison below can choose the plain discount line
        ' without failing on DBNull.
        Dim param_rabat_kontrTmp As Decimal
        If IsDBNull(param_rabat_kontr.Value) Then
            param_rabat_kontrTmp = 0
        Else
            param_rabat_kontrTmp = CDec(param_rabat_kontr.Value)
        End If

        ' With prices hidden, no totals, discount or delivery lines are written at all.
        If czyCeny = "NIE" Then

        Else

            tresc = tresc & ("Wartość netto zamówienia: " & param_razem_netto_bez_rabatu.Value & "zł.<br/>")
            tresc = tresc & ("Wartość VAT zamówienia: " & param_razem_vat_bez_rabatu.Value & "zł.<br/>")
            tresc = tresc & ("Wartość brutto zamówienia: " & param_razem_brutto_bez_rabatu.Value & "zł.<br/>")
            ' The item-discount case prints only the amount. Otherwise a nonzero discount is shown
            ' only when the caller passed czyPokazywacRabaty "TAK". In that case a positive
            ' @rabat_kontr adds the percentage: with 5 there, the line starts "Rabat(5%): "
            ' followed by the @rabat_brutto amount.
            If (GlobalMod.Param(75) = "TAK" And param_czy_rabat_dla_art.Value = "TAK" And param_rabat_brutto.Value <> 0) Then
                tresc = tresc & ("Rabat: " & param_rabat_brutto.Value & "zł.<br/>")
            ElseIf (param_rabat_brutto.Value <> 0 And czyPokazywacRabaty = "TAK") Then
                If (param_rabat_kontrTmp > 0) Then
                    tresc = tresc & ("Rabat(" & param_rabat_kontr.Value & "%): " & param_rabat_brutto.Value & "zł.<br/>")
                Else
                    tresc = tresc & ("Rabat: " & param_rabat_brutto.Value & "zł.<br/>")
                End If
            End If

            ' Delivery cost and the amount to pay appear together only when delivery cost is above
            ' zero; with free delivery, the "Razem do zapłaty" line is omitted.
            If param_koszty_dostawy.Value > 0 Then
                tresc = tresc & ("Koszt dostawy: " & param_koszty_dostawy.Value & "zł.<br/>")
                tresc = tresc & ("Razem do zapłaty: " & param_do_zaplaty.Value & "zł.<br/>")
            End If
            tresc = tresc & "<br/>"
        End If

        tresc = tresc & "Sposób realizacji zamówienia: <br/>"
        ' NULL and any value other than "TAK" both print NIE; the same rule applies to partial
        ' fulfilment below.
        If IsDBNull(param_czy_faktura.Value) Then
            tresc = tresc & "Czy faktura: NIE <br/>"
        Else
            If param_czy_faktura.Value = "TAK" Then
                tresc = tresc & "Czy faktura: TAK <br/> "
            Else
                tresc = tresc & "Czy faktura: NIE <br/> "
            End If
        End If
        If IsDBNull(param_czy_czesciowo.Value) Then
            tresc = tresc & "Czy realizacja częściowa: NIE <br/>"
        Else
            If param_czy_czesciowo.Value = "TAK" Then
                tresc = tresc & "Czy realizacja częściowa: TAK <br/>"
            Else
                tresc = tresc & "Czy realizacja częściowa: NIE <br/>"
            End If
        End If
        ' The delivery method and the remarks lines are written only when their outputs are
        ' non-NULL, and the remarks are HTML-encoded.
        If IsDBNull(param_nazwa_sposobu_dostawy.Value) Then
        Else
            tresc = tresc & ("Sposób dostawy: " & param_nazwa_sposobu_dostawy.Value & "<br/>")
        End If
        If IsDBNull(param_uwagi.Value) Then
        Else
            tresc = tresc & ("Uwagi: " & Server.HtmlEncode(param_uwagi.Value.ToString) & "<br/>")
        End If
        ' NULL outputs turn into "" through ToString, so the shipping header appears only if at
        ' least one of the five fields has non-blank text. Postal code and city share a line,
        ' separated by a space.
        If param_osoba_wys.Value.ToString.Trim <> "" Or param_firma_wys.Value.ToString.Trim <> "" Or param_kod_pocz_wys.Value.ToString.Trim <> "" Or param_miasto_wys.Value.ToString.Trim <> "" Or param_adres_wys.Value.ToString.Trim <> "" Then
            tresc = tresc & "<br/>Dane wysyłkowe: <br/>"
        End If
        If param_osoba_wys.Value.ToString.Trim <> "" Then
            tresc = tresc & Server.HtmlEncode(param_osoba_wys.Value.ToString) & "<br/>"
        End If
        If param_firma_wys.Value.ToString.Trim <> "" Then
            tresc = tresc & Server.HtmlEncode(param_firma_wys.Value.ToString) & "<br/>"
        End If
        If param_kod_pocz_wys.Value.ToString.Trim <> "" Then
            tresc = tresc & Server.HtmlEncode(param_kod_pocz_wys.Value.ToString) & " "
        End If
        If param_miasto_wys.Value.ToString.Trim <> "" Then
            tresc = tresc & Server.HtmlEncode(param_miasto_wys.Value.ToString) & "<br/>"
        End If
        If param_adres_wys.Value.ToString.Trim <> "" Then
            tresc = tresc & Server.HtmlEncode(param_adres_wys.Value.ToString) & "<br/>"
        End If

        ' When an activation link is requested, the link points to potwierdzenie.aspx under the
        ' base address Param(23), with the session id as its id, and tells the customer the order
        ' is removed after Param(2) days.
        If czyLinkAktywujacy Then
            tresc = tresc & "<br/>To zamówienie oczekuje na Twoją autoryzację. W tym celu kliknij poniższy link. <br/>"
            tresc = tresc & "<a href=""" & GlobalMod.Param(23) & "/potwierdzenie.aspx?id=" & idSesji & """  target=""_blank"" >" & GlobalMod.Param(23) & "/potwierdzenie.aspx?id=" & idSesji & "</a><br />"
            tresc = tresc & "Jeżeli w ciągu " & GlobalMod.Param(2) & " dni nie autoryzujesz swojego zamówienia, zostanie ono automatycznie usunięte. <br /><br />"
            tresc = tresc & "Jeżeli twój agent poczty elektronicznej nie pozwala na kliknięcie tego linku, skopiuj go do przeglądarki i uruchom.<br/><br/>"
        Else
            tresc = tresc & "<br/> Powyższe zamówienie zostało przekazane do działu handlowego. <br/><br/>"
        End If

        ' An optional information text from OdczytajInformacje(3) is inserted between separators
        ' only when it is non-empty.
        Dim tmp As String = OdczytajInformacje(3)
        If (tmp <> "") Then
            tresc = tresc & "----- <br />" & tmp & "<br/>"
        End If

        tresc = tresc & "----- <br />"
        ' The footer names the system with Param(22), the same value used for the sender name and
        ' subject.
        tresc = tresc & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."


        tresc = tresc & "</body></html>"
        Return tresc
    End Function

End Class
