
Partial Public Class Definicje

#Region "Komunikaty"

    ''' <summary>
    ''' Each of the three clear methods empties only the labels of its own section, so a message
    ''' left from an earlier postback disappears when any button of that section is used.
    ''' </summary>
    Private Sub CzyscKomunikatyDostawy()
        lInfoDostawy.Text = ""
        lBlad.Text = ""
    End Sub

    Private Sub CzyscKomunikatyGrupy()
        lBladGrupy.Text = ""
    End Sub

    Private Sub CzyscKomunikatyGrupyKlientow()
        lBladGrupyKlientow.Text = ""
    End Sub

#End Region

#Region "Grupa dla uzytkownika"

    ''' <summary>
    ''' Loads the selected permission group's settings into its lists. Each value must be an item
    ''' of its list (TAK or NIE).
    ''' </summary>
    Private Sub ZaladujUstawieniaGrupy()
        ' Only the first row of the procedure's result is read, and it fills the same eleven lists
        ' that UstawEdycjeGrupy locks and unlocks.
        Dim cmd As New SqlCommand("SH_SelectUprawnieniaDlaGrupy", Conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim da As New SqlDataAdapter()
        da.SelectCommand = cmd

        Dim tIdGrupy As New SqlParameter("@id_grupy", SqlDbType.Decimal, 14)
        ' The list's selected value is a string; it is converted to the Decimal parameter type
        ' when the command runs.
        tIdGrupy.Value = dlGrupa.SelectedValue
        cmd.Parameters.Add(tIdGrupy)

        Dim dt As New DataTable
        ' The connection is opened just for the fill and closed in Finally even if Fill throws,
        ' because the other methods call Conn.Open again and opening an already open SqlConnection
        ' throws.
        Try
            Conn.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' With no row, every list keeps the value it already shows, for example the previously
        ' loaded group's settings.
        If dt.Rows.Count = 0 Then Exit Sub
        dlCzyMagazyny.SelectedValue = dt.Rows(0)("CZY_MAGAZYNY")
        dlCzyStany.SelectedValue = dt.Rows(0)("CZY_STANY")
        dlCzyZamowienia.SelectedValue = dt.Rows(0)("CZY_ZAMOWIENIA")
        dlCzyWszystkieZam.SelectedValue = dt.Rows(0)("CZY_WSZYSTKIE_ZAMOWIENIA")
        dlCzyStanRealizacji.SelectedValue = dt.Rows(0)("CZY_STAN_REALIZACJI")
        dlCzyFaktury.SelectedValue = dt.Rows(0)("CZY_FAKTURY")
        dlCzyRozrachunki.SelectedValue = dt.Rows(0)("CZY_ROZRACHUNKI")
        dlCzyZablokowany.SelectedValue = dt.Rows(0)("CZY_ZABLOKOWANY")
        dlCzyCeny.SelectedValue = dt.Rows(0)("CZY_CENY")
        dlCzyWz.SelectedValue = dt.Rows(0)("CZY_WZ")
        dlCzyEksport.SelectedValue = dt.Rows(0)("CZY_EXPORT_TXT")
    End Sub

    ''' <summary>
    ''' Same parameters as DodajGrupeUprawnien, with the selected group's id as input. Returns ""
    ''' on success, otherwise the procedure's message.
    ''' </summary>
    Private Function UaktualnijGrupeUprawnien() As String

        Dim cmd As New SqlCommand("SH_UpdateGrupaUprawnien", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim tNazwaGrupy As New SqlParameter("@nazwa_grupy", SqlDbType.VarChar, 50)
        tNazwaGrupy.Value = Me.tbGrupy.Text
        cmd.Parameters.Add(tNazwaGrupy)

        ' The procedure leaves @komunikat as DBNull on success; both the label text and the
        ' returned string are decided by that test.
        Dim tKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        tKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tKomunikat)

        Dim tIdGrupy As New SqlParameter("@id_grupy", SqlDbType.Decimal, 14)
        tIdGrupy.Value = Me.dlGrupa.SelectedValue
        cmd.Parameters.Add(tIdGrupy)

        ' Each flag is Char(3), which fits the TAK and NIE values of the lists.
        cmd.Parameters.Add(New SqlParameter("@czy_magazyny", SqlDbType.Char, 3)).Value = Me.dlCzyMagazyny.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_stany", SqlDbType.Char, 3)).Value = Me.dlCzyStany.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_zamowienia", SqlDbType.Char, 3)).Value = Me.dlCzyZamowienia.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.Char, 3)).Value = Me.dlCzyWszystkieZam.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_stan_realizacji", SqlDbType.Char, 3)).Value = Me.dlCzyStanRealizacji.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_faktury", SqlDbType.Char, 3)).Value = Me.dlCzyFaktury.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_rozrachunki", SqlDbType.Char, 3)).Value = Me.dlCzyRozrachunki.SelectedValue
        ' As in DodajGrupeUprawnien: there is no control for mailing on this page.
        cmd.Parameters.Add(New SqlParameter("@czy_mailing", SqlDbType.Char, 3)).Value = "NIE"
        cmd.Parameters.Add(New SqlParameter("@czy_zablokowany", SqlDbType.Char, 3)).Value = Me.dlCzyZablokowany.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_ceny", SqlDbType.Char, 3)).Value = Me.dlCzyCeny.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_wz", SqlDbType.Char, 3)).Value = Me.dlCzyWz.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_eksport_txt", SqlDbType.Char, 3)).Value = Me.dlCzyEksport.SelectedValue

        ' The label is set inside Finally, so it is written even when ExecuteNonQuery throws; the
        ' exception still propagates after that.
        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

            If IsDBNull(tKomunikat.Value) Then
                lBladGrupy.Text = "Grupa uprawnień została zaktualizowana"
                ' Renamed in place, as UaktualnijGrupeKlientow does for client groups.
                Me.dlGrupa.SelectedItem.Text = Me.tbGrupy.Text
            Else
                lBladGrupy.Text = CType(tKomunikat.Value, String)
            End If
        End Try

        ' The return value repeats the same DBNull test as the label, so callers can check for ""
        ' without reading the label.
        If IsDBNull(tKomunikat.Value) Then
            Return ""
        Else
            Return CType(tKomunikat.Value, String)
        End If

    End Function

