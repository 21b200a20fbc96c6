' Manages shop settings on a page: delivery methods, user groups, search fields, header and
' message texts, and filter configuration, each through a named stored procedure on the shared
' connection Conn. Every data method opens Conn, runs one command and closes it again in a Finally
' block, so calls must run one after another and never while Conn is already open. Delivery
' editing follows a fixed order: a button enables the text boxes, a confirm or update handler
' saves them, and the delivery list and fields are reloaded from the database. Results pass back
' as strings or bytes, where an empty string or 0 means success.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.Common
Imports System.Web.UI.WebControls

Partial Public Class Definicje
    Inherits System.Web.UI.Page

#Region "Dostawa"

    ''' <summary>
    ''' Inserts the delivery method typed in the text boxes and returns "blad" when a number cannot
    ''' be converted, the procedure's message when it sends one, or an empty string on success. Only
    ''' on success is the new item added to dlSposDostawy and selected, using the id returned by the
    ''' procedure.
    ''' </summary>
    Private Function DodajSposobDostawy() As String
        Dim Sql_command_dostawa As New SqlCommand("SH_InsertSposobDostawy", Conn)
        Sql_command_dostawa.CommandType = CommandType.StoredProcedure
        ' wynik stays True unless a conversion fails, and it controls both the Finally branch and
        ' the return value.
        Dim wynik As Boolean = True


        Sql_command_dostawa.Parameters.Add(New SqlParameter("@nazwa_sposobu_dostawy", SqlDbType.VarChar, 50))
        Sql_command_dostawa.Parameters(0).Value = tbDostawa.Text


        ' Output parameter: the procedure leaves it DBNull on success, or fills it with text
        ' explaining why the insert was refused.
        Dim Sql_komunikat2 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        Sql_komunikat2.Direction = ParameterDirection.Output
        Sql_command_dostawa.Parameters.Add(Sql_komunikat2)

        Dim Sql_id As New SqlParameter("@id_sposobu_dostawy", SqlDbType.Decimal, 14)
        Sql_id.Direction = ParameterDirection.Output
        Sql_command_dostawa.Parameters.Add(Sql_id)

        ' The two decimal parameters are converted inside the Try so that bad input is caught
        ' before Conn is opened. For example, "abc" in tbKosztDost makes CDec throw
        ' InvalidCastException, which sets lBlad and returns "blad" without running the procedure.
        Try
            Sql_command_dostawa.Parameters.Add(New SqlParameter("@koszt_dost_brutto", SqlDbType.Decimal, 14))
            Sql_command_dostawa.Parameters("@koszt_dost_brutto").Value = CDec(tbKosztDost.Text.Trim)
            Sql_command_dostawa.Parameters.Add(New SqlParameter("@zw_wart_zam_brutto", SqlDbType.Decimal, 14))

            Sql_command_dostawa.Parameters("@zw_wart_zam_brutto").Value = CDec(tbMinWartZw.Text.Trim)
            Conn.Open()
            Sql_command_dostawa.ExecuteNonQuery()

        Catch Babd As InvalidCastException
            lBlad.Text = "Wpisano niepoprawną wartość"
            wynik = False
        Catch BadIn As FormatException
            lBlad.Text = "Wpisano niepoprawną wartość"
            wynik = False

        Finally
            ' On a conversion failure the connection was never opened and the output values are
            ' empty, so the whole block is skipped.
            If wynik Then
                If Conn.State = ConnectionState.Open Then
                    Conn.Close()
                End If

                If IsDBNull(Sql_komunikat2.Value) Then

                    lInfoDostawy.Text = "Sposób dostawy został dodany"
                    lBlad.Text = ""

                    ' The list item text is the trimmed name, and its value is the new id from the
                    ' output parameter, so a later SelectedValue finds the row in
                    ' OdczytajSposDostId.
                    dlSposDostawy.Items.Add(New ListItem(tbDostawa.Text.Trim, Sql_id.Value))
                    dlSposDostawy.SelectedValue = Sql_id.Value
                Else
                    lInfoDostawy.Text = Sql_komunikat2.Value
                    lBlad.Text = ""
                End If
            End If
        End Try

        ' The output message is read again after the Finally block to choose the return value that
        ' bZatwierdzDostawa_Click tests against the empty string.
        If Not wynik Then
            Return "blad"
        Else
            If IsDBNull(Sql_komunikat2.Value) Then
                Return ""
            Else
                Return Sql_komunikat2.Value
            End If
        End If

    End Function

    ''' <summary>
    ''' Fills dlGrupa with one item per group row, with the group name as text and id_grupy as
    ''' value.
    ''' </summary>
    Protected Sub OdczytajGrupyUzytk()
        Dim SQL_command As New SqlCommand("RT_SelectGrupyUzytkownikow", Conn)
        SQL_command.CommandType = CommandType.StoredProcedure

        Dim returnParameter As SqlParameter = New SqlParameter()
        returnParameter.Direction = ParameterDirection.ReturnValue
        SQL_command.Parameters.Add(returnParameter)
        Dim SQL_reader As SqlDataReader = Nothing

        Try
            Conn.Open()
            SQL_reader = SQL_command.ExecuteReader()
            ' i is the index of the item just added, and it matches that item only if dlGrupa was
            ' empty before this call.
            Dim i As Integer = 0
            Do While SQL_reader.Read()

                Dim id As Integer = SQL_reader("id_grupy")
                Dim nazwa As String = SQL_reader("nazwa_grupy")
                dlGrupa.Items.Add(nazwa)
                dlGrupa.Items(i).Value = id
                i = i + 1
            Loop
            dlGrupa.DataBind()

        Finally
            ' The reader is closed only if ExecuteReader returned one and it is still open, and
            ' then the connection is closed.
            If SQL_reader Is Nothing OrElse SQL_reader.IsClosed() Then
            Else
                SQL_reader.Close()
            End If
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills ddlWyszukajPo with the search fields that the procedure returns.
    ''' </summary>
    Private Sub OdczytajPolaWyszukiwania()
        Dim SQL_command As New SqlCommand("SH_SelectPolaWyszukiwaniaDostepne", Conn)
        SQL_command.CommandType = CommandType.StoredProcedure

        Dim returnParameter As SqlParameter = New SqlParameter()
        returnParameter.Direction = ParameterDirection.ReturnValue
        SQL_command.Parameters.Add(returnParameter)
        Dim SQL_reader As SqlDataReader = Nothing

        Try
            Conn.Open()
            SQL_reader = SQL_command.ExecuteReader()
            ' As in OdczytajGrupyUzytk, i tracks the index of each new item and assumes the list
            ' started empty.
            Dim i As Integer = 0
            Do While SQL_reader.Read()

                Dim wartosc As String
                ' NAZWA_POLA_TORRAVAN is the text shown to staff, and NAZWA_POLA_MAG is stored as the
                ' item value.
                Dim nazwa As String = SQL_reader("NAZWA_POLA_TORRAVAN")
                wartosc = SQL_reader("NAZWA_POLA_MAG")

                ddlWyszukajPo.Items.Add(nazwa)
                ddlWyszukajPo.Items(i).Value = wartosc
                i = i + 1
            Loop
            ddlWyszukajPo.DataBind()

        Finally
            If SQL_reader Is Nothing OrElse SQL_reader.IsClosed() Then
            Else
                SQL_reader.Close()
            End If
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the delivery method selected in dlSposDostawy by its text, not its id, and shows the
    ''' procedure's message or a success text in lInfoDostawy.
    ''' </summary>
    Private Function UsunSposobDostawy() As String
        Dim Sql_command_Usun As New SqlCommand("SH_DeleteSposobDostawy", Conn)
        Sql_command_Usun.CommandType = CommandType.StoredProcedure
        Dim Sql_dostawa As New SqlParameter("@nazwa_sposobu_dostawy", SqlDbType.VarChar, 50)
        ' InputOutput: the procedure may send back a changed name, and that value becomes the
        ' function's result.
        Sql_dostawa.Direction = ParameterDirection.InputOutput
        Sql_dostawa.Value = dlSposDostawy.SelectedItem.Text
        Sql_command_Usun.Parameters.Add(Sql_dostawa)

        Dim Sql_komunikat3 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        Sql_komunikat3.Direction = ParameterDirection.Output
        Sql_command_Usun.Parameters.Add(Sql_komunikat3)

        ' There is no Catch here, so a database error propagates to the click handler after
        ' Finally closes Conn and writes the message label.
        Try
            Conn.Open()
            Sql_command_Usun.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

            If IsDBNull(Sql_komunikat3.Value) Then
                lInfoDostawy.Text = "Usunięto sposób dostawy"
            Else
                lInfoDostawy.Text = Sql_komunikat3.Value
            End If


        End Try
        Return Sql_dostawa.Value
    End Function

    ''' <summary>
    ''' Binds dlSposDostawy to every delivery method row, with ID_SPOSOBU_DOSTAWY as the value and
    ''' NAZWA_SPOSOBU_DOSTAWY as the text. This rebuilds the list, so it is used again after a
    ''' delete.
    ''' </summary>
    Private Sub OdczytajSposobDostawy()

        Dim Sql_cmd_dostawy As New SqlCommand("SH_SelectSposobyDostawy", Conn)
        Sql_cmd_dostawy.CommandType = CommandType.StoredProcedure
        Dim myAdapt As New SqlDataAdapter()
        myAdapt.SelectCommand = Sql_cmd_dostawy

        Dim DT_dostawy As New DataTable()
        Try

            Conn.Open()
            myAdapt.Fill(DT_dostawy)
            dlSposDostawy.DataSource = DT_dostawy
            dlSposDostawy.DataValueField = "ID_SPOSOBU_DOSTAWY"
            dlSposDostawy.DataTextField = "NAZWA_SPOSOBU_DOSTAWY"
            dlSposDostawy.DataBind()
        Finally
            myAdapt.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

    End Sub
