' Reads and writes settings through stored procedures on the shared Conn connection. The settings
' covered are client-group options, a new permission group, an editable grid of search fields, and
' a shipping-cost service record. Each data method opens Conn itself and closes it in a Finally,
' so Conn must be closed when each one starts and calls cannot overlap. The client-group flow runs
' in this order: fill dlGrupyKlientow, load the selected group's settings row into the controls,
' then send the edited values back while SH_JobStop/SH_JobStart bracket the update. The insert and
' update procedures report failure through the @komunikat output: DBNull counts as success, and
' the wrappers then return "", otherwise the message text.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class Definicje
    Inherits System.Web.UI.Page



    ''' <summary>
    ''' Appends one item per row of SH_SelectGrupyKlientow, taking the text from nazwa_grupy_klienta
    ''' and the value from id_grupy_klienta. Items are only ever added, so the list must start empty
    ''' for each new item's index to equal the counter i.
    ''' </summary>
    Protected Sub OdczytajGrupyKlientow()

        Dim cmd As New SqlCommand("SH_SelectGrupyKlientow", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim reader As SqlDataReader = Nothing

        Try

            Conn.Open()
            reader = cmd.ExecuteReader()

            ' i tracks the index of the item just added, e.g. after two rows the third item lands
            ' at index 2 and gets its id there.
            Dim i As Integer = 0
            While reader.Read

                Dim id As Integer = reader.Item("id_grupy_klienta")
                Dim nazwa As String = reader.Item("nazwa_grupy_klienta")

                Me.dlGrupyKlientow.Items.Add(nazwa)

                ' ListItem.Value is a String, so the Integer id converts implicitly, e.g. 7
                ' becomes "7", the form later read back by SelectedValue.
                Me.dlGrupyKlientow.Items(i).Value = id

                i = i + 1
            End While
            Me.dlGrupyKlientow.DataBind()

        Finally

            ' The reader is closed before the connection, and both guards let this Finally run
            ' cleanly even when Open or ExecuteReader threw first.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If

            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Copies the first row of the selected group's settings into the five controls. An empty
    ''' result throws on Rows(0). Each stored flag must equal one of its dropdown's item values,
    ''' because assigning an unknown SelectedValue raises an exception.
    ''' </summary>
    Private Sub ZaladujUstawieniaGrupyKlientow()

        Dim dt As DataTable = OdczytajUstawieniaGrupyKlientow()

        Me.dlCzyRabaty.SelectedValue = dt.Rows(0)("czy_rabaty")
        Me.dlCzyGrupyCen.SelectedValue = dt.Rows(0)("czy_grupy_cen")

        Me.dlPokazRabaty.SelectedValue = dt.Rows(0)("czy_pokazywac_rabat")
        Me.dlBlokadaSprzedazy.SelectedValue = dt.Rows(0)("czy_blokada_sprzedazy")
        ' A DBNull termin_real_zam cannot convert implicitly to String and would throw here.
        Me.tbTerminRealizacji.Text = dt.Rows(0)("termin_real_zam")

    End Sub

    ''' <summary>
    ''' Fetches the settings of the group currently selected in dlGrupyKlientow from
    ''' SH_SelectUstawieniaDlaGrupyKlienta as a DataTable, which ZaladujUstawieniaGrupyKlientow then
    ''' reads row 0 of.
    ''' </summary>
    Private Function OdczytajUstawieniaGrupyKlientow() As DataTable

        Dim da As New SqlDataAdapter()

        With Me

            Dim cmd As New SqlCommand("SH_SelectUstawieniaDlaGrupyKlienta", Conn)
            cmd.CommandType = CommandType.StoredProcedure

            da.SelectCommand = cmd

            ' The selected value is a string sent to a Decimal parameter and is converted only
            ' when the command runs, so "" from an empty selection makes execution fail.
            Dim tIdGrKl As New SqlParameter("@id_grupy_klienta", SqlDbType.Decimal, 14)
            tIdGrKl.Value = Me.dlGrupyKlientow.SelectedValue
            cmd.Parameters.Add(tIdGrKl)

            Dim dt As New DataTable
            Try
                Conn.Open()
                ' Conn is opened explicitly, so Fill leaves it open and the Finally must close it.
                da.Fill(dt)
            Finally
                da.Dispose()
                If Conn.State = ConnectionState.Open Then
                    Conn.Close()
                End If
            End Try

            Return dt

        End With

    End Function

    ''' <summary>
    ''' Clears messages and reloads the chosen group's settings into the controls.
    ''' UstawDlPokazRabaty runs after that load, but only while the add or update button is visible.
    ''' Finally, the group name is copied into tbGrupyKlientow, where UaktualnijGrupeKlientow later
    ''' reads the new name.
    ''' </summary>
    Private Sub dlGrupyKlientow_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dlGrupyKlientow.SelectedIndexChanged

        CzyscKomunikatyGrupyKlientow()

        Call ZaladujUstawieniaGrupyKlientow()

        If bUpdateGrupyKlientow.Visible = True Or bDodajGrupyKlientow.Visible = True Then

            Call UstawDlPokazRabaty()

        End If

        ' SelectedItem is used without a check, which relies on this event only firing once an
        ' item is selected.
        Me.tbGrupyKlientow.Text = dlGrupyKlientow.SelectedItem.Text

    End Sub

    ''' <summary>
    ''' Adds a group only when the trimmed name is non-blank. A "" result means success, and the add
    ''' button is then hidden and every input disabled, leaving the form read-only for the entry
    ''' just saved.
    ''' </summary>
    Private Sub bDodajGrupeKlientow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bDodajGrupyKlientow.Click

        CzyscKomunikatyGrupyKlientow()

        If tbGrupyKlientow.Text.Trim <> "" Then

            Dim czy_nie_bylo_bledu As String = DodajGrupeKlientow()

            If czy_nie_bylo_bledu = "" Then
                bDodajGrupyKlientow.Visible = False
                tbGrupyKlientow.Enabled = False
                dlCzyRabaty.Enabled = False
                dlBlokadaSprzedazy.Enabled = False
                dlPokazRabaty.Enabled = False
                dlCzyGrupyCen.Enabled = False
                tbTerminRealizacji.Enabled = False
            End If

        End If

    End Sub

    Private Function DodajGrupeUprawnien() As String

        Dim cmd As New SqlCommand("SH_InsertGrupaUprawnien", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim tNazwaGrupy As New SqlParameter("@nazwa_grupy", SqlDbType.VarChar, 50)
        ' The name is sent untrimmed, while the list item added below uses the trimmed text, e.g.
        ' " Kadry " is sent as is but listed as "Kadry".
        tNazwaGrupy.Value = Me.tbGrupy.Text
        cmd.Parameters.Add(tNazwaGrupy)

        Dim tKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        tKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tKomunikat)

        Dim tIdGrupy As New SqlParameter("@id_grupy", SqlDbType.Decimal, 14)
        tIdGrupy.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tIdGrupy)

        Dim tCzyMagazyny As New SqlParameter("@czy_magazyny", SqlDbType.Char, 3)
        tCzyMagazyny.Value = Me.dlCzyMagazyny.SelectedValue
        cmd.Parameters.Add(tCzyMagazyny)

        Dim tCzyRaport As New SqlParameter("@czy_stany", SqlDbType.Char, 3)
        tCzyRaport.Value = Me.dlCzyStany.SelectedValue
        cmd.Parameters.Add(tCzyRaport)

        Dim tCzyZam As New SqlParameter("@czy_zamowienia", SqlDbType.Char, 3)
        tCzyZam.Value = Me.dlCzyZamowienia.SelectedValue
        cmd.Parameters.Add(tCzyZam)

        Dim tCzyWszZam As New SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.Char, 3)
        tCzyWszZam.Value = Me.dlCzyWszystkieZam.SelectedValue
        cmd.Parameters.Add(tCzyWszZam)

        Dim tStanRealizacji As New SqlParameter("@czy_stan_realizacji", SqlDbType.Char, 3)
        tStanRealizacji.Value = Me.dlCzyStanRealizacji.SelectedValue
        cmd.Parameters.Add(tStanRealizacji)

        Dim tCzyFaktury As New SqlParameter("@czy_faktury", SqlDbType.Char, 3)
        tCzyFaktury.Value = Me.dlCzyFaktury.SelectedValue
        cmd.Parameters.Add(tCzyFaktury)

        Dim tCzyRozrachunki As New SqlParameter("@czy_rozrachunki", SqlDbType.Char, 3)
        tCzyRozrachunki.Value = Me.dlCzyRozrachunki.SelectedValue
        cmd.Parameters.Add(tCzyRozrachunki)

        Dim tCzyMailing As New SqlParameter("@czy_mailing", SqlDbType.Char, 3)
        ' @czy_mailing is fixed at "NIE" and does not come from any control.
        tCzyMailing.Value = "NIE"
        cmd.Parameters.Add(tCzyMailing)

        Dim tCzyZablokowany As New SqlParameter("@czy_zablokowany", SqlDbType.Char, 3)
        tCzyZablokowany.Value = Me.dlCzyZablokowany.SelectedValue
        cmd.Parameters.Add(tCzyZablokowany)

        Dim tCzyCeny As New SqlParameter("@czy_ceny", SqlDbType.Char, 3)
        tCzyCeny.Value = Me.dlCzyCeny.SelectedValue
        cmd.Parameters.Add(tCzyCeny)

        Dim tCzyWz As New SqlParameter("@czy_wz", SqlDbType.Char, 3)
        tCzyWz.Value = Me.dlCzyWz.SelectedValue
        cmd.Parameters.Add(tCzyWz)

        Dim tCzyEksport As New SqlParameter("@czy_eksport_txt", SqlDbType.Char, 3)
        tCzyEksport.Value = Me.dlCzyEksport.SelectedValue
        cmd.Parameters.Add(tCzyEksport)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

            ' Because this sits in the Finally, it also runs when ExecuteNonQuery throws, and that
            ' exception still propagates after the label is set.
            If IsDBNull(tKomunikat.Value) Then
                lBladGrupy.Text = "Dodano grupę uprawnień"
                ' The Decimal id becomes the item's string value, e.g. 15 gives "15", and
                ' selecting that value moves dlGrupa to the new group.
                dlGrupa.Items.Add(New ListItem(tbGrupy.Text.Trim, CType(tIdGrupy.Value, String)))
                dlGrupa.SelectedValue = CType(tIdGrupy.Value, String)
            Else
                lBladGrupy.Text = CType(tKomunikat.Value, String)
            End If


        End Try

        ' Repeats the DBNull test so the caller gets "" for success and the message text
        ' otherwise.
        Dim czyBlad As String
        If IsDBNull(tKomunikat.Value) Then
            czyBlad = ""
        Else
            czyBlad = CType(tKomunikat.Value, String)
        End If
        Return (czyBlad)

    End Function

    ''' <summary>
    ''' Runs the update only when CzyTrwaReplikacja is False, otherwise it shows a message.
    ''' SH_JobStop is called before the update, and the Finally calls SH_JobStart so the job is
    ''' restarted even if the update throws. On success the update button is hidden and the edited
    ''' fields are disabled.
    ''' </summary>
    Private Sub bUpdateGrupyKlientow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bUpdateGrupyKlientow.Click

        CzyscKomunikatyGrupyKlientow()

        If CzyTrwaReplikacja = False Then

            ' JobStop is outside the Try, so if it throws, JobStart is not called and the update
            ' does not run.
            JobStop()

            Try
            Dim czy_nie_bylo_bledu As String = UaktualnijGrupeKlientow()

            If czy_nie_bylo_bledu = "" Then
                bUpdateGrupyKlientow.Visible = False
                tbGrupyKlientow.Enabled = False
                dlCzyRabaty.Enabled = False
                dlPokazRabaty.Enabled = False
                dlCzyGrupyCen.Enabled = False
                dlBlokadaSprzedazy.Enabled = False
            End If

            Finally
            JobStart()
            End Try

        Else : lBladGrupyKlientow.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."

        End If


    End Sub

    ''' <summary>
    ''' Executes the parameterless SH_JobStart, opening and closing Conn itself. It is paired with
    ''' JobStop around the client-group update.
    ''' </summary>
    Protected Sub JobStart()

        Dim cmd As New SqlCommand("SH_JobStart", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Executes the parameterless SH_JobStop, the counterpart called before
    ''' UaktualnijGrupeKlientow, opening and closing Conn itself.
    ''' </summary>
    Protected Sub JobStop()

        Dim cmd As New SqlCommand("SH_JobStop", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Saves the edited name and flags of the group selected in dlGrupyKlientow through
    ''' SH_UpdateGrupaKlienta. On success it renames the selected list item in place, so the
    ''' dropdown matches without a reload. It returns "" or the procedure's message.
    ''' </summary>
    Private Function UaktualnijGrupeKlientow() As String

        Dim cmd As New SqlCommand("SH_UpdateGrupaKlienta", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim tNazwaGrupyKlientow As New SqlParameter("@nazwa_grupy_klienta", SqlDbType.VarChar, 50)
        tNazwaGrupyKlientow.Value = tbGrupyKlientow.Text
        cmd.Parameters.Add(tNazwaGrupyKlientow)

        Dim tKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        tKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tKomunikat)

        Dim tIdGrupyKlientow As New SqlParameter("@id_grupy_klienta", SqlDbType.Decimal, 14)
        tIdGrupyKlientow.Value = dlGrupyKlientow.SelectedValue
        cmd.Parameters.Add(tIdGrupyKlientow)

        Dim tCzyGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)
        tCzyGrupyCen.Value = Me.dlCzyGrupyCen.SelectedValue
        cmd.Parameters.Add(tCzyGrupyCen)

        Dim tCzyRabaty As New SqlParameter("@czy_rabaty", SqlDbType.Char, 3)
        tCzyRabaty.Value = Me.dlCzyRabaty.SelectedValue
        cmd.Parameters.Add(tCzyRabaty)

        ' The trimmed text goes to an Int parameter and is converted at execution, so blank
        ' becomes 0, "14" becomes 14, and non-numeric text makes the command fail.
        Dim tTerminRealZam As New SqlParameter("@termin_real_zam", SqlDbType.Int, 14)
        If tbTerminRealizacji.Text.Trim() <> "" Then
            tTerminRealZam.Value = tbTerminRealizacji.Text.Trim
        Else
            tTerminRealZam.Value = 0
        End If
        cmd.Parameters.Add(tTerminRealZam)

        Dim tCzyPokRabaty As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.Char, 3)
        tCzyPokRabaty.Value = Me.dlPokazRabaty.SelectedValue
        cmd.Parameters.Add(tCzyPokRabaty)

        Dim tBlokadaSprzedazy As New SqlParameter("@czy_blokada_sprzedazy", SqlDbType.Char, 3)
        tBlokadaSprzedazy.Value = Me.dlBlokadaSprzedazy.SelectedValue
        cmd.Parameters.Add(tBlokadaSprzedazy)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

            ' As in DodajGrupeUprawnien, this runs in the Finally, so the label is set even when
            ' execution throws.
            If IsDBNull(tKomunikat.Value) Then
                lBladGrupyKlientow.Text = "Grupa klientów została zaktualizowana"
                Me.dlGrupyKlientow.SelectedItem.Text = Me.tbGrupyKlientow.Text
            Else
                lBladGrupyKlientow.Text = CType(tKomunikat.Value, String)
            End If


        End Try

        Dim czyBlad As String
        If IsDBNull(tKomunikat.Value) Then
            czyBlad = ""
        Else
            czyBlad = CType(tKomunikat.Value, String)
        End If
        Return (czyBlad)

    End Function

    ''' <summary>
    ''' Returns every search field from SH_SelectPolaWyszukiwania. Each grid handler calls it afresh
    ''' before DataBind rather than reusing earlier data.
    ''' </summary>
    Private Function OdczytPol() As DataTable

        Dim cmd As New SqlCommand("SH_SelectPolaWyszukiwania", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim daZam As New SqlDataAdapter()
        daZam.SelectCommand = cmd

        Dim dt As New DataTable
        Try
            Conn.Open()
            daZam.Fill(dt)
        Finally
            daZam.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return (dt)

    End Function

    ''' <summary>
    ''' Leaves edit mode with EditIndex -1 and rebinds, since a manually bound GridView keeps no
    ''' DataSource across postbacks.
    ''' </summary>
    Private Sub gvWyszukiwanie_RowCancelingEdit(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCancelEditEventArgs) Handles gvWyszukiwanie.RowCancelingEdit

        lInfo2.Text = "Zmiany zostały anulowane."

        gvWyszukiwanie.EditIndex = -1
        gvWyszukiwanie.DataSource = OdczytPol()
        gvWyszukiwanie.DataBind()

    End Sub

    ''' <summary>
    ''' For the "Edytuj" command, CommandArgument holds the row index, e.g. "2" selects Rows(2) and
    ''' DataKeys(2). The row's RowState is then set to Edit without a rebind.
    ''' </summary>
    Private Sub gvWyszukiwanie_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvWyszukiwanie.RowCommand

        If e.CommandName = "Edytuj" Then

            Dim row As Integer = Convert.ToInt32(e.CommandArgument)
            Dim identyfikator As Integer
            Dim wiersz As GridViewRow = gvWyszukiwanie.Rows(row)
            identyfikator = Convert.ToInt32(gvWyszukiwanie.DataKeys(row).Value)

            wiersz.RowState = DataControlRowState.Edit

        End If

    End Sub

    ''' <summary>
    ''' Puts the requested row into edit mode and rebinds, so RowDataBound sees that row with the
    ''' Edit state and renders its editable controls.
    ''' </summary>
    Private Sub gvWyszukiwanie_Editing(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewEditEventArgs) Handles gvWyszukiwanie.RowEditing

        lInfo2.Text = ""

        gvWyszukiwanie.EditIndex = e.NewEditIndex
        gvWyszukiwanie.DataSource = OdczytPol()
        gvWyszukiwanie.DataBind()

    End Sub

    ''' <summary>
    ''' For each data row, sets the four checkboxes and the two name controls from the row's data
    ''' keys. A row in edit mode gets enabled inputs and a text box; every other row gets disabled
    ''' checkboxes and a label.
    ''' </summary>
    Private Sub gvWyszukiwanie_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvWyszukiwanie.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            ' The grid's DataKeyNames must include ID_POLA, CZY_UDOSTEPNIAC, CZY_POKAZYWAC_OKNO,
            ' CZY_POKAZYWAC_LISTA, CZY_EKSPORT_TXT, NAZWA_POLA_MAG and NAZWA_POLA_TORRAVAN, because
            ' every value here is read from DataKeys and not from the bound cells.
            Dim idPola As Object = Klucze(gvWyszukiwanie, e.Row).Item("ID_POLA")

            ' idPola is an Object, so this is a late-bound numeric comparison. For field id 1 the
            ' tenth cell (index 9) is hidden.
            If idPola = 1 Then
                e.Row.Cells(9).Visible = False
            End If

            Dim cb1 As CheckBox = CType(e.Row.FindControl("cbUdostepnianie"), CheckBox)
            Dim cb2 As CheckBox = CType(e.Row.FindControl("cbPokazywanieOkno"), CheckBox)
            Dim cb3 As CheckBox = CType(e.Row.FindControl("cbPokazywanieLista"), CheckBox)
            Dim cb4 As CheckBox = CType(e.Row.FindControl("cbEksportTxt"), CheckBox)

            Dim id_cb1 As Decimal = CType(Klucze(gvWyszukiwanie, e.Row).Item("CZY_UDOSTEPNIAC"), Decimal)
            Dim id_cb2 As Decimal = CType(Klucze(gvWyszukiwanie, e.Row).Item("CZY_POKAZYWAC_OKNO"), Decimal)
            Dim id_cb3 As Decimal = CType(Klucze(gvWyszukiwanie, e.Row).Item("CZY_POKAZYWAC_LISTA"), Decimal)
            Dim id_cb4 As Decimal = CType(Klucze(gvWyszukiwanie, e.Row).Item("CZY_EKSPORT_TXT"), Decimal)

            Dim lNazwaMag As Label = CType(e.Row.FindControl("lNazwaMag"), Label)
            lNazwaMag.Text = Klucze(gvWyszukiwanie, e.Row).Item("NAZWA_POLA_MAG").ToString()

            ' RowState is a flag set, and an edited row at an alternating index carries Alternate
            ' Or Edit, so both combinations count as editing, e.g. editing row 1.
            If (e.Row.RowState = (DataControlRowState.Alternate Or DataControlRowState.Edit)) Or e.Row.RowState = DataControlRowState.Edit Then

                Dim ibOk As ImageButton = CType(e.Row.FindControl("ibOK"), ImageButton)
                Dim ibCancel As ImageButton = CType(e.Row.FindControl("ibCancel"), ImageButton)
                ' Clicking OK or Cancel on the edit row scrolls the element with id divInfo into
                ' view in the browser.
                ibOk.Attributes.Add("onclick", "window.document.getElementById('divInfo').scrollIntoView(true);")
                ibCancel.Attributes.Add("onclick", "window.document.getElementById('divInfo').scrollIntoView(true);")

                cb1.Enabled = True
                ' For field id 4, the window and list checkboxes ignore the data keys. Both are
                ' checked only when Param(34) is "TAK" and Param(36) is non-zero, and cb2 to cb4
                ' are all locked.
                If idPola = 4 Then
                    If Param(34) = "TAK" Then
                        If Param(36) = 0 Then
                            cb2.Checked = False
                            cb3.Checked = False
                        Else
                            cb2.Checked = True
                            cb3.Checked = True
                        End If
                    Else
                        cb2.Checked = False
                        cb3.Checked = False
                    End If
                    cb2.Enabled = False
                    cb3.Enabled = False
                    cb4.Enabled = False
                Else
                    cb2.Enabled = True
                    cb3.Enabled = True
                    cb4.Enabled = True
                End If

                Dim tbNazwaTorravan As TextBox = CType(e.Row.FindControl("tbNazwaTorravan"), TextBox)
                Dim nazwaTorravan As String = Klucze(gvWyszukiwanie, e.Row).Item("NAZWA_POLA_TORRAVAN").ToString()
                ' The literal text "NULL" is shown as empty. A DBNull key already gives "" through
                ' ToString.
                If nazwaTorravan = "NULL" Then
                    tbNazwaTorravan.Text = ""
                Else
                    tbNazwaTorravan.Text = nazwaTorravan
                End If

                If id_cb1 = 1 Then
                    cb1.Checked = True
                Else : cb1.Checked = False
                End If

                ' Skipped for field 4 so the Param-based values set above are not overwritten by
                ' the data keys.
                If idPola <> 4 Then
                If id_cb2 = 1 Then
                    cb2.Checked = True
                Else : cb2.Checked = False
                End If

                If id_cb3 = 1 Then
                    cb3.Checked = True
                Else : cb3.Checked = False
                End If
                End If

                If id_cb4 = 1 Then
                    cb4.Checked = True
                Else : cb4.Checked = False
                End If


            Else

                ' In a row not being edited, the name is shown in a label and every checkbox
                ' mirrors its 1/0 data key but stays disabled.
                Dim lNazwaTorravan As Label = CType(e.Row.FindControl("lNazwaTorravan"), Label)
                Dim nazwaTorravan As String = Klucze(gvWyszukiwanie, e.Row).Item("NAZWA_POLA_TORRAVAN").ToString()
                If nazwaTorravan = "NULL" Then
                    lNazwaTorravan.Text = ""
                Else
                    lNazwaTorravan.Text = nazwaTorravan
                End If

                If id_cb1 = 1 Then
                    cb1.Checked = True
                Else : cb1.Checked = False
                End If
                cb1.Enabled = False

                If id_cb2 = 1 Then
                    cb2.Checked = True
                Else : cb2.Checked = False
                End If
                cb2.Enabled = False

                If id_cb3 = 1 Then
                    cb3.Checked = True
                Else : cb3.Checked = False
                End If
                cb3.Enabled = False

                If id_cb4 = 1 Then
                    cb4.Checked = True
                Else : cb4.Checked = False
                End If
                cb4.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads the edit row's controls by fixed cell index and converts each checked state to 1 or 0.
    ''' It then saves through ZapiszPoleWyszukiwania and shows the returned message or a success
    ''' note. Whether or not the save succeeded, it then leaves edit mode and rebinds from the
    ''' database.
    ''' </summary>
    Private Sub gvWyszukiwanie_RowUpdating(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewUpdateEventArgs) Handles gvWyszukiwanie.RowUpdating

        Dim btnAccept As String = gvWyszukiwanie.Rows(e.RowIndex).Cells(0).Controls(0).ToString()
        ' The cell indexes 2 to 6 must match the column positions of these template controls in
        ' the grid markup.
        Dim cb1 As CheckBox = CType(gvWyszukiwanie.Rows(e.RowIndex).Cells(3).FindControl("cbUdostepnianie"), CheckBox)
        Dim cb2 As CheckBox = CType(gvWyszukiwanie.Rows(e.RowIndex).Cells(4).FindControl("cbPokazywanieOkno"), CheckBox)
        Dim cb3 As CheckBox = CType(gvWyszukiwanie.Rows(e.RowIndex).Cells(5).FindControl("cbPokazywanieLista"), CheckBox)
        Dim cb4 As CheckBox = CType(gvWyszukiwanie.Rows(e.RowIndex).Cells(6).FindControl("cbEksportTxt"), CheckBox)
        Dim tbNazwaTorravan As TextBox = CType(gvWyszukiwanie.Rows(e.RowIndex).Cells(2).FindControl("tbNazwaTorravan"), TextBox)

        ' The field id comes from DataKeys, not from a cell, so it depends on ID_POLA being listed
        ' among the grid's key names.
        Dim idPola As Decimal = CType(gvWyszukiwanie.DataKeys(e.RowIndex).Item("ID_POLA"), Decimal)

        ' IIf returns an Object, hence the CType to Short; a checked box sends 1 and an unchecked
        ' one 0.
        Dim uwagi As String = ZapiszPoleWyszukiwania( _
        idPola, tbNazwaTorravan.Text, CType(IIf(cb1.Checked, 1, 0), Short), _
        CType(IIf(cb2.Checked, 1, 0), Short), CType(IIf(cb3.Checked, 1, 0), Short), CType(IIf(cb4.Checked, 1, 0), Short))

        If uwagi <> "" Then
            lInfo2.Text = uwagi
        Else
            ' Data.CzyLinki is reset to Nothing only after a save that returned no message.
            Data.CzyLinki = Nothing
            lInfo2.Text = "Zmiany zostały zapisane."
        End If

        gvWyszukiwanie.EditIndex = -1
        gvWyszukiwanie.DataSource = OdczytPol()
        gvWyszukiwanie.DataBind()

    End Sub

    Private Function ZapiszPoleWyszukiwania(ByVal idPola As Decimal, ByVal nazwaTorravan As String, _
    ByVal cb1 As Short, ByVal cb2 As Short, ByVal cb3 As Short, ByVal cb4 As Short) As String

        Dim cmd As New SqlCommand("SH_UpdatePoleWyszukiwania", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim tidPola As New SqlParameter("@id_pola", SqlDbType.Decimal, 9)
        tidPola.Value = idPola
        cmd.Parameters.Add(tidPola)

        Dim tNazwaTorravan As New SqlParameter("@nazwa_pola_torravan", SqlDbType.VarChar, 50)
        tNazwaTorravan.Value = nazwaTorravan
        cmd.Parameters.Add(tNazwaTorravan)

        Dim tCbUdostepnianie As New SqlParameter("@czy_udostepniac", SqlDbType.TinyInt, 1)
        tCbUdostepnianie.Value = cb1
        cmd.Parameters.Add(tCbUdostepnianie)

        Dim tCbPokazywanieOkno As New SqlParameter("@czy_pokazywac_okno", SqlDbType.TinyInt, 1)
        tCbPokazywanieOkno.Value = cb2
        cmd.Parameters.Add(tCbPokazywanieOkno)

        Dim tCbPokazywanieLista As New SqlParameter("@czy_pokazywac_lista", SqlDbType.TinyInt, 1)
        tCbPokazywanieLista.Value = cb3
        cmd.Parameters.Add(tCbPokazywanieLista)

        Dim tCbEksportTxt As New SqlParameter("@czy_eksport_txt", SqlDbType.TinyInt, 1)
        tCbEksportTxt.Value = cb4
        cmd.Parameters.Add(tCbEksportTxt)

        Dim tKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        tKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tKomunikat)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Dim czyBlad As String
        If IsDBNull(tKomunikat.Value) Then
            czyBlad = ""
        ElseIf tKomunikat.Value = "" Then
            czyBlad = ""
        Else : czyBlad = CType(tKomunikat.Value, String)
        End If

        Return (czyBlad)

    End Function

    ''' <summary>
    ''' Each change of the discount dropdown re-runs UstawDlPokazRabaty.
    ''' </summary>
    Private Sub dlCzyRabaty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlCzyRabaty.SelectedIndexChanged

        Call UstawDlPokazRabaty()

    End Sub

    Protected Function SQLOdczytajKartotekeDostawy() As ArrayList

        Dim cmd As New SqlCommand("SH_SelectKartKosztWysMag", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim tIdUslugi As New SqlParameter("@id_uslugi", SqlDbType.Decimal, 12)
        tIdUslugi.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tIdUslugi)

        Dim tNazwaUslugi As New SqlParameter("@nazwa_uslugi", SqlDbType.VarChar, 50)
        tNazwaUslugi.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tNazwaUslugi)

        Dim tKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        tKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tKomunikat)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        If IsDBNull(tIdUslugi.Value) Then
            Dim arr As New ArrayList
            arr.Add(tKomunikat.Value)
            ' This returns a new ArrayList built from arr, holding the same single message item.
            Return New ArrayList(arr)
        Else
            Dim arr As New ArrayList
            arr.Add(tIdUslugi.Value)
            arr.Add(tNazwaUslugi.Value)
            arr.Add(tKomunikat.Value)
            Return arr
        End If

    End Function

End Class
