' Drives a shopping cart page. It recalculates and empties the cart shown in a GridView, enforces
' a minimum order value, and registers a temporary customer before switching to the shipping view.
' Every database step calls a stored procedure on GlobalMod.Conn, opening it inside Try and
' closing it in Finally. Shared state sits in Session: idSesji keys most procedures, idKoszyka and
' idUzytkownika identify the cart and the logged user, and idKlientaTymcz is stored once a
' temporary customer is inserted. bDalej_Click chains validation, PrzetworzKoszyk, three duplicate
' checks, the insert and the cart link, in that order.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class koszyk
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Logs one event row for the current session through SH_InsertZdarzenie. For event ids 7 and 8
    ''' it also builds an Email from values the procedure returns. nrZam is only passed on to that
    ''' Email.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal, Optional ByVal nrZam As String = "")
        'tworzymy obiekt połączenia do bazy danych, którego parametry ustawiliśmy w pliku Web.config
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_InsertZdarzenie", conn)
        cmd.CommandType = CommandType.StoredProcedure
        'przekazujemy niezbędne parametry
        'id sesji
        Dim par1 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        ' idSesji is sent as stored in Session, so the event is tied to the same session key the
        ' other cart procedures use.
        par1.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(par1)
        'id definicji zdarzenia
        Dim par3 As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        par3.Value = idZdarzenia
        cmd.Parameters.Add(par3)
        'id użytkownika
        Dim par4 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' A visitor who is not logged in is recorded with user id 0 rather than NULL.
        If HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            par4.Value = 0
        Else
            par4.Value = HttpContext.Current.Session("idUzytkownika")
        End If
        cmd.Parameters.Add(par4)
        ' @czas and @uzytkownik are output parameters. They are read only after ExecuteNonQuery,
        ' and only to fill the Email for events 7 and 8.
        Dim par2 As New SqlParameter("@czas", SqlDbType.VarChar, 19)
        par2.Direction = ParameterDirection.Output
        cmd.Parameters.Add(par2)
        Dim par5 As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        par5.Direction = ParameterDirection.Output
        cmd.Parameters.Add(par5)
        'id koszyka
        Dim par6 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' With no cart in Session (for example just after idKoszyka was removed), DBNull is sent
        ' so the procedure receives SQL NULL instead of a missing value.
        par6.Value = IIf(HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, HttpContext.Current.Session("idKoszyka"))
        cmd.Parameters.Add(par6)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()

            ' Mail is sent only after the insert succeeds. An exception from ExecuteNonQuery skips
            ' it, and Finally still closes the connection.
            If (idZdarzenia = 7 Or idZdarzenia = 8) Then
                Dim em As Email
                If nrZam <> "" Then
                    em = New Email(HttpContext.Current.Session("idSesji"), idZdarzenia, par5.Value, par2.Value, "TAK", "TAK", nrZam)
                Else
                    em = New Email(HttpContext.Current.Session("idSesji"), idZdarzenia, par5.Value, par2.Value, "TAK", "TAK", "")
                End If
                Email.WyslijMaila()
            End If
        Finally
            ' The connection is closed only if Open succeeded. This keeps a failed Open from
            ' raising a second exception inside Finally.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Empties the cart. The event is logged before idKoszyka is cleared, so it still carries the
    ''' cart id. Redirect then ends the response, so nothing after it runs.
    ''' </summary>
    Protected Sub lbOproznij_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbOproznij.Click
        DodajZdarzenie(4)
        OproznijKoszyk(HttpContext.Current.Session("idKoszyka"))
        HttpContext.Current.Session.Remove("idKoszyka")
        HttpContext.Current.Response.Redirect("~/sklep.aspx")
    End Sub
    ''' <summary>
    ''' Saves the quantities typed into the grid and returns a status: 3 when a deletion reported
    ''' the cart gone, 1 when the cart reaches the minimum value, and 0 when it is below it (the
    ''' reason is shown in lWartKosz). bDalej_Click acts on this value.
    ''' </summary>
    Private Function PrzetworzKoszyk() As Decimal
        Dim wynik As Decimal = 0
        Dim param As Decimal
        ' GlobalMod.Param(1) is the minimum order value compared with the cart total below, e.g.
        ' 50 against a total of 42.30 gives status 0.
        param = GlobalMod.Param(1)

        Dim row As GridViewRow
        Dim ilosc As TextBox
        For Each row In gvKoszyk.Rows
            ilosc = CType(row.FindControl("tbIlosc"), TextBox)
            ' An empty box or exactly "0" deletes the line. Text such as "00" or "0.0" falls
            ' through to the numeric branch instead.
            If ilosc.Text = "" Or ilosc.Text = "0" Then
                Dim czyUsunieto As Boolean
                czyUsunieto = UsunPozycjeKoszyka(gvKoszyk.DataKeys(row.RowIndex)("ID_POZYCJI_KOSZYKA"))
                ' When the deletion reports True, the cart id is dropped from Session and the
                ' status becomes 3. The loop still visits the remaining rows.
                If czyUsunieto Then
                    DodajZdarzenie(4)
                    HttpContext.Current.Session.Remove("idKoszyka")
                    wynik = 3
                End If
                ' The row is hidden so the deleted line is not rendered on this response, since
                ' the grid is not rebound in this method.
                gvKoszyk.Rows(row.RowIndex).Visible = False
                gvKoszyk.AlternatingRowStyle.BackColor = Color.FromArgb(237, 237, 237)
                Continue For
            End If
            ' Only positive quantities are written back. Negative numbers leave the line
            ' unchanged.
            If CType(ilosc.Text, Decimal) > 0 Then
                PoprawPozycjeKoszyka(gvKoszyk.DataKeys(row.RowIndex)("ID_POZYCJI_KOSZYKA"), CType(ilosc.Text, Decimal))
            End If
        Next row
        ' Status 3 returns at once, because the cart id has just been removed from Session and the
        ' total cannot be computed.
        If wynik = 3 Then
            PrzetworzKoszyk = wynik
            Exit Function
        ElseIf param > SumujKoszyk(Dec(HttpContext.Current.Session("idKoszyka"))) Then
            lWartKosz.Text = "Wartość koszyka jest za mała, aby złożyć zamówienie (min. " & param & " zł)"
            wynik = 0
        Else
            ' For a logged-in user the cart is tagged with that user id before the order
            ' continues.
            If HttpContext.Current.Session("idUzytkownika") <> 0 Then
                AktualizujIdUzytkownikaKoszyk()
            End If
            wynik = 1
            lWartKosz.Text = ""
        End If
        PrzetworzKoszyk = wynik
    End Function
    ''' <summary>
    ''' Returns True when the stored cart total reaches the minimum, and sets or clears the
    ''' lWartKosz message. Unlike PrzetworzKoszyk, it changes no data.
    ''' </summary>
    Private Function SprawdzWartKoszyka() As Boolean

        Dim wynik As Boolean = False
        ' When Session CzyCeny is "NIE", the minimum check is skipped entirely and the label is
        ' left untouched.
        If HttpContext.Current.Session("CzyCeny") = "NIE" Then
            wynik = True
            SprawdzWartKoszyka = wynik
            Exit Function
        End If

        Dim param As Decimal
        param = GlobalMod.Param(1)
        Dim wartKoszyka As Decimal
        ' Like PrzetworzKoszyk, this sums the cart stored in the database for the session's cart
        ' id.
        wartKoszyka = SumujKoszyk(Dec(HttpContext.Current.Session("idKoszyka")))

        ' Equality passes: a total exactly equal to the minimum is accepted.
        If param > wartKoszyka Then
            lWartKosz.Text = "Wartość koszyka jest za mała, aby złożyć zamówienie (min. " & param & " zł)"
            wynik = False
        Else
            wynik = True
            lWartKosz.Text = ""
        End If
        SprawdzWartKoszyka = wynik
    End Function
    ''' <summary>
    ''' Recalculate button. It uses the same per-row rules as PrzetworzKoszyk, but redirects to the
    ''' shop as soon as a deletion reports True. It then refreshes only the minimum-value message
    ''' and ignores the Boolean result.
    ''' </summary>
    Protected Sub lbPrzelicz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrzelicz.Click
        Dim row As GridViewRow

        Dim ilosc As TextBox

        For Each row In gvKoszyk.Rows
            ilosc = CType(row.FindControl("tbIlosc"), TextBox)
            If ilosc.Text = "" Or ilosc.Text = "0" Then
                Dim czyUsunieto As Boolean
                czyUsunieto = UsunPozycjeKoszyka(gvKoszyk.DataKeys(row.RowIndex)("ID_POZYCJI_KOSZYKA"))
                If czyUsunieto Then
                    DodajZdarzenie(4)
                    HttpContext.Current.Session.Remove("idKoszyka")
                    ' Response.Redirect ends the request here, so later rows are not processed and
                    ' SprawdzWartKoszyka does not run.
                    HttpContext.Current.Response.Redirect("~/sklep.aspx")
                End If
                gvKoszyk.Rows(row.RowIndex).Visible = False
                gvKoszyk.AlternatingRowStyle.BackColor = Color.FromArgb(237, 237, 237)
            Else

                If CType(ilosc.Text, Decimal) > 0 Then
                    PoprawPozycjeKoszyka(gvKoszyk.DataKeys(row.RowIndex)("ID_POZYCJI_KOSZYKA"), CType(ilosc.Text, Decimal))
                End If
            End If
        Next row
        SprawdzWartKoszyka()

    End Sub
    ''' <summary>
    ''' Links the session's cart to the temporary customer id returned by DodajKlientaTymcz.
    ''' </summary>
    Private Sub UpdateIdKLientaTymczKoszyk(ByVal idKlientaTymcz As Decimal)
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_UpdateKoszykIdKlientaTymcz", conn)

        cmd.CommandType = CommandType.StoredProcedure

        'przekazujemy niezbędne parametry
        Dim par2 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        par2.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(par2)

        Dim par As New SqlParameter("@id_klienta_tymcz", SqlDbType.Decimal, 14)
        par.Value = idKlientaTymcz
        cmd.Parameters.Add(par)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a temporary customer from the contact form fields and returns the new id from the
    ''' output parameter, or 0 when the procedure leaves it NULL.
    ''' </summary>
    Private Function DodajKlientaTymcz() As Decimal

        'tworzymy obiekt połączenia do bazy danych, którego parametry ustawiliśmy w pliku Web.config
        Dim conn As SqlConnection = GlobalMod.Conn
        'przygotowanie DataAdaptera
        Dim oDa As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_InsertKlientTymcz", conn)
        'definiujemy komende, jako procedura
        cmd.CommandType = CommandType.StoredProcedure
        'przekazujemy niezbędne parametry
        'id sesji
        Dim par2 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        par2.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(par2)
        'nazwisko
        Dim par7 As New SqlParameter("@nazwisko", SqlDbType.VarChar, 50)
        par7.Value = Me.tbNazwisko.Text
        cmd.Parameters.Add(par7)
        'imie
        Dim par3 As New SqlParameter("@imie", SqlDbType.VarChar, 30)
        par3.Value = Me.tbImie.Text
        cmd.Parameters.Add(par3)
        'kod pocztowy
        Dim par4 As New SqlParameter("@kod_pocztowy", SqlDbType.VarChar, 30)
        par4.Value = Me.tbKod.Text
        cmd.Parameters.Add(par4)

        Dim par5 As New SqlParameter("@miejscowosc", SqlDbType.VarChar, 50)
        par5.Value = Me.tbMiejscowosc.Text
        cmd.Parameters.Add(par5)

        Dim par11 As New SqlParameter("@ulica_lokal", SqlDbType.VarChar, 50)
        par11.Value = Me.tbUlica.Text
        cmd.Parameters.Add(par11)

        Dim par10 As New SqlParameter("@NIP", SqlDbType.VarChar, 30)
        par10.Value = Me.tbNIP.Text
        cmd.Parameters.Add(par10)

        Dim par1 As New SqlParameter("@adres_email", SqlDbType.VarChar, 50)
        par1.Value = Me.tbEmail.Text
        cmd.Parameters.Add(par1)

        Dim par12 As New SqlParameter("@telefon", SqlDbType.VarChar, 30)
        par12.Value = Me.tbTelefon.Text
        cmd.Parameters.Add(par12)

        Dim par8 As New SqlParameter("@nazwa_pelna", SqlDbType.VarChar, 200)
        par8.Value = Me.tbFirma.Text
        cmd.Parameters.Add(par8)

        ' The value is read after the connection closes. Output parameters of ExecuteNonQuery are
        ' already populated once the call returns.
        Dim par20 As New SqlParameter("@id_klienta_tymcz", SqlDbType.Decimal, 14)
        par20.Direction = ParameterDirection.Output
        cmd.Parameters.Add(par20)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        If IsDBNull(par20.Value) Then
            DodajKlientaTymcz = 0
        Else
            DodajKlientaTymcz = par20.Value
        End If
    End Function
    ''' <summary>
    ''' Asks SH_IfIstniejeEmailUsera whether the address already belongs to a user. It returns the
    ''' procedure's message, or "" when the output is NULL, and callers treat "" as "no conflict".
    ''' </summary>
    Private Function SprawdzenieMaila(ByVal email As String) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_IfIstniejeEmailUsera", conn)

        cmd.CommandType = CommandType.StoredProcedure

        'przekazujemy niezbędne parametry
        Dim par2 As New SqlParameter("@email_u", SqlDbType.VarChar, 50)
        par2.Value = email
        ' @email_u is declared InputOutput, but only @komunikat is read afterwards.
        par2.Direction = ParameterDirection.InputOutput
        cmd.Parameters.Add(par2)
        'komunikat
        Dim par1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        par1.Direction = ParameterDirection.Output
        cmd.Parameters.Add(par1)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If IsDBNull(par1.Value) Then
            SprawdzenieMaila = ""
        Else
            SprawdzenieMaila = par1.Value
        End If

    End Function
    ''' <summary>
    ''' Same contract as SprawdzenieMaila, checked against full customers by both e-mail and NIP
    ''' from the form: "" means the caller may continue.
    ''' </summary>
    Private Function SprawdzenieKlienta() As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_IfIstniejeKlient", conn)

        cmd.CommandType = CommandType.StoredProcedure

        'przekazujemy niezbędne parametry
        Dim par2 As New SqlParameter("@adres_email", SqlDbType.VarChar, 50)
        par2.Value = Me.tbEmail.Text
        cmd.Parameters.Add(par2)
        'nip
        Dim par3 As New SqlParameter("@nip", SqlDbType.VarChar, 30)
        par3.Value = Me.tbNIP.Text
        cmd.Parameters.Add(par3)

        Dim par1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        par1.Direction = ParameterDirection.Output
        cmd.Parameters.Add(par1)

        Try
            conn.Open()
            'Odczytujemy dane
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        If IsDBNull(par1.Value) Then
            SprawdzenieKlienta = ""
        Else
            SprawdzenieKlienta = par1.Value
        End If

    End Function
    ''' <summary>
    ''' Same contract again, against existing temporary customers. It is the last check before
    ''' DodajKlientaTymcz inserts one.
    ''' </summary>
    Private Function SprawdzenieKlientaTymcz() As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_IfIstniejeKlientTymcz", conn)

        cmd.CommandType = CommandType.StoredProcedure

        'przekazujemy niezbędne parametry
        Dim par2 As New SqlParameter("@adres_email", SqlDbType.VarChar, 50)
        par2.Value = Me.tbEmail.Text
        cmd.Parameters.Add(par2)
        'nip
        Dim par3 As New SqlParameter("@nip", SqlDbType.VarChar, 30)
        par3.Value = Me.tbNIP.Text
        cmd.Parameters.Add(par3)

        Dim par1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        par1.Direction = ParameterDirection.Output
        cmd.Parameters.Add(par1)

        Try
            conn.Open()
            'Odczytujemy dane
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        If IsDBNull(par1.Value) Then
            SprawdzenieKlientaTymcz = ""
        Else
            SprawdzenieKlientaTymcz = par1.Value
        End If

    End Function
    ''' <summary>
    ''' Next button on the contact step. The checks run in a fixed order, and the first non-empty
    ''' message from SprawdzenieMaila, SprawdzenieKlienta or SprawdzenieKlientaTymcz is shown in
    ''' lInfo and stops the chain.
    ''' </summary>
    Protected Sub bDalej_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDalej.Click
        Dim czyEmail As Boolean = False
        Dim czyEmail2 As Boolean = False
        ' The validators are run explicitly so that IsValid is current when checked below.
        rfv1.Validate()
        rfv2.Validate()
        rfv3.Validate()
        rfv4.Validate()
        rfv5.Validate()
        rfv6.Validate()
        ' The confirmation e-mail must be non-empty and match tbEmail exactly, including case and
        ' spaces. Otherwise lvalidator shows why.
        If tbEmail2.Text = "" Then
            lvalidator.Text = "Brak!"
            czyEmail = False
        Else
            czyEmail = True
            If tbEmail2.Text = tbEmail.Text Then
                czyEmail2 = True
                lvalidator.Text = ""
            Else
                czyEmail2 = False
                lvalidator.Text = "Różne!"
            End If
        End If

        If czyEmail2 = True And rfv1.IsValid = True And rfv2.IsValid = True And rfv3.IsValid = True And rfv4.IsValid = True And rfv5.IsValid = True And rfv6.IsValid = True And czyEmail = True Then
            Dim przet As Decimal
            ' Status 0 falls through silently, because PrzetworzKoszyk has already set the
            ' minimum-value message.
            przet = PrzetworzKoszyk()
            If przet = 1 Then

                Dim idKlientaTymcz As Decimal = 0

                Dim komunikatKlientaTymcz As String
                Dim komunikatKlientaPelnego As String
                Dim komunikatMail As String
                komunikatMail = SprawdzenieMaila(Me.tbEmail.Text)
                If komunikatMail = "" Then
                    komunikatKlientaPelnego = SprawdzenieKlienta()
                    If komunikatKlientaPelnego = "" Then
                        komunikatKlientaTymcz = SprawdzenieKlientaTymcz()
                        If komunikatKlientaTymcz = "" Then
                            lInfo.Text = ""

                            ' The id goes into Session before the cart update.
                            ' UpdateIdKLientaTymczKoszyk takes it as an argument and does not read
                            ' Session. HttpSessionState.Add replaces any earlier value under the
                            ' same key.
                            idKlientaTymcz = DodajKlientaTymcz()

                            HttpContext.Current.Session.Add("idKlientaTymcz", idKlientaTymcz)
                            UpdateIdKLientaTymczKoszyk(idKlientaTymcz)
                            mvKoszyk.SetActiveView(vWysylka)
                            DodajZdarzenie(5)
                            UstawRozmiarUwagi()
                            ' ZaladujKomunikat(3) runs only when no positive user id is in
                            ' Session. The empty Then branch does nothing for logged-in users.
                            If HttpContext.Current.Session("idUzytkownika") > 0 Then
                            Else
                                ZaladujKomunikat(3)
                            End If
                        Else
                            lInfo.Text = komunikatKlientaTymcz
                        End If
                    Else
                        lInfo.Text = komunikatKlientaPelnego
                    End If
                Else
                    lInfo.Text = komunikatMail
                End If
            ElseIf przet = 3 Then
                ' Status 3 means the cart was removed while saving quantities, so the visitor is
                ' sent back to the shop.
                HttpContext.Current.Response.Redirect("~/sklep.aspx")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the shipping step's choices (delivery method, notes, partial-delivery and invoice
    ''' flags, shipping address) to the session's cart via SH_UpdateKoszykParam.
    ''' </summary>
    Private Sub AktualizacjaDanychKoszyka()
        Dim conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_UpdateKoszykParam", conn)

        cmd.CommandType = CommandType.StoredProcedure

        'przekazujemy niezbędne parametry
        Dim par6 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        par6.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(par6)
        'sposób dostawy
        Dim par7 As New SqlParameter("@id_sposobu_dostawy", SqlDbType.Decimal, 14)
        ' SelectedValue is converted to Decimal, so the delivery list must have a numeric value
        ' selected.
        par7.Value = CType(Me.dlSposWysylki.SelectedValue, Decimal)
        cmd.Parameters.Add(par7)

        'uwagi do zamówienia
        Dim par11 As New SqlParameter("@uwagi", SqlDbType.VarChar, 200)
        par11.Value = Me.tbUwagi.Text
        cmd.Parameters.Add(par11)
        'czy realizacja czesciowa
        Dim par1 As New SqlParameter("@czy_czesciowo", SqlDbType.Char, 3)
        ' Check boxes are stored as the "TAK"/"NIE" pair, matching the Char(3) parameter and the
        ' flags passed in DodajZdarzenie.
        If Me.cbRealizacjaCzesciowa.Checked Then
            par1.Value = "TAK"
        Else
            par1.Value = "NIE"
        End If
        cmd.Parameters.Add(par1)
        'czy faktura
        Dim par2 As New SqlParameter("@czy_faktura", SqlDbType.Char, 3)
        If Me.cbFaktura.Checked Then
            par2.Value = "TAK"
        Else
            par2.Value = "NIE"
        End If
        cmd.Parameters.Add(par2)
        'os kontaktowa
        Dim par9 As New SqlParameter("@osoba_wys", SqlDbType.VarChar, 50)
        par9.Value = Me.tbOsoba.Text
        cmd.Parameters.Add(par9)
        'kod wysyłki
        Dim par8 As New SqlParameter("@kod_pocz_wys", SqlDbType.VarChar, 20)
        par8.Value = Me.tbKodWysylka.Text
        cmd.Parameters.Add(par8)
        'miasto wysyłki
        Dim par10 As New SqlParameter("@miasto_wys", SqlDbType.VarChar, 50)
        par10.Value = Me.tbMiejscowoscWysylka.Text
        cmd.Parameters.Add(par10)
        'ulica wysyłki
        Dim par3 As New SqlParameter("@adres_wys", SqlDbType.VarChar, 50)
        par3.Value = Me.tbUlicaWysylka.Text
        cmd.Parameters.Add(par3)
        'firma wysyłki
        Dim par4 As New SqlParameter("@firma_wys", SqlDbType.VarChar, 50)
        par4.Value = Me.tbFirmaWysylka.Text
        cmd.Parameters.Add(par4)
        'rabat kontr
        Dim par5 As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 14)
        ' Scale 2 with precision 18 sends the discount as decimal(18,2), e.g. 12.5 is passed as
        ' 12.50. Setting Precision after Value is fine because nothing is sent until execution.
        par5.Scale = 2
        ' Only a logged-in user gets the session's RabatKontr value. Anonymous carts always get 0.
        If HttpContext.Current.Session("idUzytkownika") <> 0 Then
            par5.Value = HttpContext.Current.Session("RabatKontr")
        Else
            par5.Value = 0
        End If
        par5.Precision = 18
        cmd.Parameters.Add(par5)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Asks SH_UpdateKoszykWartosc to update the stored value of the session's cart. It takes no
    ''' other input.
    ''' </summary>
    Private Sub AktualizacjaWartosciKoszyka()
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_UpdateKoszykWartosc", conn)

        cmd.CommandType = CommandType.StoredProcedure

        Dim par6 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        par6.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(par6)

        ' 300 seconds replaces the 30-second default command timeout for this procedure.
        cmd.CommandTimeout = 300
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads a message text by id through RT_SelectKomunikaty. It returns the first column of the
    ''' first row, or "" when no row comes back.
    ''' </summary>
    Protected Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String
        Dim komunikat As New DataTable
        Dim conn As SqlConnection
        With komunikat
            Dim da As New SqlDataAdapter
            conn = GlobalMod.Conn
            Dim cmd As New SqlCommand("RT_SelectKomunikaty", conn)
            cmd.CommandType = CommandType.StoredProcedure
            da.SelectCommand = cmd

            Dim par As New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
            par.Value = id_komunikatu
            cmd.Parameters.Add(par)
            Try
                conn.Open()
                da.Fill(komunikat)
            Finally
                ' The adapter is disposed and the connection closed even when Fill throws, so the
                ' caller sees the exception with no open connection left behind.
                da.Dispose()
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try

            If komunikat.Rows.Count = 0 Then
                OdczytajInformacje = ""
            Else
                OdczytajInformacje = komunikat.Rows(0)(0)
            End If
        End With
    End Function

    ''' <summary>
    ''' Returns the temporary customer data for the given session id as filled by
    ''' SH_SelectDaneKlientaTymcz. The table may have no rows, and callers must check Rows.Count.
    ''' </summary>
    Protected Function OdczytajDaneKlientaTymcz(ByVal idSesji As String) As DataTable
        Dim oDt As New DataTable
        With oDt
            Dim oDa As New SqlDataAdapter
            Dim conn As SqlConnection = GlobalMod.Conn
            Dim cmd As New SqlCommand("SH_SelectDaneKlientaTymcz", conn)
            cmd.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand = cmd

            Dim par As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
            par.Value = idSesji
            cmd.Parameters.Add(par)
            Try
                conn.Open()
                oDa.Fill(oDt)
            Finally
                oDa.Dispose()
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try
            OdczytajDaneKlientaTymcz = oDt
        End With
    End Function
End Class
