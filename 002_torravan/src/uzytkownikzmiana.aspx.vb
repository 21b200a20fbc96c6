Imports System.Data.SqlClient

''' <summary>
''' The signed-in user's own account: new login, new e-mail address and new password, each with its
''' repeat field. uzytkownikedycja is the admin's version of the same data.
''' </summary>
Partial Public Class uzytkownikzmiana
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The id is read from the session on every use. A missing session value converts to 0, which
    ''' every procedure call below then receives.
    ''' </summary>
    Private ReadOnly Property idUzytkownika As Integer
        Get
            Return HttpContext.Current.Session("idUzytkownika")
        End Get
    End Property

    Private Sub uzytkownikzmiana_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' The title is set in Init on every request, postbacks included.
        Page.Header.Title = GlobalMod.Param(22) & " - zmiana danych użytkownika"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The data is shown only on the first load; the handlers call PokazDane again after a
        ' successful change so the labels show the new value.
        If Not Page.IsPostBack Then
            PokazDane()
        End If
    End Sub

    'aktualne dane uzytkownika
    Private Sub PokazDane()
        Dim dtUzytkownik As DataTable = PobierzDane()
        ' With no row for this id, the labels are left unchanged.
        If dtUzytkownik.Rows.Count <> 0 Then
            lZmiana.Text = "Zmiana danych użytkownika: " & dtUzytkownik.Rows(0)("IMIE_U").ToString & " " & dtUzytkownik.Rows(0)("NAZWISKO_U").ToString
            lAktualnyLogin.Text = dtUzytkownik.Rows(0)("LOGIN").ToString
            lAktualnyEmail.Text = dtUzytkownik.Rows(0)("EMAIL_U").ToString
        End If
    End Sub

    Private Function PobierzDane() As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        ' Every caller gets a fresh read of the user's row, so the e-mail and password handlers
        ' act on stored values, not on values held by the page.
        Dim cmdSelect As New SqlCommand("RT_SelectUzytkownik", Conn)
        cmdSelect.CommandType = CommandType.StoredProcedure
        Dim dtaUzytkownik As New SqlDataAdapter(cmdSelect)

        Dim paramID As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paramID.Value = idUzytkownika
        cmdSelect.Parameters.Add(paramID)

        Dim dtUzytkownik As New DataTable
        Try
            Conn.Open()
            dtaUzytkownik.Fill(dtUzytkownik)
        Finally
            dtaUzytkownik.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return dtUzytkownik
    End Function

    Protected Sub bLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bLogin.Click
        ' And evaluates both validator results. The logins are compared and saved trimmed, so "
        ' abc " and "abc" count as equal and "abc" is stored.
        If rfv1.IsValid And rfv2.IsValid Then
            If tbLogin.Text.Trim <> tbLogin2.Text.Trim Then
                lInfo.CssClass = "obszKomWazne"
                lInfo.Text = "Różne loginy!"
            Else
                Dim Conn As SqlConnection = GlobalMod.Conn
                Dim cmd As New SqlCommand("SH_UpdateUserLogin", Conn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@id_uzytkownika", SqlDbType.Decimal, 9).Value = idUzytkownika
                cmd.Parameters.Add("@new_login", SqlDbType.VarChar, 50).Value = tbLogin.Text.Trim
                Dim komunikat As SqlParameter = cmd.Parameters.Add("@komunikat", SqlDbType.VarChar, 500)
                komunikat.Direction = ParameterDirection.Output
                ' Success is read as @zmiana_ok equal to 1; any other value shows the procedure's
                ' @komunikat.
                Dim zmianaOk As SqlParameter = cmd.Parameters.Add("@zmiana_ok", SqlDbType.TinyInt, 1)
                zmianaOk.Direction = ParameterDirection.Output
                Try
                    Conn.Open()
                    cmd.ExecuteNonQuery()
                Finally
                    If Conn.State = ConnectionState.Open Then
                        Conn.Close()
                    End If
                End Try

                If zmianaOk.Value = 1 Then
                    lInfo.CssClass = "obszKomInfo"
                    lInfo.Text = "Login został zmieniony"
                    PokazDane()
                Else
                    lInfo.CssClass = "obszKomWazne"
                    lInfo.Text = komunikat.Value.ToString
                End If
            End If
        End If
    End Sub

    'nowy e-mail zapisany z pozostalymi danymi uzytkownika bez zmian
    Protected Sub bEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bEmail.Click
        If rfvEmail.IsValid And RequiredFieldValidator2.IsValid Then
            If tbEmail.Text.Trim <> tbEmail2.Text.Trim Then
                lInfo2.CssClass = "obszKomWazne"
                lInfo2.Text = "Różne adresy e-mail!"
            Else
                ' This needs the user's row to exist: Rows(0) throws when none is found.
                Dim u As DataRow = PobierzDane().Rows(0)
                Dim Conn As SqlConnection = GlobalMod.Conn
                Dim cmd As New SqlCommand("SH_UpdateUzytkownicy", Conn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@id_uzytkownika", SqlDbType.Decimal, 9).Value = idUzytkownika
                ' Name, phone, group, client and flags are passed back exactly as read, so the
                ' update rewrites them unchanged and only the e-mail takes a new value.
                cmd.Parameters.Add("@nazwisko_u", SqlDbType.VarChar, 50).Value = u("NAZWISKO_U")
                cmd.Parameters.Add("@imie_u", SqlDbType.VarChar, 30).Value = u("IMIE_U")
                cmd.Parameters.Add("@email_u", SqlDbType.VarChar, 50).Value = tbEmail.Text.Trim
                cmd.Parameters.Add("@telefon_u", SqlDbType.VarChar, 30).Value = u("TELEFON_U")
                For Each pole As String In New String() {"czy_magazyny", "czy_stany", "czy_zamowienia", "czy_faktury", "czy_rozrachunki", "czy_ceny", "czy_zablokowany", "czy_wszystkie_zamowienia", "czy_stan_realizacji"}
                    ' Each flag parameter reads the column of the same name in upper case:
                    ' "czy_ceny" reads "CZY_CENY".
                    cmd.Parameters.Add("@" & pole, SqlDbType.Char, 3).Value = u(pole.ToUpper)
                Next
                cmd.Parameters.Add("@id_grupy", SqlDbType.Decimal, 9).Value = u("ID_GRUPY")
                cmd.Parameters.Add("@id_klienta", SqlDbType.Decimal, 9).Value = u("ID_KLIENTA")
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

                ' Here success is a NULL @komunikat, unlike bLogin_Click, which reads @zmiana_ok;
                ' any message text counts as failure.
                If IsDBNull(komunikat.Value) Then
                    lInfo2.CssClass = "obszKomInfo"
                    lInfo2.Text = "Adres e-mail został zmieniony"
                    PokazDane()
                Else
                    lInfo2.CssClass = "obszKomWazne"
                    lInfo2.Text = komunikat.Value
                End If
            End If
        End If
    End Sub

    'nowe haslo: stare sprawdzone jak przy logowaniu, nowe ustawione kluczem jak przy resecie hasla
    Protected Sub bHaslo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bHaslo.Click
        If rfvHaslo0.IsValid And rfvHaslo.IsValid And rfvHaslo2.IsValid Then
            If tbHaslo.Text <> tbHaslo2.Text Then
                lInfo3.CssClass = "obszKomWazne"
                lInfo3.Text = "Wpisane hasła różnią się od siebie."
            Else
                ' The login is taken from the database, not the form, so the stored login,
                ' including one changed earlier, is the one checked.
                Dim login As String = PobierzDane().Rows(0)("LOGIN")
                ' SprawdzHaslo gives 0 when the pair does not match. Comparing with the session id
                ' also requires the pair to belong to this very user.
                If SprawdzHaslo(login, tbHaslo0.Text) <> idUzytkownika Then
                    lInfo3.CssClass = "obszKomWazne"
                    lInfo3.Text = "Nieprawidłowe stare hasło."
                Else
                    ' Format N gives the Guid as 32 hex digits without hyphens; the first 15 fit
                    ' the 15-character @klucz of both procedures.
                    Dim klucz As String = Guid.NewGuid().ToString("N").Substring(0, 15)
                    lInfo3.CssClass = "obszKomInfo"
                    ' The label shows whatever text SH_ResetUserPass returned in @komunikat, in
                    ' the info style.
                    lInfo3.Text = ZmienHaslo(login, klucz, tbHaslo.Text)
                End If
            End If
        End If
    End Sub

    'id uzytkownika o tym loginie i hasle, 0 gdy haslo nie pasuje
    Private Function SprawdzHaslo(ByVal login As String, ByVal haslo As String) As Integer
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_LogowanieUzytkownika", Conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@baza_mag", SqlDbType.VarChar, 50).Value = GlobalMod.Bazamag
        cmd.Parameters.Add("@login", SqlDbType.VarChar, 50).Value = login
        cmd.Parameters.Add("@haslo", SqlDbType.VarChar, 20).Value = haslo
        Dim id As SqlParameter = cmd.Parameters.Add("@id_uzytkownika", SqlDbType.Decimal, 9)
        id.Direction = ParameterDirection.Output
        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        ' A NULL id gives 0; otherwise the Decimal converts to Integer on return, so 42 gives 42.
        Return IIf(IsDBNull(id.Value), 0, id.Value)
    End Function

    Private Function ZmienHaslo(ByVal login As String, ByVal klucz As String, ByVal noweHaslo As String) As String
        Dim Conn As SqlConnection = GlobalMod.Conn
        ' Two procedures share one open connection. The first stores klucz for the login; the
        ' second passes the same klucz with the session id and the new password, so they run in
        ' this order.
        Dim cmdKlucz As New SqlCommand("SH_UpdateUzytkownikKlucz", Conn)
        cmdKlucz.CommandType = CommandType.StoredProcedure
        cmdKlucz.Parameters.Add("@login", SqlDbType.VarChar, 50).Value = login
        cmdKlucz.Parameters.Add("@klucz", SqlDbType.VarChar, 15).Value = klucz
        cmdKlucz.Parameters.Add("@id_uzytkownika", SqlDbType.Decimal, 12).Direction = ParameterDirection.Output

        Dim cmd As New SqlCommand("SH_ResetUserPass", Conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@new_pass", SqlDbType.VarChar, 20).Value = noweHaslo
        cmd.Parameters.Add("@klucz", SqlDbType.VarChar, 15).Value = klucz
        cmd.Parameters.Add("@id_uzytkownika", SqlDbType.Decimal, 12).Value = idUzytkownika
        Dim komunikat As SqlParameter = cmd.Parameters.Add("@komunikat", SqlDbType.VarChar, 500)
        komunikat.Direction = ParameterDirection.Output
        Try
            Conn.Open()
            ' Both run inside one Try: if the first throws, the second never runs, and Finally
            ' still closes the connection.
            cmdKlucz.ExecuteNonQuery()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        ' A NULL @komunikat gives an empty string through DBNull.ToString.
        Return komunikat.Value.ToString
    End Function
End Class