#End Region

#Region "Ustawienia dostepnych przyciskow"

    ''' <summary>
    ''' Invoices are hidden when prices are (see Main.Master), so "NIE" for prices forces and locks
    ''' the invoice list.
    ''' </summary>
    Private Sub UstawDlFaktury()
        ' The item's text is compared, not its value, and index 1 must be the NIE item for the
        ' forced choice to match the lock.
        If dlCzyCeny.SelectedItem.Text = "NIE" Then
            dlCzyFaktury.SelectedIndex = 1
            dlCzyFaktury.Enabled = False
        Else
            ' Re-enabling does not restore the earlier choice; the list stays on the forced item
            ' until the user changes it.
            dlCzyFaktury.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Settlements are shown only on the invoice list, so "NIE" for invoices forces and locks them.
    ''' </summary>
    Private Sub UstawDlRozrachunki()
        If dlCzyFaktury.SelectedItem.Text = "NIE" Then
            dlCzyRozrachunki.SelectedIndex = 1
            dlCzyRozrachunki.Enabled = False
        Else
            dlCzyRozrachunki.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Discounts can be shown only when the group has them.
    ''' </summary>
    Private Sub UstawDlPokazRabaty()
        If dlCzyRabaty.SelectedItem.Text = "NIE" Then
            ' As in the other rules, index 1 is taken to be the NIE item.
            dlPokazRabaty.SelectedIndex = 1
            dlPokazRabaty.Enabled = False
        Else
            dlPokazRabaty.Enabled = True
        End If
    End Sub

#End Region

