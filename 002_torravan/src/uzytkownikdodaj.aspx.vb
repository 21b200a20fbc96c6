Option Explicit On
Option Strict Off

Imports System.Net.Mail
Imports System.Security.Cryptography


'dodanie uzytkownika dla wybranego klienta: login to e-mail, haslo generowane, uprawnienia grupy
Partial Class uzytkownikdodaj
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' On the first request the lists are filled before anything reads them. PokazKlienta and
    ''' PokazUprawnienia read SelectedValue, which for a freshly filled list is the first item's
    ''' value.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then

            OdczytajKlientow()
            PokazKlienta()

            'grupy uzytkownika, domyslna grupa nowych uzytkownikow (parametr 50)
            OdczytajGrupyUzytk()
            ' The default group from parameter 50 is selected only if such a group was loaded;
            ' otherwise the first group stays selected. PokazUprawnienia runs afterwards so the
            ' rights shown match the final selection.
            If dlGrupa.Items.FindByValue(GlobalMod.Param(50)) IsNot Nothing Then
                dlGrupa.SelectedValue = GlobalMod.Param(50)
            End If
            PokazUprawnienia()

            'e-mail z danymi konta dopiero po dodaniu uzytkownika
            bWyslij.Enabled = False

        Else

            ' Label text persists in view state, so the previous postback's message is cleared
            ' here. Load runs before the click handlers, which may set a new message.
            lInfo.Text = ""

            ' On every postback the login mirrors the e-mail. This runs before bDodaj_Click, so
            ' the insert sends the e-mail as the login. An empty e-mail leaves the login text as
            ' it was.
            If tbEmail.Text <> "" Then
                tbLogin.Text = tbEmail.Text
            End If

        End If

    End Sub

    'wynik procedury (id_grupy: parametr procedur grupy)
    Protected Function Odczyt(ByVal procedura As String, Optional ByVal id_grupy As Object = Nothing) As DataTable

        ' Each call opens and closes the shared GlobalMod.Conn itself, so no caller holds it open
        ' between reads.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim dta As New SqlDataAdapter(New SqlCommand(procedura, Conn))
        dta.SelectCommand.CommandType = CommandType.StoredProcedure
        If id_grupy IsNot Nothing Then
            ' Val turns the list value into a number: "7" gives 7. An empty selection is a string,
            ' not Nothing, so it still adds the parameter, with value 0.
            dta.SelectCommand.Parameters.Add("@id_grupy", SqlDbType.Decimal, 14).Value = Val(id_grupy)
        End If
        Dim dt As New DataTable

        Try
            Conn.Open()
            dta.Fill(dt)
        Finally
            ' Closing in Finally keeps a failing procedure from leaving the shared connection
            ' open.
            dta.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return dt

    End Function

    Protected Sub OdczytajKlientow()

        ' Items are appended without clearing, so this runs only on the first load; the list keeps
        ' its items across postbacks through view state.
        For Each row As DataRow In Odczyt("SH_SelectKlienci").Rows
            dlKlienci.Items.Add(New ListItem(CStr(row("NAZWA")), CStr(row("ID_KLIENTA"))))
        Next

    End Sub

    'dane wybranego klienta
    Protected Sub PokazKlienta()

        ' The whole client list is read again and filtered in memory. For id 12 the filter is
        ' "ID_KLIENTA = 12", and an empty selection gives "ID_KLIENTA = 0". With no matching row,
        ' the labels keep the previous client's details.
        Dim rows() As DataRow = Odczyt("SH_SelectKlienci").Select("ID_KLIENTA = " & Val(dlKlienci.SelectedValue))

        If rows.Length = 0 Then Exit Sub

        lNazwaPelna.Text = rows(0)("NAZWA_PELNA").ToString
        lNip.Text = rows(0)("NIP").ToString
        lKod.Text = rows(0)("KOD_POCZTOWY").ToString
        lMiejscowosc.Text = rows(0)("MIEJSCOWOSC").ToString
        lUlica.Text = rows(0)("ULICA_LOKAL").ToString
        lEmailK.Text = rows(0)("ADRES_EMAIL").ToString

    End Sub

    Private Sub dlKlienci_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dlKlienci.SelectedIndexChanged
        PokazKlienta()
    End Sub

    'lista grup uzytkownikow
    Protected Sub OdczytajGrupyUzytk()

        For Each row As DataRow In Odczyt("RT_SelectGrupyUzytkownikow").Rows
            dlGrupa.Items.Add(New ListItem(CStr(row("nazwa_grupy")), CStr(row("id_grupy"))))
        Next

    End Sub

    'uprawnienia wybranej grupy
    Protected Sub PokazUprawnienia()

        Dim dt As DataTable = Odczyt("SH_SelectUprawnieniaDlaGrupy", dlGrupa.SelectedValue)

        ' With no rows, the rights labels keep their earlier text, and bDodaj_Click sends that
        ' text.
        If dt.Rows.Count = 0 Then Exit Sub

        ' The labels double as storage: bDodaj_Click sends their text as the new user's rights, so
        ' the user gets exactly the flags shown. CStr throws on a NULL column.
        lCzyMagazyny.Text = CStr(dt.Rows(0)("CZY_MAGAZYNY"))
        lCzyStany.Text = CStr(dt.Rows(0)("CZY_STANY"))
        lCzyZamowienia.Text = CStr(dt.Rows(0)("CZY_ZAMOWIENIA"))
        lCzyWszystkieZam.Text = CStr(dt.Rows(0)("CZY_WSZYSTKIE_ZAMOWIENIA"))
        lCzyStanRealizacji.Text = CStr(dt.Rows(0)("CZY_STAN_REALIZACJI"))
        lCzyFaktury.Text = CStr(dt.Rows(0)("CZY_FAKTURY"))
        lCzyRozrachunki.Text = CStr(dt.Rows(0)("CZY_ROZRACHUNKI"))
        lCzyCeny.Text = CStr(dt.Rows(0)("CZY_CENY"))
        lCzyWz.Text = CStr(dt.Rows(0)("CZY_WZ"))
        lCzyEksport.Text = CStr(dt.Rows(0)("CZY_EXPORT_TXT"))
        lCzyZablokowany.Text = CStr(dt.Rows(0)("CZY_ZABLOKOWANY"))

    End Sub

    Private Sub dlGrupa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dlGrupa.SelectedIndexChanged
        PokazUprawnienia()
    End Sub

    Protected Sub bDodaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDodaj.Click

        Dim validEmail As Boolean = False

        ' The validators are run here explicitly, so their results are known in this handler.
        rfvNazwisko.Validate()
        rfvImie.Validate()
        rfvHaslo.Validate()

        ' The repeat e-mail must be non-blank and equal to tbEmail as typed; the equality check
        ' does not trim.
        If tbEmail2.Text.Trim = "" Then
            lvalidator.Text = "Pole Powtórz e-mail jest wymagane!"
        ElseIf tbEmail2.Text <> tbEmail.Text Then
            lvalidator.Text = "Różne adresy e-mail!"
        Else
            validEmail = True
            lvalidator.Text = ""
        End If

        ' And evaluates every operand, so all four checks have set their messages before a failure
        ' ends the click.
        If Not (rfvNazwisko.IsValid And rfvImie.IsValid And rfvHaslo.IsValid And validEmail) Then Exit Sub

        ' An empty client list gives an empty SelectedValue, which CDec below could not convert.
        If dlKlienci.SelectedValue = "" Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Należy wybrać klienta, aby dodać użytkownika"
            Exit Sub
        End If

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_InsertUzytkownik", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        cmd.Parameters.Add("@id_klienta", SqlDbType.Decimal, 9).Value = CDec(dlKlienci.SelectedValue)
        cmd.Parameters.Add("@nazwisko_u", SqlDbType.VarChar, 50).Value = tbNazwisko.Text
        cmd.Parameters.Add("@imie_u", SqlDbType.VarChar, 30).Value = tbImie.Text
        cmd.Parameters.Add("@login", SqlDbType.VarChar, 50).Value = tbLogin.Text
        ' The password is eight characters from GenerujKlucz. The page keeps no copy; TrescMaila
        ' later reads it back from the database.
        cmd.Parameters.Add("@haslo", SqlDbType.VarChar, 20).Value = GenerujKlucz(8)
        cmd.Parameters.Add("@email_u", SqlDbType.VarChar, 50).Value = tbEmail.Text
        cmd.Parameters.Add("@telefon_u", SqlDbType.VarChar, 30).Value = tbTelefon.Text
        cmd.Parameters.Add("@id_grupy", SqlDbType.Decimal, 9).Value = CDec(dlGrupa.SelectedValue)
        cmd.Parameters.Add("@czy_magazyny", SqlDbType.Char, 3).Value = lCzyMagazyny.Text
        cmd.Parameters.Add("@czy_stany", SqlDbType.Char, 3).Value = lCzyStany.Text
        cmd.Parameters.Add("@czy_zamowienia", SqlDbType.Char, 3).Value = lCzyZamowienia.Text
        cmd.Parameters.Add("@czy_wszystkie_zamowienia", SqlDbType.Char, 3).Value = lCzyWszystkieZam.Text
        cmd.Parameters.Add("@czy_stan_realizacji", SqlDbType.Char, 3).Value = lCzyStanRealizacji.Text
        cmd.Parameters.Add("@czy_faktury", SqlDbType.Char, 3).Value = lCzyFaktury.Text
        cmd.Parameters.Add("@czy_rozrachunki", SqlDbType.Char, 3).Value = lCzyRozrachunki.Text
        cmd.Parameters.Add("@czy_ceny", SqlDbType.Char, 3).Value = lCzyCeny.Text
        cmd.Parameters.Add("@czy_wz", SqlDbType.Char, 3).Value = lCzyWz.Text
        cmd.Parameters.Add("@czy_export_txt", SqlDbType.Char, 3).Value = lCzyEksport.Text
        cmd.Parameters.Add("@czy_zablokowany", SqlDbType.Char, 3).Value = lCzyZablokowany.Text
        ' A NULL id after the call is treated as a refused insert, with @komunikat shown as the
        ' reason.
        Dim idUzytk As SqlParameter = cmd.Parameters.Add("@id_uzytkownika", SqlDbType.Decimal, 9)
        idUzytk.Direction = ParameterDirection.Output
        Dim komunikat As SqlParameter = cmd.Parameters.Add("@komunikat", SqlDbType.VarChar, 500)
        komunikat.Direction = ParameterDirection.Output

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        If IsDBNull(idUzytk.Value) Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = komunikat.Value.ToString
        Else
            ' The id goes into view state because sending the e-mail happens on a separate
            ' postback.
            ViewState("idUzytkownika") = idUzytk.Value
            bWyslij.Enabled = True
            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Użytkownik został dodany. Wyślij mu e-mail z danymi konta."
        End If

    End Sub

    Protected Sub bWyslij_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWyslij.Click

        ' Without an id from a successful insert, there is nothing to send.
        If ViewState("idUzytkownika") Is Nothing Then Exit Sub

        Try
            ' The recipient is whatever tbEmail holds at send time, not the stored address. An
            ' invalid address throws here and lands in the Catch.
            Dim mail As New MailMessage(New MailAddress(GlobalMod.Param(6), GlobalMod.Param(22)), New MailAddress(tbEmail.Text))
            mail.BodyEncoding = System.Text.Encoding.UTF8
            mail.SubjectEncoding = System.Text.Encoding.UTF8
            mail.Subject = GlobalMod.Param(22) & " - informacja o nowym koncie"
            mail.Body = TrescMaila(CDec(ViewState("idUzytkownika")))

            ' The host and port come from parameters 7 and 28. Credentials from 25 and 26 are used
            ' only when 27 is "TAK", and SSL only when 74 is "TAK".
            Dim smtp As New SmtpClient(GlobalMod.Param(7), CInt(GlobalMod.Param(28)))
            If GlobalMod.Param(27) = "TAK" Then
                smtp.UseDefaultCredentials = False
                smtp.Credentials = New Net.NetworkCredential(GlobalMod.Param(25), GlobalMod.Param(26))
            End If
            smtp.EnableSsl = (GlobalMod.Param(74) = "TAK")
            smtp.Send(mail)

        Catch ex As Exception
            ' Every exception, from an address format error to a bad port setting, ends in this
            ' same message.
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = " Nie udało się wysłać wiadomości. Najprawdopodobniej podany adres e-mail nie istnieje."
            Exit Sub
        End Try

        lInfo.CssClass = "obszKomInfo"
        lInfo.Text = "E-mail został wysłany do użytkownika"

    End Sub

    'dane konta nowego uzytkownika do maila
    Protected Function TrescMaila(ByVal idUzytk As Decimal) As String

        ' The account data, including the password, is read back through six output parameters of
        ' 200 characters each.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectUserMailAdm", Conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@id_uzytkownika", SqlDbType.Decimal, 9).Value = idUzytk
        For Each nazwa As String In New String() {"@nazwisko_u", "@imie_u", "@login", "@haslo", "@nazwa_firmy", "@nip"}
            cmd.Parameters.Add(nazwa, SqlDbType.VarChar, 200).Direction = ParameterDirection.Output
        Next

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Dim tresc As String = "Administrator sklepu " & GlobalMod.Param(22) & " założył dla Ciebie konto." & vbNewLine & vbNewLine
        tresc &= "Dane konta:" & vbNewLine
        tresc &= "Imię: " & cmd.Parameters("@imie_u").Value & vbNewLine
        tresc &= "Nazwisko: " & cmd.Parameters("@nazwisko_u").Value & vbNewLine
        tresc &= "Login: " & cmd.Parameters("@login").Value & vbNewLine
        tresc &= "Hasło: " & cmd.Parameters("@haslo").Value & vbNewLine
        ' The company and NIP lines are added only when those values are not empty.
        If cmd.Parameters("@nazwa_firmy").Value <> "" Then
            tresc &= "Konto założono dla: " & cmd.Parameters("@nazwa_firmy").Value & vbNewLine
        End If
        If cmd.Parameters("@nip").Value <> "" Then
            tresc &= "NIP: " & cmd.Parameters("@nip").Value & vbNewLine
        End If
        tresc &= vbNewLine & "Dane swojego konta możesz zmienić samodzielnie po zalogowaniu się do naszego systemu." & vbNewLine & vbNewLine
        tresc &= "-----" & vbNewLine
        tresc &= "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."

        Return tresc

    End Function

    'generator losowego hasla
    Private Function GenerujKlucz(ByVal iloscZankow As Integer) As String

        Dim Klucz As String = ""
        Dim Pula As String = "abcdefghijklmnopqrstuvwxyz1234567890"
        Dim Generator As RandomNumberGenerator = RandomNumberGenerator.Create()
        Dim bajt(0) As Byte

        For i As Integer = 1 To iloscZankow
            ' Each character comes from one random byte. 252 is 7 times 36, so bytes 0 to 251
            ' cover the 36 pool characters seven times each, and 252 to 255 are drawn again to
            ' keep the choice even. For example, byte 37 gives 37 Mod 36 = 1, the letter b.
            Do
                Generator.GetBytes(bajt)
            Loop While bajt(0) >= 252
            Klucz += Pula.Substring(bajt(0) Mod 36, 1)
        Next
        Return Klucz

    End Function

    Private Sub lInfo_PreRender(sender As Object, e As EventArgs) Handles lInfo.PreRender

        ' When a message is shown, the startup script jumps to the #alInfo anchor so the message
        ' is in view. The key check registers the script once per request.
        If lInfo.Text <> "" AndAlso Not ClientScript.IsStartupScriptRegistered("SetFocuslInfo") Then
            ClientScript.RegisterStartupScript(Me.GetType(), "SetFocuslInfo", "<script>window.location.href='#alInfo';</script>")
        End If

    End Sub

End Class
