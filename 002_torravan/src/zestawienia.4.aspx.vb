Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class zestawienia
    Inherits System.Web.UI.Page

#Region "Zamówienia"

    ''' <summary>
    ''' Clears the order filters (both dates, order number, status back to "wszystkie") and returns
    ''' the order grid to its default sort, newest "data" first, so the view matches a first visit.
    ''' </summary>
    Private Sub bResetuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bResetuj.Click
        Me.tbData1.Text = ""
        Me.tbData2.Text = ""
        Me.tbNumerZam.Text = ""
        Me.dlStatus.SelectedValue = "wszystkie"

        'resetowanie sortowania
        Me.GridViewSortDirection = "DESC"
        Me.GridViewSortExpression = "data"

        ' The sort direction and expression are set above before the table is requested and bound,
        ' so the rebinding already sees the default sort.
        Me.gvZamowienia.DataSource = SortDataTable(StatZamowienia.Tables(0), True)
        Me.gvZamowienia.DataBind()
    End Sub

#End Region

#Region "Historia sesji"
    ''' <summary>
    ''' Both date boxes are optional: an empty box passes, and only non-empty text that IsDate
    ''' cannot read (under the current culture) stops the filter with a message in linfoHist.
    ''' </summary>
    Private Sub bFiltrujH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFiltrujH.Click
        If Me.tbData1H.Text.Trim <> "" AndAlso Not IsDate(Me.tbData1H.Text.Trim) Then
            Me.linfoHist.Text = "Błędny format daty. (rrrr.MM.dd)"
        ElseIf Me.tbData2H.Text.Trim <> "" AndAlso Not IsDate(Me.tbData2H.Text.Trim) Then
            Me.linfoHist.Text = "Błędny format daty. (rrrr.MM.dd)"
        Else
            ' GridViewSortExpression is shared with the orders grid, where reset sets it to
            ' "data". A value that is not one of the six session-history columns therefore falls
            ' back to DATA_SESJI before sorting.
            If Me.GridViewSortExpression <> "DATA_SESJI" And Me.GridViewSortExpression <> "NUMER_IP" And Me.GridViewSortExpression <> "UZYTKOWNIK" And Me.GridViewSortExpression <> "FIRMA" And Me.GridViewSortExpression <> "NUMER_ZAM" And Me.GridViewSortExpression <> "AKTYWNA" Then
                Me.GridViewSortExpression = "DATA_SESJI" 'domyślne sortowanie
            End If
            ' Paging restarts at the first page, so a narrower filter result is never shown from a
            ' page index beyond its end.
            Me.gvHistoriaSesji.PageIndex = 0
            Me.gvHistoriaSesji.DataSource = SortDataTableH(StatHistoriaSesji, True)
            Me.gvHistoriaSesji.DataBind()
        End If
    End Sub
    ''' <summary>
    ''' Clears the session-history filters and the search box, sets the activity list to
    ''' "Wszystkie", and restores the default sort of DATA_SESJI descending before rebinding.
    ''' </summary>
    Private Sub bResetujH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bResetujH.Click
        Me.tbData1H.Text = ""
        Me.tbData2H.Text = ""
        Me.tbWyszukaj.Text = ""
        Me.dlAktywne.SelectedValue = "Wszystkie"

        'resetowanie sortowania
        Me.GridViewSortDirection = "DESC"
        Me.GridViewSortExpression = "DATA_SESJI"

        Me.gvHistoriaSesji.DataSource = SortDataTableH(StatHistoriaSesji, True)
        Me.gvHistoriaSesji.DataBind()
    End Sub
    ''' <summary>
    ''' A cut-off date is required here: empty or unreadable text only sets the format message, and
    ''' nothing is deleted.
    ''' </summary>
    Private Sub bUsunHistorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bUsunHistorie.Click
        If Not IsDate(Me.tbUsunHistorie.Text.Trim) Then
            Me.linfoHist.Text = "Błędny format daty. (rrrr.MM.dd)"
        Else
            Try
                Dim str As String
                ' The untrimmed box text is handed on and parsed again by DateTime.Parse in
                ' UsunHistorie. The message returned by the stored procedure is shown to the user,
                ' and the grid is reloaded so deleted sessions disappear.
                str = Me.tbUsunHistorie.Text
                Me.linfoHist.Text = UsunHistorie(str)
                Me.gvHistoriaSesji.DataSource = SortDataTable(StatHistoriaSesji, True)
                Me.gvHistoriaSesji.DataBind()
            Finally

            End Try
        End If
    End Sub

    Protected Function UsunHistorie(ByVal data As String) As String

        ' The connection comes from GlobalMod and is opened and closed within this call. The
        ' Finally block closes it only if Open succeeded, so a failed Open is not followed by a
        ' second error.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_DeleteHistoriaSesji", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param1 As New SqlParameter("@data", SqlDbType.DateTime, 40)
        param1.Value = DateTime.Parse(data)
        comm.Parameters.Add(param1)
        ' The output parameter can only be read after ExecuteNonQuery returns. Its 500-character
        ' size caps the message the procedure can pass back.
        Dim param2 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param2.Direction = ParameterDirection.Output
        comm.Parameters.Add(param2)
        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Dim komunikat As String
        If IsDBNull(param2.Value) Then
            komunikat = ""
        Else
            komunikat = CStr(param2.Value)
        End If
        Return komunikat

    End Function