#Region "Grupy Klientów"

    ''' <summary>
    ''' The insert counterpart of UaktualnijGrupeKlientow. Returns "" on success, otherwise the
    ''' procedure's message.
    ''' </summary>
    Private Function DodajGrupeKlientow() As String

        Dim cmd As New SqlCommand("SH_InsertGrupaKlienta", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim tNazwaGrupyKlientow As New SqlParameter("@nazwa_grupy_klienta", SqlDbType.VarChar, 50)
        tNazwaGrupyKlientow.Value = tbGrupyKlientow.Text
        cmd.Parameters.Add(tNazwaGrupyKlientow)

        Dim tKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        tKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tKomunikat)

        ' The output id becomes the value of the new list item, so the group can be edited or
        ' deleted later without reloading the page.
        Dim tIdGrupyKlientow As New SqlParameter("@id_grupy_klienta", SqlDbType.Decimal, 14)
        tIdGrupyKlientow.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tIdGrupyKlientow)

        cmd.Parameters.Add(New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)).Value = Me.dlCzyGrupyCen.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_rabaty", SqlDbType.Char, 3)).Value = Me.dlCzyRabaty.SelectedValue

        ' An empty box is sent as 0, as in UaktualnijGrupeKlientow.
        Dim tTerminRealZam As New SqlParameter("@termin_real_zam", SqlDbType.Int, 14)
        ' The trimmed text is sent as it is and converted to Int when the command runs; for
        ' example "  5 " goes as "5" and "   " goes as 0.
        If tbTerminRealizacji.Text.Trim() <> "" Then
            tTerminRealZam.Value = tbTerminRealizacji.Text.Trim
        Else
            tTerminRealZam.Value = 0
        End If
        cmd.Parameters.Add(tTerminRealZam)

        cmd.Parameters.Add(New SqlParameter("@czy_pokazywac_rabat", SqlDbType.Char, 3)).Value = Me.dlPokazRabaty.SelectedValue
        cmd.Parameters.Add(New SqlParameter("@czy_blokada_sprzedazy", SqlDbType.Char, 3)).Value = Me.dlBlokadaSprzedazy.SelectedValue

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

            ' As in the update methods, DBNull in @komunikat means success.
            If IsDBNull(tKomunikat.Value) Then
                lBladGrupyKlientow.Text = "Dodano grupę klientów"
                ' The new group is added under the returned id and selected.
                dlGrupyKlientow.Items.Add(New ListItem(tbGrupyKlientow.Text.Trim, CType(tIdGrupyKlientow.Value, String)))
                dlGrupyKlientow.SelectedValue = CType(tIdGrupyKlientow.Value, String)
            Else
                lBladGrupyKlientow.Text = CType(tKomunikat.Value, String)
            End If
        End Try

        If IsDBNull(tKomunikat.Value) Then
            Return ""
        Else
            Return CType(tKomunikat.Value, String)
        End If

    End Function

#End Region

#Region "Ustawiania opcji wyszukiwania"

    ''' <summary>
    ''' Shows the saved start filters, one SH_SelectKonfigurator row per ID_ZAPISU, with the same
    ''' ids the shop applies (sklep's ZaladujUstawieniaPoczatkoweFiltrow). Other ids are ignored.
    ''' </summary>
    Private Sub ZaladujUstawieniaFiltrow()
        ' Each row sets one control, so if two rows share an id, the later row's value wins.
        For Each row As DataRow In OdczytajUstawieniaFiltrow().Rows
            ' A null value reads as text that is not TAK, so the matching box is left unchecked.
            Dim wartosc As String = row("WARTOSC").ToString
            Select Case CInt(row("ID_ZAPISU"))
                ' Only the exact text TAK checks a box; any other value, including lowercase,
                ' unchecks it.
                Case 1 : cbDostepne.Checked = (wartosc = "TAK")
                Case 2 : cbPromo.Checked = (wartosc = "TAK")
                Case 3 : cbTylkoNowosci.Checked = (wartosc = "TAK")
                Case 4, 5
                    ' 4 holds the category of the flat tree, 5 the one of the multi-level tree.
                    If (CInt(row("ID_ZAPISU")) = 5) = (sTypDrzewa = "KW") Then
                        ' FindNode looks up a value path, which is what bZapiszFiltry_Click saves;
                        ' a path that is no longer in the tree selects nothing.
                        Dim wezel As TreeNode = tvKategorie.FindNode(wartosc)
                        If wezel IsNot Nothing Then
                            wezel.Select()
                            ' Every ancestor is expanded so that the selected category is visible
                            ' in the tree.
                            Dim rodzic As TreeNode = wezel.Parent
                            Do While rodzic IsNot Nothing
                                rodzic.Expand()
                                rodzic = rodzic.Parent
                            Loop
                        End If
                    End If
                Case 6
                    ' A value the list lacks leaves the current selection instead of being
                    ' assigned.
                    If ddlWyszukajPo.Items.FindByValue(wartosc) IsNot Nothing Then
                        ddlWyszukajPo.SelectedValue = wartosc
                    End If
                Case 7 : cbTylkoPunkty.Checked = (wartosc = "TAK")
                Case 8 : cbWyprz.Checked = (wartosc = "TAK")
                Case 13 : tbWyszukajPo.Text = wartosc
                Case 14 : cbRabaty.Checked = (wartosc = "TAK")
            End Select
        Next
    End Sub

