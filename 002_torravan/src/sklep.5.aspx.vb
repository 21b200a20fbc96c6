' Code-behind of the shop page for signing a user in, applying stored default filters, keeping the
' active filter state in the ASP.NET session and loading an article's units. Login runs the
' SH_LogowanieUzytkownika stored procedure and returns the user's rights and client data as a
' positional ArrayList. ZaladujUstawieniaPoczatkoweFiltrow reads the SH_SelectKonfigurator rows
' into the filter controls and then calls ZapiszUstawieniaFiltrow. ZapiszUstawieniaFiltrow copies
' the controls into "f…" session keys, and OdczytajUstawieniaFiltrow, WyswietlUstawieniaFiltrow
' and ResetujFiltry read or clear those keys. The presence of "fSzukajPo" is the marker that
' filters have been saved.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns an empty ArrayList when the procedure yields no user id, and otherwise 26 values in
    ''' a fixed order that callers read by index. For example, 0 is the user id, 1 is the group id
    ''' (0 when null), 10 is the user name, 13 is the client id as a string ("0" when null) and 25
    ''' is the text-export flag. The list order differs from the order the parameters are declared
    ''' in, so a new value must be appended at the end, or every index after it shifts.
    ''' </summary>
    Function Login(ByVal sLogin As String, ByVal sHaslo As String) As ArrayList

        ' Every parameter is bound by name to the stored procedure, so the names must match the
        ' procedure's signature exactly; a missing or misspelled one makes ExecuteNonQuery throw.
        Dim sqlConn As SqlConnection = Conn
        Dim sqlComm As New SqlCommand("SH_LogowanieUzytkownika", sqlConn)

        sqlComm.CommandType = CommandType.StoredProcedure

        Dim ParamBazaMag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        ParamBazaMag.Value = Bazamag
        sqlComm.Parameters.Add(ParamBazaMag)
        Dim ParamLogin As SqlParameter = New SqlParameter("@login", SqlDbType.VarChar, 50)
        ParamLogin.Value = sLogin
        sqlComm.Parameters.Add(ParamLogin)

        Dim ParamHaslo As SqlParameter = New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        ParamHaslo.Value = sHaslo
        sqlComm.Parameters.Add(ParamHaslo)

        ' The discount-on-order setting goes in as Param(42), as it stands, with no conversion.
        Dim SParCzyRabatZam As SqlParameter = New SqlParameter("@czy_rabat_na_zam", SqlDbType.VarChar, 50)
        SParCzyRabatZam.Value = Param(42)
        sqlComm.Parameters.Add(SParCzyRabatZam)

        ' For SqlParameter(name, type, size) the third argument is Size; precision is not set
        ' here, and for the decimal outputs below only Scale is set.
        Dim ParamIdUzytkownika As SqlParameter = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        ParamIdUzytkownika.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamIdUzytkownika)
        Dim ParamUzytkownika As SqlParameter = New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        ParamUzytkownika.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamUzytkownika)

        Dim ParamIdGrupy As SqlParameter = New SqlParameter("@id_grupy", SqlDbType.Decimal, 9)
        ParamIdGrupy.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamIdGrupy)

        Dim ParamMagazyny As SqlParameter = New SqlParameter("@czy_magazyny", SqlDbType.VarChar, 3)
        ParamMagazyny.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamMagazyny)

        Dim ParamCzyStany As SqlParameter = New SqlParameter("@czy_stany", SqlDbType.VarChar, 3)
        ParamCzyStany.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyStany)

        Dim ParamCzyZam As SqlParameter = New SqlParameter("@czy_zamowienia", SqlDbType.VarChar, 3)
        ParamCzyZam.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyZam)

        Dim ParamCzyWsZam As SqlParameter = New SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.VarChar, 3)
        ParamCzyWsZam.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyWsZam)

        Dim ParamCzyFakt As SqlParameter = New SqlParameter("@czy_faktury", SqlDbType.VarChar, 3)
        ParamCzyFakt.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyFakt)

        Dim ParamCzyRozrach As SqlParameter = New SqlParameter("@czy_rozrachunki", SqlDbType.VarChar, 3)
        ParamCzyRozrach.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyRozrach)

        Dim ParamCzyRabaty As SqlParameter = New SqlParameter("@czy_rabaty", SqlDbType.VarChar, 3)
        ParamCzyRabaty.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyRabaty)

        Dim ParamCzyZablok As SqlParameter = New SqlParameter("@czy_zablokowany", SqlDbType.VarChar, 3)
        ParamCzyZablok.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyZablok)

        Dim ParamCzyStanReal As SqlParameter = New SqlParameter("@czy_stan_realizacji", SqlDbType.VarChar, 3)
        ParamCzyStanReal.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyStanReal)

        Dim ParamCzyGrupCen As SqlParameter = New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        ParamCzyGrupCen.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyGrupCen)


        Dim ParamCzyCeny As SqlParameter = New SqlParameter("@czy_ceny", SqlDbType.VarChar, 3)
        ParamCzyCeny.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyCeny)

        Dim ParamIdKlienta As SqlParameter = New SqlParameter("@id_klienta", SqlDbType.Decimal, 9)
        ParamIdKlienta.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamIdKlienta)

        ' Scale 2 keeps the two decimal places of the debt, the credit limit and the discount
        ' below when they come back.
        Dim ParamZadluzenieKlienta As SqlParameter = New SqlParameter("@zadluzenie", SqlDbType.Decimal, 14)
        ParamZadluzenieKlienta.Scale = 2
        ParamZadluzenieKlienta.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamZadluzenieKlienta)

        Dim ParamLimitKupiecki As SqlParameter = New SqlParameter("@limit_kupiecki", SqlDbType.Decimal, 14)
        ParamLimitKupiecki.Scale = 2
        ParamLimitKupiecki.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamLimitKupiecki)

        Dim ParamRabatKontr As SqlParameter = New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        ParamRabatKontr.Scale = 2
        ParamRabatKontr.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamRabatKontr)

        Dim ParamCzyWZ As New SqlParameter("@czy_wz", SqlDbType.VarChar, 3)
        ParamCzyWZ.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyWZ)

        Dim ParamCzyPokazywacRabat As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.VarChar, 3)
        ParamCzyPokazywacRabat.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyPokazywacRabat)

        Dim ParamRodzajPrgLojalnosci As New SqlParameter("@czy_program_lojal", SqlDbType.VarChar, 50)
        ParamRodzajPrgLojalnosci.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamRodzajPrgLojalnosci)
        Dim ParamRodzPrgLojal As SqlParameter = New SqlParameter("@rodz_prg_lojal", SqlDbType.VarChar, 200)
        ParamRodzPrgLojal.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamRodzPrgLojal)
        Dim ParamKontrLojalPkt As SqlParameter = New SqlParameter("@kontr_lojal_pkt", SqlDbType.Int, 14)
        ParamKontrLojalPkt.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamKontrLojalPkt)

        'czy_blokada_sprzedazy
        Dim ParamBlokadaSprzedazy As New SqlParameter("@czy_blokada_sprzedazy", SqlDbType.VarChar, 3)
        ParamBlokadaSprzedazy.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamBlokadaSprzedazy)

        Dim ParamCzyPromo As New SqlParameter("@czy_promo", SqlDbType.VarChar, 3)
        ParamCzyPromo.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyPromo)

        Dim ParamCzyExportTxt As New SqlParameter("@czy_export_txt", SqlDbType.VarChar, 3)
        ParamCzyExportTxt.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamCzyExportTxt)

        ' Output parameters are filled in once ExecuteNonQuery returns, so they can still be read
        ' after the connection is closed in Finally; the State check avoids closing a connection
        ' that failed to open.
        Try
            sqlConn.Open()
            sqlComm.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then
                sqlConn.Close()
            End If
        End Try
        Dim AL As New ArrayList
        ' A null user id is taken as a failed login, and every other output is ignored.
        If IsDBNull(ParamIdUzytkownika.Value) Then
            Return AL
        Else
            ' Convert.ToInt32 rounds the decimal output to the nearest integer, with halves going
            ' to the even neighbour.
            Dim idUz As Integer = Convert.ToInt32(ParamIdUzytkownika.Value)
            Dim IntIdGrupy As Integer

            If IsDBNull(ParamIdGrupy.Value) Then
                IntIdGrupy = 0
            Else
                IntIdGrupy = Convert.ToInt32(ParamIdGrupy.Value)
            End If
            ' These flags are copied from the outputs with no null check; only the promo and
            ' text-export flags below are mapped to "" when null.
            Dim CzyMagazyny As String = ParamMagazyny.Value
            Dim CzyStany As String = ParamCzyStany.Value
            Dim CzyZam As String = ParamCzyZam.Value
            Dim CzyFakt As String = ParamCzyFakt.Value
            Dim CzyRozrach As String = ParamCzyRozrach.Value
            Dim CzyRabaty As String = ParamCzyRabaty.Value
            Dim CzyZablok As String = ParamCzyZablok.Value
            Dim CzySblokada As String = ParamBlokadaSprzedazy.Value
            Dim CzyWsZam As String = ParamCzyWsZam.Value
            Dim Uzytkownik As String = ParamUzytkownika.Value
            Dim CzyStanReal As String = ParamCzyStanReal.Value
            Dim CzyGrupyCen As String = ParamCzyGrupCen.Value
            Dim CzyCeny As String = ParamCzyCeny.Value
            Dim CzyWZ As String = ParamCzyWZ.Value
            Dim CzyPokazywacRabat As String = ParamCzyPokazywacRabat.Value
            Dim rabatKontrahentMax As Decimal
            If IsDBNull(ParamRabatKontr.Value) Then
                rabatKontrahentMax = 0
            Else
                ' Null discount, limit, debt and loyalty points all become 0, so callers cannot
                ' tell a stored zero from a missing value.
                rabatKontrahentMax = ParamRabatKontr.Value
            End If

            Dim IdKlienta As String
            If IsDBNull(ParamIdKlienta.Value) Then
                IdKlienta = "0"
            Else
                IdKlienta = ParamIdKlienta.Value
            End If
            Dim ZadluzenieKlienta As Decimal
            Dim LimitKupiecki As Decimal

            If IsDBNull(ParamLimitKupiecki.Value) Then
                LimitKupiecki = 0
            Else
                LimitKupiecki = ParamLimitKupiecki.Value
            End If

            If IsDBNull(ParamZadluzenieKlienta.Value) Then
                ZadluzenieKlienta = 0
            Else
                ZadluzenieKlienta = ParamZadluzenieKlienta.Value
            End If
            Dim IdKontrLojalPkt As Integer
            If IsDBNull(ParamKontrLojalPkt.Value) Then
                IdKontrLojalPkt = 0
            Else
                IdKontrLojalPkt = ParamKontrLojalPkt.Value
            End If

            Dim czyPromo As String
            If IsDBNull(ParamCzyPromo.Value) Then
                czyPromo = ""
            Else
                czyPromo = ParamCzyPromo.Value
            End If

            Dim czyExportTxt As String
            If IsDBNull(ParamCzyExportTxt.Value) Then
                czyExportTxt = ""
            Else
                czyExportTxt = ParamCzyExportTxt.Value
            End If


            AL.Add(idUz)
            AL.Add(IntIdGrupy)
            AL.Add(CzyMagazyny)
            AL.Add(CzyStany)
            AL.Add(CzyZam)
            AL.Add(CzyFakt)
            AL.Add(CzyRozrach)
            AL.Add(CzyRabaty)
            AL.Add(CzyZablok)
            AL.Add(CzyWsZam)
            AL.Add(Uzytkownik)
            AL.Add(CzyStanReal)
            AL.Add(CzyGrupyCen)
            AL.Add(IdKlienta)
            AL.Add(rabatKontrahentMax)
            AL.Add(LimitKupiecki)
            AL.Add(ZadluzenieKlienta)
            AL.Add(CzyCeny)
            AL.Add(CzyWZ)
            AL.Add(CzyPokazywacRabat)
            ' DBNull.ToString returns an empty string, so the two loyalty-program texts are ""
            ' when null instead of throwing.
            AL.Add(ParamRodzajPrgLojalnosci.Value.ToString)
            AL.Add(ParamRodzPrgLojal.Value.ToString)
            AL.Add(IdKontrLojalPkt)
            AL.Add(CzySblokada)
            AL.Add(czyPromo)
            AL.Add(czyExportTxt)
            Return AL

        End If

    End Function

    ''' <summary>
    ''' Applies the stored defaults only to controls that are visible. For each checkbox ID, "TAK"
    ''' checks the box and any other value unchecks it. IDs with no Case are skipped. The method
    ''' ends by saving the resulting state to the session, so the defaults become the saved filter.
    ''' </summary>
    Private Sub ZaladujUstawieniaPoczatkoweFiltrow()

        Dim dt As DataTable = OdczytajUstawieniaPoczatkoweFiltrow()
        Dim row As DataRow
        For Each row In dt.Rows

            ' ID_ZAPISU selects the control and WARTOSC carries its value. IDs 1, 2, 3, 7, 8 and
            ' 14 are checkboxes, 4 and 5 are categories, and 6 and 13 are search settings.
            Select Case CInt(row("ID_ZAPISU"))
                Case 1 'Pokaż tylko dostępne
                    If cbDostepne.Visible Then
                        If row("WARTOSC") = "TAK" Then
                            cbDostepne.Checked = True
                        Else
                            cbDostepne.Checked = False
                        End If
                    End If

                Case 2 'Pokaż tylko promocje
                    If cbPromo.Visible Then
                        If row("WARTOSC") = "TAK" Then
                            cbPromo.Checked = True
                        Else
                            cbPromo.Checked = False
                        End If
                    End If

                Case 3 'Pokaż tylko nowości
                    If cbTylkoNowosci.Visible Then
                        If row("WARTOSC") = "TAK" Then
                            cbTylkoNowosci.Checked = True
                        Else
                            cbTylkoNowosci.Checked = False
                        End If
                    End If

                Case 4 'Ustaw kategorie jeśli jest używany płaski widok kategorii

                    ' The flat ("KJ") and multi-level ("KW") category settings are kept as
                    ' separate rows, and Param(12) decides which one applies. A value path that
                    ' FindNode does not find is ignored.
                    If Param(12) = "KJ" Then
                        'ustaw kategorie
                        Dim nKategoria As TreeNode = tvKategorie.FindNode(row("WARTOSC"))
                        If Not nKategoria Is Nothing Then
                            nKategoria.Select()
                        End If
                    End If
                Case 5 'Ustaw kategorie jeśli jest używany widok kategorii wielopoziomowy
                    If Param(12) = "KW" Then
                        Dim nKategoria As TreeNode = tvKategorie.FindNode(row("WARTOSC"))
                        If Not nKategoria Is Nothing Then
                            nKategoria.Select()
                            Dim parent As TreeNode = nKategoria
                            ' Expands the selected node and then each ancestor up to the root, so
                            ' the selection is visible. For a node three levels deep, this calls
                            ' Expand three times.
                            Do
                                parent.Expand()
                                parent = parent.Parent
                            Loop While parent IsNot Nothing
                        End If
                    End If

                Case 6 'Ustaw domyślny tekst szukany
                    ' The stored value is applied only when the dropdown already has items. It is
                    ' also remembered as "fSzukajPoDef" the first time in a session only, and
                    ' later calls leave that key as it is.
                    If dlSzukajPo.Items.Count > 0 Then
                        If Not IsDBNull(row("WARTOSC")) Then
                            'jeśli domyślnie szukanie zostało ustawione
                            dlSzukajPo.SelectedValue = row("WARTOSC")
                            If HttpContext.Current.Session("fSzukajPoDef") Is Nothing Then
                                HttpContext.Current.Session.Add("fSzukajPoDef", row("WARTOSC"))
                            End If

                        End If
                    End If


                Case 7 'Pokaż tylko towary punktowane
                    If cbTylkoPunkty.Visible Then
                        If row("WARTOSC") = "TAK" Then
                            cbTylkoPunkty.Checked = True
                        Else
                            cbTylkoPunkty.Checked = False
                        End If
                    End If
                Case 8 'Pokaż tylko wyprzedaże
                    If cbWyprz.Visible Then
                        If row("WARTOSC") = "TAK" Then
                            cbWyprz.Checked = True
                        Else
                            cbWyprz.Checked = False
                        End If
                    End If

                ' Copied without a null check or a visibility check.
                Case 13 'Domyślny tekst szukany
                    tbWyszukaj.Text = row("WARTOSC")

                Case 14 'Pokaż tylko rabaty
                    If cbRabaty.Visible Then
                        If row("WARTOSC") = "TAK" Then
                            cbRabaty.Checked = True
                        Else
                            cbRabaty.Checked = False
                        End If
                    End If

            End Select
        Next

        ' Runs after all rows so that the session holds the defaults that were just applied.
        ZapiszUstawieniaFiltrow()

    End Sub

    ''' <summary>
    ''' Runs SH_SelectKonfigurator without parameters. Because the connection is already open, Fill
    ''' leaves it open, and the Finally block closes it. An empty result gives an empty table.
    ''' </summary>
    Private Function OdczytajUstawieniaPoczatkoweFiltrow() As DataTable
        Dim adapLog As SqlDataAdapter = New SqlDataAdapter
        Dim sqlConn As SqlConnection = Conn
        Dim sqlComm As New SqlCommand("SH_SelectKonfigurator", sqlConn)
        sqlComm.CommandType = CommandType.StoredProcedure
        adapLog.SelectCommand = sqlComm
        Dim dt As New DataTable
        Try
            sqlConn.Open()
            adapLog.Fill(dt)
        Finally
            adapLog.Dispose()
            If sqlConn.State = ConnectionState.Open Then
                sqlConn.Close()
            End If
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Starts from Param(43). It changes the result only when Param(60) is "LISTA" and the value is
    ''' "NAZWA". For example, with Param(34) not "TAK" and Param(17) "TAK", "NAZWA" becomes
    ''' "NAZWA_DLUGA". In every other case the Param(43) value is returned unchanged.
    ''' </summary>
    Private Function UstawDomyslneSortowanie() As String

        Dim zwrot As String = Param(43)
        If Param(60) = "LISTA" Then
            If zwrot = "NAZWA" Then
                If Param(34) = "TAK" Then
                    zwrot = "NAZWA"
                Else
                    If Param(17) = "TAK" Then
                        zwrot = "NAZWA_DLUGA"
                    Else
                        zwrot = "NAZWA"
                    End If
                End If

            End If
        End If
        Return zwrot

    End Function

    ''' <summary>
    ''' Writes the current search field, text, sort direction and expression, category value path
    ''' and page number to the session. Checkbox states are written only when their control meets
    ''' the Visible or Enabled condition next to it. When a condition is false, the key keeps
    ''' whatever it held before.
    ''' </summary>
    Private Sub ZapiszUstawieniaFiltrow()


        ' "fSzukajPo" serves as the marker: when it is absent, nothing was saved before and the
        ' keys are only added.
        If HttpContext.Current.Session("fSzukajPo") Is Nothing Then
            'żaden filtr nie został wcześniej ustawiony - ustaw
            HttpContext.Current.Session.Add("fSzukajPo", dlSzukajPo.SelectedValue)
            HttpContext.Current.Session.Add("fSzukajTxt", tbWyszukaj.Text)
            HttpContext.Current.Session.Add("fSortKier", GridViewSortDirection)
            HttpContext.Current.Session.Add("fSortNazwa", GridViewSortExpression)
            ' A tree node must be selected here, because the value path is read from SelectedNode;
            ' OdczytajUstawieniaFiltrow later passes this path back to FindNode.
            HttpContext.Current.Session.Add("fKat", tvKategorie.SelectedNode.ValuePath)
            HttpContext.Current.Session.Add("fNrStrony", ViewState("aktualnaStrona"))


            If cbPromo.Visible Then
                HttpContext.Current.Session.Add("fCBpromo", cbPromo.Checked)
                HttpContext.Current.Session.Add("fCBwyprz", cbWyprz.Checked)
            End If

            If cbTylkoNowosci.Enabled Then
                HttpContext.Current.Session.Add("fCBnowosc", cbTylkoNowosci.Checked)
            End If

            If cbDostepne.Enabled Then
                HttpContext.Current.Session.Add("fCBdostepne", cbDostepne.Checked)
            End If
            If cbTylkoPunkty.Visible And cbTylkoPunkty.Enabled Then
                HttpContext.Current.Session.Add("fCBpunkty", cbTylkoPunkty.Checked)
            End If
            If cbRabaty.Enabled And cbRabaty.Visible Then
                HttpContext.Current.Session.Add("fCBRabaty", cbRabaty.Checked)
            End If
        Else
            'aktualizacja filtrów 
            HttpContext.Current.Session.Remove("fSzukajPo")
            HttpContext.Current.Session.Add("fSzukajPo", dlSzukajPo.SelectedValue)
            HttpContext.Current.Session.Remove("fSzukajTxt")
            HttpContext.Current.Session.Add("fSzukajTxt", tbWyszukaj.Text)
            HttpContext.Current.Session.Remove("fSortKier")
            HttpContext.Current.Session.Add("fSortKier", GridViewSortDirection)
            HttpContext.Current.Session.Remove("fSortNazwa")
            HttpContext.Current.Session.Add("fSortNazwa", GridViewSortExpression)
            HttpContext.Current.Session.Remove("fKat")
            HttpContext.Current.Session.Add("fKat", tvKategorie.SelectedNode.ValuePath)
            HttpContext.Current.Session.Remove("fNrStrony")
            HttpContext.Current.Session.Add("fNrStrony", ViewState("aktualnaStrona"))

            If cbPromo.Visible Then
                HttpContext.Current.Session.Remove("fCBpromo")
                HttpContext.Current.Session.Add("fCBpromo", cbPromo.Checked)
                HttpContext.Current.Session.Remove("fCBwyprz")
                HttpContext.Current.Session.Add("fCBwyprz", cbWyprz.Checked)
            End If

            If cbTylkoNowosci.Enabled Then
                HttpContext.Current.Session.Remove("fCBnowosc")
                HttpContext.Current.Session.Add("fCBnowosc", cbTylkoNowosci.Checked)
            End If

            If cbDostepne.Enabled Then
                HttpContext.Current.Session.Remove("fCBdostepne")
                HttpContext.Current.Session.Add("fCBdostepne", cbDostepne.Checked)
            End If
            If cbTylkoPunkty.Visible And cbTylkoPunkty.Enabled Then
                HttpContext.Current.Session.Remove("fCBpunkty")
                HttpContext.Current.Session.Add("fCBpunkty", cbTylkoPunkty.Checked)
            End If
            If cbRabaty.Visible And cbRabaty.Enabled Then
                HttpContext.Current.Session.Remove("fCBRabaty")
                HttpContext.Current.Session.Add("fCBRabaty", cbRabaty.Checked)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless "fSzukajPo" is present. It clears the search keys and the checkbox keys,
    ''' using the same control conditions as the save. The sort, category and page keys are not
    ''' touched here, and removing "fSzukajPo" makes the next save take the first-time branch.
    ''' </summary>
    Private Sub ResetujFiltry()

        If Not (HttpContext.Current.Session("fSzukajPo") Is Nothing) Then
            'filtry zostały wcześniej ustawiane - usuń wszystkie wartości ustawionych wcześniej filtrów
            HttpContext.Current.Session.Remove("fSzukajPo")
            HttpContext.Current.Session.Remove("fSzukajTxt")
            If cbPromo.Visible Then
                HttpContext.Current.Session.Remove("fCBpromo")
                HttpContext.Current.Session.Remove("fCBwyprz")
            End If
            If cbRabaty.Enabled Then
                HttpContext.Current.Session.Remove("fCBRabaty")
            End If
            If cbTylkoNowosci.Enabled Then
                HttpContext.Current.Session.Remove("fCBnowosc")
            End If
            If cbDostepne.Enabled Then
                HttpContext.Current.Session.Remove("fCBdostepne")
            End If
            If cbTylkoPunkty.Enabled AndAlso cbTylkoPunkty.Visible Then
                HttpContext.Current.Session.Remove("fCBpunkty")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores the controls from the session keys written by ZapiszUstawieniaFiltrow. A checkbox
    ''' whose key is missing gets Nothing, which VB converts to False, so the box ends up unchecked.
    ''' </summary>
    Private Sub OdczytajUstawieniaFiltrow()

        dlSzukajPo.SelectedValue = HttpContext.Current.Session("fSzukajPo")
        tbWyszukaj.Text = HttpContext.Current.Session("fSzukajTxt")

        GridViewSortDirection = HttpContext.Current.Session("fSortKier")
        GridViewSortExpression = HttpContext.Current.Session("fSortNazwa")
        ' With the multi-level view, the restored category's ancestors are expanded as well, in
        ' the same way as in the defaults loader; the flat view only selects the node.
        If Param(12) = "KW" Then


            Dim nKategoria As TreeNode = tvKategorie.FindNode(HttpContext.Current.Session("fKat"))
            nKategoria.Select()
            Dim parent As TreeNode = nKategoria
            Do
                parent.Expand()
                parent = parent.Parent
            Loop While parent IsNot Nothing
        Else
            Dim nKategoria As TreeNode = tvKategorie.FindNode(HttpContext.Current.Session("fKat"))
            nKategoria.Select()
        End If


        If cbPromo.Enabled Then
            cbPromo.Checked = HttpContext.Current.Session("fCBpromo")
            cbWyprz.Checked = HttpContext.Current.Session("fCBwyprz")
        End If

        If cbTylkoNowosci.Enabled Then
            cbTylkoNowosci.Checked = HttpContext.Current.Session("fCBnowosc")
        End If

        If cbDostepne.Enabled Then
            cbDostepne.Checked = HttpContext.Current.Session("fCBdostepne")
        End If

        If cbTylkoPunkty.Enabled Then
            cbTylkoPunkty.Checked = HttpContext.Current.Session("fCBpunkty")
        End If
        If cbRabaty.Enabled Then
            cbRabaty.Checked = HttpContext.Current.Session("fCBRabaty")
        End If

    End Sub

    ''' <summary>
    ''' Builds a readable summary of the active filters for lFiltry. It reads the checkbox states
    ''' from the session, not from the controls, and only for enabled controls. A missing key
    ''' compares as not True and is skipped.
    ''' </summary>
    Private Sub WyswietlUstawieniaFiltrow()
        Dim listaFiltrów As New ArrayList
        If cbPromo.Enabled Then
            If HttpContext.Current.Session("fCBpromo") = True Then
                listaFiltrów.Add("Tylko promocje")
            End If
        End If

        If cbWyprz.Enabled Then
            If HttpContext.Current.Session("fCBwyprz") = True Then
                listaFiltrów.Add("Tylko wyprzedaże")
            End If
        End If

        If cbTylkoNowosci.Enabled Then
            If HttpContext.Current.Session("fCBnowosc") = True Then
                listaFiltrów.Add("Tylko nowości")
            End If
        End If

        If cbDostepne.Enabled Then
            If HttpContext.Current.Session("fCBdostepne") = True Then
                listaFiltrów.Add("Tylko towary dostępne")
            End If
        End If

        If cbTylkoPunkty.Enabled Then
            If HttpContext.Current.Session("fCBpunkty") = True Then
                listaFiltrów.Add("Tylko towary punktowane")
            End If
        End If

        If cbRabaty.Enabled Then
            If HttpContext.Current.Session("fCBRabaty") = True Then
                listaFiltrów.Add("Tylko rabaty")
            End If
        End If

        ' Whether the search text is shown depends on the text box, but the shown text is the
        ' stored "fSzukajTxt". It is HTML-encoded because it goes into a label.
        If tbWyszukaj.Text.Trim <> "" Then
            listaFiltrów.Add("wyszukiwany tekst[ " & HttpUtility.HtmlEncode(Convert.ToString(HttpContext.Current.Session("fSzukajTxt"))) & " ]")
        End If

        ' Joins the non-empty entries with " + ". For example, promotions plus the search "abc"
        ' gives "Tylko promocje + wyszukiwany tekst[ abc ]", and no entries give "brak".
        Dim tekst As String = ""
        For Each fil As String In listaFiltrów
            If fil <> "" Then
                If tekst <> "" Then
                    tekst = tekst & " + "
                End If
                tekst = tekst & fil
            End If
        Next

        If tekst = "" Then
            tekst = "brak"
        End If

        lFiltry.Text = tekst


    End Sub
    ''' <summary>
    ''' Returns the unit rows for one article from SH_SelectJednostkiDlaArtykulu. As a side effect,
    ''' it stores the article's base unit name, an output parameter, in the page field
    ''' jednPodstawowa.
    ''' </summary>
    Private Function OdczytajJednostki(ByVal idArtykulu As Integer) As DataTable
        Dim sqlConn As SqlConnection = Conn
        Dim adapJed As New SqlDataAdapter
        Dim sqlComm As New SqlCommand("SH_SelectJednostkiDlaArtykulu", sqlConn)
        sqlComm.CommandType = CommandType.StoredProcedure
        adapJed.SelectCommand = sqlComm
        Dim ParamBazaMag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        ParamBazaMag.Value = Bazamag
        sqlComm.Parameters.Add(ParamBazaMag)

        Dim ParamId As SqlParameter = New SqlParameter("@id_artykulu", SqlDbType.Decimal, 18)
        ParamId.Value = idArtykulu
        sqlComm.Parameters.Add(ParamId)

        Dim ParamJedniostkaPodst As SqlParameter = New SqlParameter("@nazwa_jedn_podst", SqlDbType.VarChar, 20)
        ParamJedniostkaPodst.Direction = ParameterDirection.Output
        sqlComm.Parameters.Add(ParamJedniostkaPodst)

        Dim dt As New DataTable


        Try
            sqlConn.Open()
            adapJed.Fill(dt)
        Finally
            adapJed.Dispose()
            If sqlConn.State = ConnectionState.Open Then
                sqlConn.Close()
            End If
        End Try

        ' The output value is read only after Fill has finished and the connection is closed,
        ' because output parameters are set once the result set has been read.
        jednPodstawowa = ParamJedniostkaPodst.Value
        Return dt


    End Function

End Class