#End Region

    ''' <summary>
    ''' Same flow as the history deletion: the date is validated, the orders before it are deleted
    ''' through UsunZamowienia, the procedure's message goes to lInfoZam, and the order grid is
    ''' reloaded from StatZamowienia's first table.
    ''' </summary>
    Private Sub bUsunZamowienia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bUsunZamowienia.Click
        If Not IsDate(Me.tbUsunZamowienia.Text.Trim) Then
            Me.lInfoZam.Text = "Błędny format daty. (rrrr.MM.dd)"
        Else
            Try
                Dim str As String
                str = Me.tbUsunZamowienia.Text
                Me.lInfoZam.Text = UsunZamowienia(str)
                Me.gvZamowienia.DataSource = SortDataTable(StatZamowienia().Tables(0), False)
                Me.gvZamowienia.DataBind()
            Finally

            End Try
        End If
    End Sub

    Protected Function UsunZamowienia(ByVal data As String) As String

        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim comm As New SqlCommand("SH_DeleteZamowienia", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param1 As New SqlParameter("@data", SqlDbType.DateTime, 40)
        param1.Value = DateTime.Parse(data)
        comm.Parameters.Add(param1)
        Dim param2 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param2.Direction = ParameterDirection.Output
        comm.Parameters.Add(param2)
        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Dim komunikat As String
        If IsDBNull(param2.Value) Then
            komunikat = ""
        Else
            komunikat = CStr(param2.Value)
        End If
        Return komunikat
    End Function
    ''' <summary>
    ''' Deletes one order by id through SH_DeleteZamowienie. There is no output or return value, so
    ''' success is only visible when the grid is reloaded.
    ''' </summary>
    Protected Sub UsunZamowienie(ByVal idZamowienia As Decimal)
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_DeleteZamowienie", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param1 As New SqlParameter("@id_zamowienia", SqlDbType.Decimal, 12)
        param1.Value = idZamowienia
        comm.Parameters.Add(param1)
        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one cart by id through SH_DeleteKoszykAdm. It is used by the grid's "usun" command.
    ''' </summary>
    Protected Sub UsunKoszyk(ByVal idKoszyka As Decimal)

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_DeleteKoszykAdm", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param1 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        param1.Value = idKoszyka
        comm.Parameters.Add(param1)
        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Walks the current grid rows and deletes each one whose cbZamowienia checkbox is ticked. The
    ''' key comes from the grid's DataKeys at the same row index, and each deletion opens and closes
    ''' the connection separately.
    ''' </summary>
    Private Sub UsunZaznaczoneZamowienia()
        For Each rowItem As GridViewRow In Me.gvZamowienia.Rows
            Dim cbx As CheckBox = CType(rowItem.FindControl("cbZamowienia"), CheckBox)

            If cbx.Checked Then
                ' The DataKeys value is an Object that is converted implicitly to the Decimal
                ' parameter. Example: a checked row at index 2 sends DataKeys(2)'s id_zamowienia
                ' value.
                UsunZamowienie(Me.gvZamowienia.DataKeys(rowItem.RowIndex).Values("id_zamowienia"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletion must happen before DataBind, because binding replaces the rows and with them the
    ''' checkbox states that mark what to delete.
    ''' </summary>
    Private Sub bUsunZaznaczone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bUsunZaznaczone.Click
        UsunZaznaczoneZamowienia()
        Me.gvZamowienia.DataSource = Me.SortDataTable(StatZamowienia.Tables(0), True)
        Me.gvZamowienia.DataBind()
    End Sub

    Private Sub gvKoszyki_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvKoszyki.RowCommand

        ' For "podglad" the CommandArgument is stored in the session as it is, then the user is
        ' sent to the cart view. The other commands treat their argument as a row index into
        ' DataKeys.
        If e.CommandName = "podglad" Then
            ' Under late binding a missing session value compares as zero, so a first visit takes
            ' the Else branch. Either way the key ends up holding the new argument.
            If HttpContext.Current.Session("idKoszyka") > 0 Then
                HttpContext.Current.Session.Remove("idKoszyka")
                HttpContext.Current.Session.Add("idKoszyka", e.CommandArgument)
            Else
                HttpContext.Current.Session.Add("idKoszyka", e.CommandArgument)
            End If
            ' Response.Redirect with its default behaviour ends the current request, so nothing
            ' after it in this handler runs.
            HttpContext.Current.Response.Redirect("~/Admin/koszyki.aspx")
        ElseIf e.CommandName = "usun" Then
            Dim index As Integer
            Dim idK As Integer
            ' The row index comes from the CommandArgument set in gvKoszyki_RowCreated and selects
            ' that row's ID_KOSZYKA. After deletion the grid is rebound from StatKoszyki and a
            ' confirmation is shown.
            index = Convert.ToInt32(e.CommandArgument)
            idK = Convert.ToInt32(Me.gvKoszyki.DataKeys(index).Values("ID_KOSZYKA"))
            UsunKoszyk(idK)
            Me.gvKoszyki.DataSource = StatKoszyki()
            Me.gvKoszyki.DataBind()
            Me.lInfo.CssClass = "obszKomInfo"
            Me.lInfo.Text = "Koszyk został usunięty"
        ElseIf e.CommandName = "mail" Then 'wysyłanie maila autoryzacyjnego
            Dim index As Integer
            Dim idK As Integer
            Dim idS, czy_ceny, czy_pok_rabat As String
            ' The cart, session, price-display and discount-display keys of the chosen row are
            ' passed to WyslijMail.
            index = Convert.ToInt32(e.CommandArgument)
            idK = Convert.ToInt32(Me.gvKoszyki.DataKeys(index).Values("ID_KOSZYKA"))
            idS = CStr(Me.gvKoszyki.DataKeys(index).Values("ID_SESJI"))
            czy_ceny = CStr(Me.gvKoszyki.DataKeys(index).Values("CZY_CENY"))
            czy_pok_rabat = CStr(Me.gvKoszyki.DataKeys(index).Values("CZY_POKAZYWAC_RABAT"))
            WyslijMail(True, idS, czy_ceny, czy_pok_rabat, idK)
            'trzeba zmienić stan na odebrany, bo jeśli nie, to klient nie będzie mógł odeslać maila autoryzacyjnego
            'koszyk stanie się aktywny
            PotwierdzenieKoszyka(idS)
            Me.lInfo.CssClass = "obszKomInfo"
            Me.lInfo.Text = "Żądanie autoryzacji zostało wysłane ponownie"
        ElseIf e.CommandName = "zatwierdz" Then 'autoryzacja
            Dim index As Integer
            Dim idS, czyPR As String
            Dim flaga As Integer
            index = Convert.ToInt32(e.CommandArgument)
            idS = CStr(Me.gvKoszyki.DataKeys(index).Values("ID_SESJI"))
            czyPR = CStr(Me.gvKoszyki.DataKeys(index).Values("CZY_POKAZYWAC_RABAT"))

            ' IstniejeKoszyk returns the cart id for the session, or 0. With 0 the whole
            ' authorisation is skipped silently: no order is created and no message is shown.
            flaga = IstniejeKoszyk(idS)
            If flaga > 0 Then
                ' The order is inserted first, then the client and order handling runs, then the
                ' export, and only then event 7 is logged. Example: flaga 42 and user 1 log events
                ' 7 and 8, both with cart 42, and send the account e-mail between them.
                DodajZamowienie(idS)
                Dim user As Integer
                user = ObslugaZamowienia(idS)
                ExportZam(idS)
                DodajZdarzenie(7, idS, czyPR, flaga)
                ' A flag of 1 from ObslugaZamowienia leads to sending the login details by e-mail
                ' and logging event 8. Any other value, including 0 for NULL, skips both steps.
                If user = 1 Then
                    WyslijKonto(idS)
                    DodajZdarzenie(8, idS, czyPR, flaga)
                End If
                Me.gvKoszyki.DataSource = StatKoszyki()
                Me.gvKoszyki.DataBind()
                Me.lInfo.CssClass = "obszKomInfo"
                Me.lInfo.Text = "Koszyk został autoryzowany"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the shared RowCreatedEvent first, then sets up each data row's mail and authorise
    ''' buttons and its selection checkbox from the row's key values.
    ''' </summary>
    Private Sub gvKoszyki_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvKoszyki.RowCreated
        RowCreatedEvent(e)
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim bMail As ImageButton = CType(e.Row.FindControl("ibWyslijMail"), ImageButton)
            Dim bAut As ImageButton = CType(e.Row.FindControl("ibZatwierdzKoszyk"), ImageButton)
            Dim cbRow As CheckBox = CType(e.Row.FindControl("RowLevelCheckBox"), CheckBox)
            ' For a row with no POTWIERDZONY_N value, its CommandArguments are not replaced with
            ' the row index. Only when AKTYWNY is also "TAK" is the row checkbox hidden.
            If IsDBNull(GlobalMod.Klucze(Me.gvKoszyki, e.Row)("POTWIERDZONY_N")) Then
                If GlobalMod.Klucze(Me.gvKoszyki, e.Row)("AKTYWNY") = "TAK" Then 'zeby nie było błędów z kasowaniem
                    cbRow.Visible = False
                End If
            Else
                ' The row index stored here is what the "mail" and "zatwierdz" commands convert
                ' back into a DataKeys index.
                bMail.CommandArgument = CStr(e.Row.RowIndex)
                bAut.CommandArgument = CStr(e.Row.RowIndex)
            End If
            ' The "autoryzowany" and "otwarty" statuses hide both buttons, and "zatwierdzony"
            ' shows both. Any other status leaves their visibility as the markup defines it.
            If GlobalMod.Klucze(Me.gvKoszyki, e.Row)("STATUS") = "autoryzowany" Then
                bMail.Visible = False
                bAut.Visible = False
            ElseIf GlobalMod.Klucze(Me.gvKoszyki, e.Row)("STATUS") = "otwarty" Then
                bMail.Visible = False
                bAut.Visible = False
            ElseIf GlobalMod.Klucze(Me.gvKoszyki, e.Row)("STATUS") = "zatwierdzony" Then
                bMail.Visible = True
                bAut.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks SH_IfIstniejeKoszyk for the cart id belonging to a session id. A NULL output becomes 0,
    ''' which callers read as "no cart".
    ''' </summary>
    Private Function IstniejeKoszyk(ByVal idSesji As String) As Integer

        Dim idKoszyka As Integer
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_IfIstniejeKoszyk", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param1 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Value = idSesji
        comm.Parameters.Add(param1)
        Dim param6 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        param6.Direction = ParameterDirection.Output
        comm.Parameters.Add(param6)
        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        If IsDBNull(param6.Value) Then
            idKoszyka = 0
        Else
            ' CInt rounds a fractional Decimal to the nearest even integer and throws
            ' OverflowException above Int32.MaxValue.
            idKoszyka = CInt(param6.Value)
        End If
        Return idKoszyka
    End Function

    ''' <summary>
    ''' Inserts an order for the session through SH_InsertZamowienie. The suffix and the
    ''' automatic-reservation flag come from Param(5) and Param(15).
    ''' </summary>
    Private Sub DodajZamowienie(ByVal idSesji As String)

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_InsertZamowienie", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param1 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Value = idSesji
        comm.Parameters.Add(param1)
        Dim param2 As New SqlParameter("@sufix_nr_zam", SqlDbType.VarChar, 50)
        param2.Value = Param(5)
        comm.Parameters.Add(param2)
        Dim param4 As New SqlParameter("@czy_rez_auto", SqlDbType.Char, 3)
        param4.Value = Param(15)
        comm.Parameters.Add(param4)
        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    Private Function ObslugaZamowienia(ByVal idSesji As String) As Integer
        Dim flagaUser As Integer
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_ObslugaKlientaIZamowienia", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param6 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param6.Value = idSesji
        comm.Parameters.Add(param6)
        Dim param3 As New SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        param3.Value = Param(4)
        comm.Parameters.Add(param3)
        Dim param1 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param1.Value = bazamag
        comm.Parameters.Add(param1)
        Dim param7 As New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        param7.Value = Param(11)
        comm.Parameters.Add(param7)

        Dim param2 As New SqlParameter("@flaga_user", SqlDbType.TinyInt, 2)
        param2.Direction = ParameterDirection.Output
        comm.Parameters.Add(param2)
        Dim param4 As New SqlParameter("@czy_kazdy_kontr ", SqlDbType.VarChar, 3)
        param4.Value = Param(40)
        comm.Parameters.Add(param4)
        Dim param5 As New SqlParameter("@id_uprawnien_default ", SqlDbType.VarChar, 50)
        param5.Value = Param(50)
        comm.Parameters.Add(param5)

        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        If IsDBNull(param2.Value) Then
            flagaUser = 0
        Else
            flagaUser = CInt(param2.Value)
        End If
        Return flagaUser
    End Function
    ''' <summary>
    ''' Calls SH_ExportZamMag for the session, passing the warehouse database name, the company code
    ''' and Param(4), Param(40) and Param(52). Nothing is returned to the caller.
    ''' </summary>
    Private Sub ExportZam(ByVal idSesji As String)

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_ExportZamMag", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param6 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param6.Value = idSesji
        comm.Parameters.Add(param6)
        Dim param1 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param1.Value = bazamag
        comm.Parameters.Add(param1)
        Dim param3 As New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        param3.Value = Param(11)
        comm.Parameters.Add(param3)
        Dim param2 As New SqlParameter("@czy_kazdy_kontr", SqlDbType.VarChar, 3)
        param2.Value = Param(40)
        comm.Parameters.Add(param2)
        Dim param4 As New SqlParameter("@id_kontr_detal", SqlDbType.VarChar, 50)
        param4.Value = Param(4)
        comm.Parameters.Add(param4)
        Dim param5 As New SqlParameter("@czy_zamowienia_bufor", SqlDbType.VarChar, 50)
        param5.Value = Param(52)
        comm.Parameters.Add(param5)

        Dim param7 As New SqlParameter("@numer", SqlDbType.VarChar, 20)
        param7.Direction = ParameterDirection.Output
        comm.Parameters.Add(param7)
        Try
            Conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal, ByVal idSesji As String, ByVal czyPokazywacRabaty As String, ByVal idKoszyka As Decimal)

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("SH_InsertZdarzenie", Conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim param3 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param3.Value = idSesji
        comm.Parameters.Add(param3)
        Dim param5 As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        param5.Value = idZdarzenia
        comm.Parameters.Add(param5)
        Dim param1 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        param1.Value = 1
        comm.Parameters.Add(param1)
        Dim param2 As New SqlParameter("@czas", SqlDbType.VarChar, 19)
        param2.Direction = ParameterDirection.Output
        comm.Parameters.Add(param2)
        Dim param4 As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        param4.Direction = ParameterDirection.Output
        comm.Parameters.Add(param4)
        Dim param6 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param6.Value = idKoszyka
        comm.Parameters.Add(param6)

        Try
            Conn.Open()
            comm.ExecuteNonQuery()

            ' The outputs are read only after ExecuteNonQuery. The e-mail step runs while the
            ' connection is still open, and the Finally block closes it even if the e-mail step
            ' throws.
            If idZdarzenia = 7 Or idZdarzenia = 8 Then 'nowe zamówienie jest tworzone
                Dim myEmail As New Email(idSesji, idZdarzenia, param4.Value, param2.Value, "TAK", czyPokazywacRabaty, "")
                Email.WyslijMaila()
            End If

        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds a plain-text account notice from DaneMail's list and sends it to the session's
    ''' address. Indexes 0 to 3 fill the surname, first name, login and password lines, and indexes
    ''' 4 and 5 add the company and NIP lines only when they are non-empty.
    ''' </summary>
    Private Sub WyslijKonto(ByVal idSesji As String)
        Dim al As ArrayList = DaneMail(idSesji)

        Dim body As String = "Dziękujemy za złożenie pierwszego zamówienia. " & vbNewLine
        body += "Nasz system obsługi transakcji internetowych automatycznie założył Twoje konto." & vbNewLine & vbNewLine

        body += "Imię: " + al(1).ToString & vbNewLine
        body += "Nazwisko: " + al(0).ToString & vbNewLine
        body += "Login: " + al(2).ToString & vbNewLine
        body += "Hasło: " + al(3).ToString & vbNewLine
        If al(4).ToString.Length > 0 Then
            body &= "Konto założono dla: " & al(4) & vbNewLine
        End If
        If al(5).ToString.Length > 0 Then
            body &= "NIP: " & al(5) & vbNewLine
        End If
        body += vbNewLine & "Dane swojego konta możesz zmienić samodzielnie po zalogowaniu się do naszego systemu." & vbNewLine & vbNewLine

        ' The footer comes from message 4 through OdczytajInformacje. An empty result adds no
        ' footer line.
        Dim stopka As String = OdczytajInformacje(4)
        If stopka <> "" Then
            body += stopka & vbNewLine
        End If
        body += "-----" & vbNewLine
        body += "Ta wiadomość została wygenerowana automatycznie przez system " & Param(22) & ". Nie odpowiadaj na nią."

        Dim mail As New System.Net.Mail.MailMessage
        Dim smtpMail As New System.Net.Mail.SmtpClient
        Dim creds As New System.Net.NetworkCredential
        Try
            mail.From = New System.Net.Mail.MailAddress(Param(6), Param(22))
            mail.BodyEncoding = System.Text.Encoding.GetEncoding("utf-8")
            mail.To.Add(New System.Net.Mail.MailAddress(OdczytajEmail(idSesji)))
            mail.IsBodyHtml = False
            mail.SubjectEncoding = System.Text.Encoding.GetEncoding("utf-8")
            mail.Subject = Param(22) & " - informacja o założeniu konta użytkownika"
            mail.Body = body

            'wysyłanie e-maila
            If Param(27) = "TAK" Then
                creds.UserName = Param(25)
                creds.Password = Param(26)

                smtpMail.UseDefaultCredentials = False
                smtpMail.Credentials = creds
                smtpMail.Host = Param(7)
                smtpMail.Port = Param(28)
                smtpMail.EnableSsl = IIf(Param(74) = "TAK", True, False)
                smtpMail.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
                smtpMail.Send(mail)
            Else
                smtpMail.Host = Param(7)
                smtpMail.Port = Param(28)
                smtpMail.EnableSsl = IIf(Param(74) = "TAK", True, False)
                smtpMail.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
                smtpMail.Send(mail)
            End If
        Catch ex As Exception
            ' Any failure sends the user to info page 29, which ends the request. In the
            ' authorisation path event 8 and the grid refresh then do not run, though the Finally
            ' block still disposes the message and the client.
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=29")
        Finally
            mail.Dispose()
            smtpMail.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads messages by id through RT_SelectKomunikaty into a DataTable and returns the first
    ''' column of the first row, or an empty string when no row comes back.
    ''' </summary>
    Protected Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String
        Dim da As New SqlDataAdapter
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim comm As New SqlCommand("RT_SelectKomunikaty", Conn)
        comm.CommandType = CommandType.StoredProcedure
        da.SelectCommand = comm
        Dim param1 As New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        param1.Value = id_komunikatu
        comm.Parameters.Add(param1)
        Dim lista_pytan As New DataTable
        Try
            ' The connection is opened before Fill, so Fill leaves it open, and the Finally block
            ' closes it after the adapter is disposed.
            Conn.Open()
            da.Fill(lista_pytan)
        Finally
            da.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        If lista_pytan Is Nothing OrElse lista_pytan.Rows.Count = 0 Then
            Return ""
        Else
            Return lista_pytan.Rows(0).Item(0)
        End If
    End Function
End Class