#End Region

#Region "Informacje"
    ''' <summary>
    ''' Returns the first column of the first row that the header procedure returns, and it needs at
    ''' least one row or indexing Rows(0) throws.
    ''' </summary>
    Protected Function OdczytajNaglowek() As String
        Dim Sql_cmd_naglowek As New SqlCommand("SH_SelectNaglowekFirmy", Conn)

        Sql_cmd_naglowek.CommandType = CommandType.StoredProcedure
        Dim myAdapt As New SqlDataAdapter()
        myAdapt.SelectCommand = Sql_cmd_naglowek

        Dim DT_naglowek As New DataTable()
        Try
            Conn.Open()

            myAdapt.Fill(DT_naglowek)

        Finally
            myAdapt.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return DT_naglowek.Rows(0)(0)
    End Function

    ''' <summary>
    ''' Saves tbNaglowek and returns 0 on success or 1 on any exception.
    ''' </summary>
    Protected Function ZapiszNaglowek() As Byte
        Dim Sql_command As New SqlCommand("SH_UpdateNaglowekFirmy", Conn)
        Sql_command.CommandType = CommandType.StoredProcedure
        Dim Sql_naglowek As New SqlParameter("@naglowek", SqlDbType.VarChar, 500)
        Sql_naglowek.Value = tbNaglowek.Text
        Sql_command.Parameters.Add(Sql_naglowek)

        Try
            Conn.Open()
            Sql_command.ExecuteNonQuery()
            ' Naglowek is updated only after the procedure succeeds, so a failed save leaves the
            ' stored value unchanged.
            Naglowek = tbNaglowek.Text
        Catch ex As Exception
            ' Returning from the Catch still runs Finally, so Conn is closed before the 1 reaches
            ' the caller.
            Return 1
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Saves the technical message from tbTech, with the same 0/1 result rules as ZapiszNaglowek.
    ''' </summary>
    Protected Function ZapiszKomunikatTech() As Byte
        Dim Sql_command As New SqlCommand("SH_UpdateKomunikatTech", Conn)
        Sql_command.CommandType = CommandType.StoredProcedure
        Dim Sql_naglowek As New SqlParameter("@komunikat_tech", SqlDbType.VarChar, 500)
        Sql_naglowek.Value = tbTech.Text
        Sql_command.Parameters.Add(Sql_naglowek)

        Try
            Conn.Open()
            Sql_command.ExecuteNonQuery()

        Catch ex As Exception
            Return 1
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Writes tekst for the message row id_komunikatu and returns 0 on success or 1 on any
    ''' exception. bNaglowek_Click calls it once per message text box.
    ''' </summary>
    Protected Function ZapiszInformacje(ByVal id_komunikatu As Decimal, ByVal tekst As String) As Byte
        Dim Sql_command As New SqlCommand("RT_UpdateKomunikaty", Conn)
        Sql_command.CommandType = CommandType.StoredProcedure
        Dim Sql_informacja As New SqlParameter("@tekst", SqlDbType.VarChar, 1000)
        Sql_informacja.Value = tekst
        Sql_command.Parameters.Add(Sql_informacja)

        Dim Sql_id As New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        Sql_id.Value = id_komunikatu
        Sql_command.Parameters.Add(Sql_id)

        Try
            Conn.Open()
            Sql_command.ExecuteNonQuery()

        Catch ex As Exception
            Return 1
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Deletes the selected delivery method. Only when UsunSposobDostawy returns a non-empty name
    ''' is the list reloaded, the fields refilled from the newly selected row, and editing locked.
    ''' </summary>
    Protected Sub ibUsunDostawa_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibUsunDostawa.Click
        CzyscKomunikatyDostawy()

        Dim wynik As String = UsunSposobDostawy()

        If wynik = "" Then
        Else
            OdczytajSposobDostawy()
            WypelnijPolaDost()
            tbDostawa.Enabled = False
            tbKosztDost.Enabled = False
            tbMinWartZw.Enabled = False
            bUpdateDostawa.Visible = False
            bZatwierdzDostawa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Switches the delivery fields into add mode: enables them, sets the name to "Nowy", clears
    ''' both amounts and shows only the confirm button.
    ''' </summary>
    Protected Sub ibDodajDostawa_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibDodajDostawa.Click
        lBlad.Text = ""
        tbDostawa.Enabled = True
        tbDostawa.Text = "Nowy"

        tbKosztDost.Enabled = True
        tbKosztDost.Text = ""

        tbMinWartZw.Enabled = True
        tbMinWartZw.Text = ""

        bUpdateDostawa.Visible = False
        bZatwierdzDostawa.Visible = True
    End Sub

    ''' <summary>
    ''' Saves a new delivery method only if the trimmed name is not empty. The fields are locked and
    ''' the confirm button hidden only on full success, so after an error or a procedure message the
    ''' user can correct the input and try again.
    ''' </summary>
    Protected Sub bZatwierdzDostawa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZatwierdzDostawa.Click
        CzyscKomunikatyDostawy()

        If tbDostawa.Text.Trim <> "" Then

            Dim Wynik As String
            Wynik = DodajSposobDostawy()
            If Wynik = "" Then
                bZatwierdzDostawa.Visible = False
                tbDostawa.Enabled = False
                tbKosztDost.Enabled = False
                tbMinWartZw.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the technical message from the first row and first column, and it needs at least one
    ''' row.
    ''' </summary>
    Protected Function OdczytajKomunikatTech() As String
        Dim Sql_cmd_tech As New SqlCommand("SH_SelectKomunikatTech", Conn)
        Sql_cmd_tech.CommandType = CommandType.StoredProcedure
        Dim myAdapt As New SqlDataAdapter()
        myAdapt.SelectCommand = Sql_cmd_tech

        Dim DT_tech As New DataTable()
        Try
            Conn.Open()
            myAdapt.Fill(DT_tech)
        Finally
            myAdapt.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return DT_tech.Rows(0)(0)
    End Function

    ''' <summary>
    ''' Reads the text of one message row. Unlike the other read functions it returns an empty
    ''' string when no row matches.
    ''' </summary>
    Protected Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String
        Dim Sql_cmd As New SqlCommand("RT_SelectKomunikaty", Conn)
        Sql_cmd.CommandType = CommandType.StoredProcedure
        Dim myAdapt As New SqlDataAdapter()
        myAdapt.SelectCommand = Sql_cmd

        Dim Sql_id As New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        Sql_id.Value = id_komunikatu
        Sql_cmd.Parameters.Add(Sql_id)

        Dim DT As New DataTable()
        Try
            Conn.Open()
            myAdapt.Fill(DT)
        Finally
            myAdapt.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            Return ""
        Else
            Return DT.Rows(0)(0)
        End If
    End Function

    ''' <summary>
    ''' Saves the header, the technical message and each message text box one after another. Each
    ''' save catches its own errors, so one failure does not stop the rest, and the summary line
    ''' lists a failure if any result is non-zero.
    ''' </summary>
    Protected Sub bNaglowek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNaglowek.Click
        Dim Naglowek_wyn As Byte
        ' When Param(57) is not "TAK", the header is not saved and counts as a success (0).
        If Param(57) = "TAK" Then
            Naglowek_wyn = ZapiszNaglowek()
        Else
            Naglowek_wyn = 0
        End If

        Dim Tech_wyn As Byte
        Tech_wyn = ZapiszKomunikatTech()

        Dim Info_wyn As Byte
        Info_wyn = ZapiszInformacje(1, tbInformacje.Text.ToString)

        Dim KomPow_wyn As Byte
        KomPow_wyn = ZapiszInformacje(2, tbKomPowitalny.Text)

        Dim Zam_wyn As Byte
        Zam_wyn = ZapiszInformacje(3, tbZamInfo.Text)

        Dim Konto_wyn As Byte
        Konto_wyn = ZapiszInformacje(4, tbKontoInfo.Text)

        Dim Zalog_wyn As Byte
        Zalog_wyn = ZapiszInformacje(5, tbZalogowany.Text)

        Dim B2B_wyn As Byte
        B2B_wyn = ZapiszInformacje(6, tbB2B.Text)

        Dim Blokada_wyn As Byte
        Blokada_wyn = ZapiszInformacje(7, tbBlokadaSprzedazy.Text)

        Dim Potwierdzenie As Byte
        Potwierdzenie = ZapiszInformacje(9, tbPotwierdzenieZamowienia.Text)

        If Naglowek_wyn = 0 And Tech_wyn = 0 And Info_wyn = 0 And Zam_wyn = 0 And Konto_wyn = 0 And KomPow_wyn = 0 And Zalog_wyn = 0 And B2B_wyn = 0 And Blokada_wyn = 0 And Potwierdzenie = 0 Then

            lInfo.Text = "Zmiany zostały zapisane"
        Else
            lInfo.Text = "Wystąpił błąd przy zapisie. Część zmian nie została zapisana"

        End If
    End Sub

    ''' <summary>
    ''' Refills the delivery text boxes from the row matching the newly selected list value.
    ''' </summary>
    Private Sub dlSposDostawy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlSposDostawy.SelectedIndexChanged
        WypelnijPolaDost()

    End Sub

    ''' <summary>
    ''' Loads all delivery methods and filters them in memory to the selected id. For example,
    ''' SelectedValue "5" gives the filter "ID_SPOSOBU_DOSTAWY = 5".
    ''' </summary>
    Private Function OdczytajSposDostId() As DataView
        Dim Sql_cmd_dostawy As New SqlCommand("SH_SelectSposobyDostawy", Conn)
        Sql_cmd_dostawy.CommandType = CommandType.StoredProcedure
        Dim myAdapt As New SqlDataAdapter()
        myAdapt.SelectCommand = Sql_cmd_dostawy

        Dim DT As New DataTable()
        Try
            Conn.Open()
            myAdapt.Fill(DT)
        Finally
            myAdapt.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Dim DV As DataView = New DataView(DT)

        ' SelectedValue is joined into the filter as it stands, so it must be numeric text for the
        ' filter expression to parse.
        DV.RowFilter = "ID_SPOSOBU_DOSTAWY = " & dlSposDostawy.SelectedValue

        Return DV
    End Function

    ''' <summary>
    ''' Updates the selected delivery method from the text boxes and returns "blad" on any
    ''' exception, the procedure's message if one is given, or an empty string on success. The label
    ''' lInfoDostawy is set only when the procedure ran.
    ''' </summary>
    Private Function UaktualnijDostawy() As String
        Dim Sql_cmd_uaktualnij_dostawe As New SqlCommand("SH_UpdateSposobDostawy", Conn)
        Sql_cmd_uaktualnij_dostawe.CommandType = CommandType.StoredProcedure

        Dim Sql_nazwa As New SqlParameter("@nazwa_sposobu_dostawy", SqlDbType.VarChar, 50)
        Sql_nazwa.Value = tbDostawa.Text
        Sql_cmd_uaktualnij_dostawe.Parameters.Add(Sql_nazwa)

        Dim Sql_id As New SqlParameter("@id_sposobu_dostawy", SqlDbType.Decimal, 14)
        Sql_id.Value = dlSposDostawy.SelectedValue
        Sql_cmd_uaktualnij_dostawe.Parameters.Add(Sql_id)

        Dim Sql_komunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        Sql_komunikat.Direction = ParameterDirection.Output
        Sql_cmd_uaktualnij_dostawe.Parameters.Add(Sql_komunikat)

        ' The amounts are passed as raw text, so a value that cannot be converted to decimal fails
        ' when the command runs and is caught below as "blad".
        Dim Sql_koszt As New SqlParameter("@koszt_dost_brutto", SqlDbType.Decimal, 16)
        Sql_koszt.Value = tbKosztDost.Text
        Sql_cmd_uaktualnij_dostawe.Parameters.Add(Sql_koszt)

        Dim Sql_wartosc As New SqlParameter("@zw_wart_zam_brutto", SqlDbType.Decimal, 16)
        Sql_wartosc.Value = tbMinWartZw.Text
        Sql_cmd_uaktualnij_dostawe.Parameters.Add(Sql_wartosc)

        Try
            Conn.Open()
            Sql_cmd_uaktualnij_dostawe.ExecuteNonQuery()
        Catch ex As Exception
            Return "blad"
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        If IsDBNull(Sql_komunikat.Value) Then
            lInfoDostawy.Text = "Sposób dostawy został zaktualizowany"
            Return ""
        Else
            lInfoDostawy.Text = Sql_komunikat.Value
            Return Sql_komunikat.Value
        End If

    End Function

    ''' <summary>
    ''' Copies the name and the two amounts into the text boxes by column position 1, 2 and 3 of the
    ''' procedure's result, so that column order matters. It needs a selected value that matches at
    ''' least one row, or DV.Item(0) throws.
    ''' </summary>
    Private Sub WypelnijPolaDost()
        Dim DV As DataView
        DV = OdczytajSposDostId()
        tbDostawa.Text = DV.Item(0).Item(1).ToString
        tbKosztDost.Text = DV.Item(0).Item(2).ToString
        tbMinWartZw.Text = DV.Item(0).Item(3).ToString

    End Sub

    ''' <summary>
    ''' Maps the update result to the UI: "blad" shows a field error, and an empty string locks the
    ''' fields and hides the update button. Any other procedure message stays in lInfoDostawy and
    ''' the fields remain editable.
    ''' </summary>
    Private Sub bUpdateDostawa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUpdateDostawa.Click
        CzyscKomunikatyDostawy()
        Dim wynik As String
        wynik = UaktualnijDostawy()

        If wynik = "blad" Then
            lBlad.Text = "Błędnie wypełnione pola"
        ElseIf wynik = "" Then
            bUpdateDostawa.Visible = False
            tbDostawa.Enabled = False
            tbKosztDost.Enabled = False
            tbMinWartZw.Enabled = False
            lBlad.Text = ""
        End If

    End Sub