#End Region

End Class

Partial Public Class Definicje

#Region "Obsluga przyciskow"

    Private Sub ibEdytujDostawa_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibEdytujDostawa.Click
        CzyscKomunikatyDostawy()
        ' The three delivery fields are unlocked, and the update button replaces the confirm
        ' button.
        tbDostawa.Enabled = True
        tbKosztDost.Enabled = True
        tbMinWartZw.Enabled = True
        bUpdateDostawa.Visible = True
        bZatwierdzDostawa.Visible = False
    End Sub

    ''' <summary>
    ''' Unlocks or locks the permission group's name and lists; unlocked, the dependency rules apply.
    ''' </summary>
    Private Sub UstawEdycjeGrupy(ByVal wlacz As Boolean)
        ' These are the same eleven lists that ZaladujUstawieniaGrupy fills.
        For Each dl As DropDownList In New DropDownList() {dlCzyZablokowany, dlCzyStanRealizacji, dlCzyWz, dlCzyWszystkieZam, dlCzyCeny, dlCzyZamowienia, dlCzyRozrachunki, dlCzyStany, dlCzyFaktury, dlCzyMagazyny, dlCzyEksport}
            dl.Enabled = wlacz
        Next
        tbGrupy.Enabled = wlacz
        ' The rules run after every list has been enabled because they disable dependent lists
        ' again. UstawDlFaktury runs before UstawDlRozrachunki because the settlements rule reads
        ' the invoice value that the first rule may have forced. When locking, no rule is needed.
        If wlacz Then
            UstawDlZamowienia()
            UstawDlFaktury()
            UstawDlRozrachunki()
        End If
    End Sub

    Private Sub ibDodajGrupeUprawnien_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibDodajGrupeUprawnien.Click
        CzyscKomunikatyGrupy()
        ' The lists are not reset, so a new group starts with the settings of the group currently
        ' loaded.
        tbGrupy.Text = "Nowa"
        bDodajGrupe.Visible = True
        bUpdateGrupa.Visible = False
        UstawEdycjeGrupy(True)
    End Sub

    Private Sub ibEdytujGrupeUprawnien_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibEdytujGrupeUprawnien.Click
        CzyscKomunikatyGrupy()
        ' With an empty group list, nothing is edited and only the messages are cleared.
        If dlGrupa.SelectedItem Is Nothing Then Exit Sub
        tbGrupy.Text = dlGrupa.SelectedItem.Text
        bUpdateGrupa.Visible = True
        bDodajGrupe.Visible = False
        UstawEdycjeGrupy(True)
    End Sub

    Private Sub bDodajGrupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDodajGrupe.Click
        CzyscKomunikatyGrupy()
        ' Only an empty result hides the add button and locks the form; any other result leaves it
        ' open so the input can be corrected.
        If DodajGrupeUprawnien() = "" Then
            bDodajGrupe.Visible = False
            UstawEdycjeGrupy(False)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected group (SH_DeleteGrupaUprawnien, or SH_DeleteGrupaKlienta for a client
    ''' group); returns "" or the procedure's message.
    ''' </summary>
    Private Function UsunGrupe(ByVal procedura As String, ByVal parametr As String, ByVal id As String) As String
        ' The procedure and parameter name decide which kind of group is deleted, and the id
        ' string is converted to Decimal when the command runs. This method sets no label; its
        ' callers show the result.
        Dim cmd As New SqlCommand(procedura, Conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add(New SqlParameter(parametr, SqlDbType.Decimal, 14)).Value = id
        Dim tKomunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        tKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(tKomunikat)
        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return If(IsDBNull(tKomunikat.Value), "", CType(tKomunikat.Value, String))
    End Function

    Private Sub ibUsunGrupeUprawnien_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibUsunGrupeUprawnien.Click
        CzyscKomunikatyGrupy()
        If dlGrupa.SelectedItem Is Nothing Then Exit Sub
        Dim wynik As String = UsunGrupe("SH_DeleteGrupaUprawnien", "@id_grupy", dlGrupa.SelectedValue)
        ' On failure, the list and the form stay as they were and only the message is shown.
        If wynik <> "" Then
            lBladGrupy.Text = wynik
            Exit Sub
        End If
        ' After removal, the first remaining group is selected and its settings are loaded, so the
        ' name and lists match a group that exists. If no group is left, the lists keep the
        ' deleted group's values but are locked below.
        dlGrupa.Items.Remove(dlGrupa.SelectedItem)
        lBladGrupy.Text = "Usunięto grupę uprawnień"
        bDodajGrupe.Visible = False
        bUpdateGrupa.Visible = False
        If dlGrupa.Items.Count > 0 Then
            dlGrupa.SelectedIndex = 0
            ZaladujUstawieniaGrupy()
            tbGrupy.Text = dlGrupa.SelectedItem.Text
        End If
        UstawEdycjeGrupy(False)
    End Sub

    ''' <summary>
    ''' A programmatic change of SelectedIndex does not raise SelectedIndexChanged, so this handler
    ''' runs both rules itself, in dependency order. For example, prices set to NIE force invoices
    ''' to NIE, and that then forces settlements to NIE.
    ''' </summary>
    Private Sub dlCzyCeny_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlCzyCeny.SelectedIndexChanged
        UstawDlFaktury()
        UstawDlRozrachunki()
    End Sub

    Private Sub dlCzyFaktury_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlCzyFaktury.SelectedIndexChanged
        UstawDlRozrachunki()
    End Sub

    ''' <summary>
    ''' The discount display rule runs after all six controls are enabled, so it can lock
    ''' dlPokazRabaty again.
    ''' </summary>
    Private Sub UstawEdycjeGrupyKlientow(ByVal wlacz As Boolean)
        tbGrupyKlientow.Enabled = wlacz
        dlCzyRabaty.Enabled = wlacz
        dlPokazRabaty.Enabled = wlacz
        dlCzyGrupyCen.Enabled = wlacz
        dlBlokadaSprzedazy.Enabled = wlacz
        tbTerminRealizacji.Enabled = wlacz
        If wlacz Then UstawDlPokazRabaty()
    End Sub

    Private Sub ibDodajGrupeKlientow_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibDodajGrupeKlientow.Click
        CzyscKomunikatyGrupyKlientow()
        ' As with permission groups, the client group lists keep the currently loaded group's
        ' values as the starting point.
        tbGrupyKlientow.Text = "Nowa"
        bDodajGrupyKlientow.Visible = True
        bUpdateGrupyKlientow.Visible = False
        UstawEdycjeGrupyKlientow(True)
    End Sub

    Private Sub ibEdytujGrupeKlientow_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibEdytujGrupeKlientow.Click
        CzyscKomunikatyGrupyKlientow()
        If dlGrupyKlientow.SelectedItem Is Nothing Then Exit Sub
        tbGrupyKlientow.Text = dlGrupyKlientow.SelectedItem.Text
        bUpdateGrupyKlientow.Visible = True
        bDodajGrupyKlientow.Visible = False
        UstawEdycjeGrupyKlientow(True)
    End Sub

    Private Sub ibUsunGrupeKlientow_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibUsunGrupeKlientow.Click
        CzyscKomunikatyGrupyKlientow()
        If dlGrupyKlientow.SelectedItem Is Nothing Then Exit Sub
        Dim wynik As String = UsunGrupe("SH_DeleteGrupaKlienta", "@id_grupy_klienta", dlGrupyKlientow.SelectedValue)
        If wynik <> "" Then
            lBladGrupyKlientow.Text = wynik
            Exit Sub
        End If
        ' After a delete, this mirrors the permission group handler: the first remaining client
        ' group is selected and reloaded, and the form is locked either way.
        dlGrupyKlientow.Items.Remove(dlGrupyKlientow.SelectedItem)
        lBladGrupyKlientow.Text = "Usunięto grupę klientów"
        bDodajGrupyKlientow.Visible = False
        bUpdateGrupyKlientow.Visible = False
        If dlGrupyKlientow.Items.Count > 0 Then
            dlGrupyKlientow.SelectedIndex = 0
            ZaladujUstawieniaGrupyKlientow()
            tbGrupyKlientow.Text = dlGrupyKlientow.SelectedItem.Text
        End If
        UstawEdycjeGrupyKlientow(False)
    End Sub

    ''' <summary>
    ''' Saves the shop's start filters under the ids ZaladujUstawieniaFiltrow reads.
    ''' </summary>
    Private Sub bZapiszFiltry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZapiszFiltry.Click
        ' The lambda turns each box into TAK or NIE, which are the only values
        ' ZaladujUstawieniaFiltrow tests for.
        Dim tn As Func(Of Boolean, String) = Function(b) If(b, "TAK", "NIE")
        ZapiszUstawieniaFiltrow(1, tn(cbDostepne.Checked))
        ZapiszUstawieniaFiltrow(2, tn(cbPromo.Checked))
        ZapiszUstawieniaFiltrow(3, tn(cbTylkoNowosci.Checked))
        ' Without a selected node, neither id 4 nor id 5 is written, so the previously saved
        ' category stays.
        If tvKategorie.SelectedNode IsNot Nothing Then
            ' The tree type picks id 5 for KW and 4 otherwise, which mirrors the choice made when
            ' loading.
            ZapiszUstawieniaFiltrow(If(sTypDrzewa = "KW", 5, 4), tvKategorie.SelectedNode.ValuePath)
        End If
        ZapiszUstawieniaFiltrow(6, ddlWyszukajPo.SelectedValue)
        ZapiszUstawieniaFiltrow(7, tn(cbTylkoPunkty.Checked))
        ZapiszUstawieniaFiltrow(8, tn(cbWyprz.Checked))
        ZapiszUstawieniaFiltrow(13, tbWyszukajPo.Text)
        ZapiszUstawieniaFiltrow(14, tn(cbRabaty.Checked))
        ' The message is set only after every save has returned, so a save that throws leaves it
        ' unset.
        lStartoweFiltryInfo.Text = "Zmiany zostały zapisane"
    End Sub

    ''' <summary>
    ''' Promotions and sales exclude each other, as in the shop's filters.
    ''' </summary>
    Private Sub cbPromo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPromo.CheckedChanged
        ' Checking one box only disables the other; it does not uncheck it.
        cbWyprz.Enabled = Not cbPromo.Checked
    End Sub

    Private Sub cbWyprz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWyprz.CheckedChanged
        cbPromo.Enabled = Not cbWyprz.Checked
    End Sub

    ''' <summary>
    ''' The chosen start category opens to show its branches.
    ''' </summary>
    Private Sub tvKategorie_SelectedNodeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvKategorie.SelectedNodeChanged
        tvKategorie.SelectedNode.Expand()
    End Sub

#End Region

End Class