#End Region

#Region "Grupa dla uzytkownika"

    ''' <summary>
    ''' Saves the selected group's permissions and, only when the result is empty, disables every
    ''' permission dropdown and the name box and hides the update button.
    ''' </summary>
    Private Sub bUpdateGrupa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUpdateGrupa.Click
        CzyscKomunikatyGrupy()
        Dim wynik As String
        wynik = UaktualnijGrupeUprawnien()

        If wynik = "" Then

            dlCzyZablokowany.Enabled = False
            dlCzyStanRealizacji.Enabled = False
            dlCzyWz.Enabled = False
            dlCzyWszystkieZam.Enabled = False
            dlCzyCeny.Enabled = False
            dlCzyZamowienia.Enabled = False
            dlCzyRozrachunki.Enabled = False
            dlCzyStany.Enabled = False
            dlCzyFaktury.Enabled = False
            dlCzyMagazyny.Enabled = False
            dlCzyEksport.Enabled = False

            tbGrupy.Enabled = False
            bUpdateGrupa.Visible = False
        End If

    End Sub


#End Region

#Region "Ustawienia dostepnych przyciskow"

    Protected Sub dlCzyZamowienia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlCzyZamowienia.SelectedIndexChanged
        UstawDlZamowienia()
    End Sub

    ''' <summary>
    ''' When orders are set to "NIE", both dependent dropdowns are forced to index 1 and disabled,
    ''' so they cannot contradict the parent setting. Any other choice only enables them again and
    ''' keeps their current selection.
    ''' </summary>
    Private Sub UstawDlZamowienia()
        If dlCzyZamowienia.SelectedItem.Text = "NIE" Then
            dlCzyWszystkieZam.SelectedIndex = 1
            dlCzyWszystkieZam.Enabled = False
            dlCzyStanRealizacji.SelectedIndex = 1
            dlCzyStanRealizacji.Enabled = False
        Else
            dlCzyWszystkieZam.Enabled = True
            dlCzyStanRealizacji.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen group's settings, then applies the dependency rules only while the update
    ''' or add button is visible, so that in read-only mode the loaded values are left as they are.
    ''' </summary>
    Private Sub dlGrupa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlGrupa.SelectedIndexChanged

        ZaladujUstawieniaGrupy()

        If bUpdateGrupa.Visible = True Or bDodajGrupe.Visible = True Then
            UstawDlZamowienia()
            UstawDlFaktury()
            UstawDlRozrachunki()
        End If
        ' The name box mirrors the selected group's text, ready for editing or saving.
        tbGrupy.Text = dlGrupa.SelectedItem.Text
    End Sub

#End Region

#Region "Ustawiania opcji wyszukiwania"
    ''' <summary>
    ''' Returns the whole configuration table unfiltered, and the caller picks rows out of it.
    ''' </summary>
    Private Function OdczytajUstawieniaFiltrow() As DataTable
        Dim Sql_cmd_filtry As New SqlCommand("SH_SelectKonfigurator", Conn)
        Sql_cmd_filtry.CommandType = CommandType.StoredProcedure
        Dim myAdapt As New SqlDataAdapter()
        myAdapt.SelectCommand = Sql_cmd_filtry

        Dim DT As New DataTable()
        Try
            Conn.Open()
            myAdapt.Fill(DT)
        Finally
            myAdapt.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return DT
    End Function

    ''' <summary>
    ''' Writes one configuration value by its record id. There is no Catch, so errors propagate to
    ''' the caller after Finally closes Conn.
    ''' </summary>
    Private Sub ZapiszUstawieniaFiltrow(ByVal idZapisu As Decimal, ByVal wartosc As String)
        Dim Sql_cmd_filtr As New SqlCommand("SH_UpdateKonfigurator", Conn)
        Sql_cmd_filtr.CommandType = CommandType.StoredProcedure

        Dim Sql_id_zapisu As New SqlParameter("@id_zapisu", SqlDbType.Decimal, 10)
        Sql_id_zapisu.Value = idZapisu
        Sql_cmd_filtr.Parameters.Add(Sql_id_zapisu)

        Dim Sql_wartosc As New SqlParameter("@wartosc", SqlDbType.VarChar, 50)
        Sql_wartosc.Value = wartosc
        Sql_cmd_filtr.Parameters.Add(Sql_wartosc)

        Try
            Conn.Open()
            Sql_cmd_filtr.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

#End Region

#Region "Page Controls"

#End Region

End Class
