' Reads one page of articles for the shop list through one of three stored procedures, and the
' three functions differ only in the procedure name they call. Each builds the same parameter set
' from session values, GlobalMod settings and the page's filter controls, turning every checkbox
' into a "TAK" or "NIE" string, then fills a DataTable over the connection taken from
' GlobalMod.Conn. After the query it stores the table and the page number in ViewState, shows the
' total row count from the output parameter in lCount and passes the page count to FillPager. A
' node must be selected in tvKategorie before any of them runs, and the connection is closed in
' Finally whenever it is open, so the next call can open it again.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class sklep
    Inherits System.Web.UI.Page

#Region "--- Wyszukiwanie towarow"
#Region "--- Odczyt artykulow - szukaj w wybranych polach !!!"
    ''' <summary>
    ''' Runs SH_SelectArtykulUser for page nrStrony; an empty sortujPo falls back to
    ''' DomyslneSortowanie, while sortujKier is passed through unchanged, and the returned table
    ''' holds whatever rows the procedure sends back.
    ''' </summary>
    Protected Function OdczytArtykulowNormal(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String) As DataTable

        ' The connection is only used for the single Fill below and is closed again in Finally, so
        ' it must not already be open when this method starts, or Open throws.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim SqlDataAdapter1 As New SqlDataAdapter

        Dim SelectCommand1 As New SqlCommand("SH_SelectArtykulUser", Conn)
        ' Set SelectCommand1 properties
        SelectCommand1.CommandType = CommandType.StoredProcedure
        ' Select Command parameters
        Dim parazm1 As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parazm1.Value = GlobalMod.Bazamag
        SelectCommand1.Parameters.Add(parazm1)

        Dim parazm19 As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        ' The warehouse dropdown is used only when the session flag is "TAK" and the list actually
        ' has items; in every other case GlobalMod.Param(16) is sent, so an empty dropdown never
        ' produces an empty @id_magazynu.
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count = 0 Then
                parazm19.Value = GlobalMod.Param(16)
            Else
                parazm19.Value = dlMagazyny.SelectedValue
            End If
        Else
            parazm19.Value = GlobalMod.Param(16)
        End If
        SelectCommand1.Parameters.Add(parazm19)


        Dim parazm10 As New SqlParameter("@czy_niedostepne_towary", SqlDbType.Char, 3)
        parazm10.Value = GlobalMod.Param(14)
        SelectCommand1.Parameters.Add(parazm10)

        Dim parazm51 As SqlParameter = New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing session value compares equal to Nothing and is sent as an empty string, so the
        ' Char(3) parameter is never given a null object.
        parazm51.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        SelectCommand1.Parameters.Add(parazm51)

        Dim parazm52 As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            parazm52.Value = "TAK"
        Else
            parazm52.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm52)

        '-------------------------------------------------------------------------------------
        Dim parazm9 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' With late binding a missing IdKlienta is treated as 0, so an anonymous visitor and an
        ' explicit 0 both end up sending @id_klienta = 0.
        If HttpContext.Current.Session("IdKlienta") <> 0 Then
            parazm9.Value = HttpContext.Current.Session("IdKlienta")
        Else
            parazm9.Value = 0
        End If
        SelectCommand1.Parameters.Add(parazm9)

        Dim SzukajPoNazwaSZ As String = ""
        ' A hidden search-field dropdown is ignored, and its SelectedValue is never read, so the
        ' search then always runs against "NAZWA".
        If dlSzukajPo.Visible = True Then
            SzukajPoNazwaSZ = dlSzukajPo.SelectedValue
        Else
            SzukajPoNazwaSZ = "NAZWA"
        End If

        Dim parazm22 As New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        parazm22.Value = SzukajPoNazwaSZ
        SelectCommand1.Parameters.Add(parazm22)

        Dim parazm222 As New SqlParameter("@string", SqlDbType.VarChar, 20)
        ' The search text goes through FiltrujZnaki first, and anything longer than the
        ' 20-character parameter size is cut down when the value is sent.
        parazm222.Value = FiltrujZnaki(tbWyszukaj.Text)
        SelectCommand1.Parameters.Add(parazm222)

        Dim parazm202 As String
        If cbPromo.Checked = True Then
            parazm202 = "TAK"
        Else
            parazm202 = "NIE"
        End If
        Dim parazm20 As New SqlParameter("@tylko_promocje", SqlDbType.Char, 3)
        parazm20.Value = parazm202
        SelectCommand1.Parameters.Add(parazm20)


        Dim parazm5 As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        parazm5.Value = HttpContext.Current.Session("rodzKat")
        SelectCommand1.Parameters.Add(parazm5)

        Dim Par6 As Decimal
        Dim Par61 As String
        ' The category mode picks which of two parameters carries the selected tree node: for "KW"
        ' the node value goes to @kod_tree and @id_kategorii is 0; otherwise, for example, a node
        ' value of "15" becomes @id_kategorii = 15 with an empty @kod_tree, and a non-numeric
        ' value there fails the Decimal conversion.
        If HttpContext.Current.Session("rodzKat") = "KW" Then
            Par6 = 0
            ' tvKategorie.SelectedNode has to be set here; with no selected node this line cannot
            ' read a value.
            Par61 = tvKategorie.SelectedNode.Value
        Else
            Par6 = tvKategorie.SelectedNode.Value
            Par61 = ""
        End If

        Dim parazm6 As New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        parazm6.Value = Par6
        SelectCommand1.Parameters.Add(parazm6)

        Dim parazm13 As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        parazm13.Value = Par61
        SelectCommand1.Parameters.Add(parazm13)

        Dim parazm17 As New SqlParameter("@ilosc_wierszy_tabel", SqlDbType.VarChar, 30)
        ' Rows per page is sent as text, and the same setting is converted to Int32 later to work
        ' out the number of pages, so the two stay in step only if it holds a whole number.
        parazm17.Value = Data.ilWierszyListaUsr
        SelectCommand1.Parameters.Add(parazm17)

        Dim parazm7 As New SqlParameter("@nr_strony", SqlDbType.Decimal, 8)
        parazm7.Value = nrStrony
        SelectCommand1.Parameters.Add(parazm7)

        Dim parazm15 As New SqlParameter("@sortuj_po", SqlDbType.VarChar, 20)
        ' An empty sort column means the caller has no choice yet, so the order returned by
        ' DomyslneSortowanie is used instead.
        If sortujPo = "" Then
            parazm15.Value = DomyslneSortowanie()
        Else
            parazm15.Value = sortujPo
        End If
        SelectCommand1.Parameters.Add(parazm15)

        Dim parazm162 As String
        If cbDostepne.Checked = True Then
            parazm162 = "TAK"
        Else
            parazm162 = "NIE"
        End If
        Dim parazm16 As New SqlParameter("@pokaz_tylko_dostepne", SqlDbType.VarChar, 3)
        parazm16.Value = parazm162
        SelectCommand1.Parameters.Add(parazm16)

        Dim parazm18 As New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        parazm18.Value = sortujKier
        SelectCommand1.Parameters.Add(parazm18)

        Dim parazm8 As New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        ' The total number of matching records comes back through this output parameter and can be
        ' read only after Fill has finished; it is used below for lCount and the pager.
        parazm8.Direction = ParameterDirection.Output
        SelectCommand1.Parameters.Add(parazm8)

        Dim parazm21 As New SqlParameter("@tylko_nowosci", SqlDbType.Char, 3)
        Dim Czy_N As String
        If cbTylkoNowosci.Checked = True Then
            Czy_N = "TAK"
        Else
            Czy_N = "NIE"
        End If
        parazm21.Value = Czy_N
        SelectCommand1.Parameters.Add(parazm21)

        Dim parazm22c21 As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        parazm22c21.Value = GlobalMod.Param(49)
        SelectCommand1.Parameters.Add(parazm22c21)

        ''@tylko_prg_lojal
        Dim parazm22c As New SqlParameter("@tylko_prg_lojal", SqlDbType.Char, 3)
        ' When the loyalty-points checkbox is hidden, "NIE" is sent even if it is still checked
        ' from an earlier state.
        If cbTylkoPunkty.Visible = True Then
            If cbTylkoPunkty.Checked = True Then
                parazm22c.Value = "TAK"
            Else
                parazm22c.Value = "NIE"
            End If
        Else
            parazm22c.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm22c)

        '@tylko_wyprz
        Dim Czy_Wypr As String
        If cbWyprz.Checked = True Then
            Czy_Wypr = "TAK"
        Else
            Czy_Wypr = "NIE"
        End If
        Dim parazm23 As New SqlParameter("@tylko_wyprzedaze", SqlDbType.Char, 3)
        parazm23.Value = Czy_Wypr
        SelectCommand1.Parameters.Add(parazm23)

        'czy_rabaty
        Dim parazm22c2 As New SqlParameter("@tylko_rabaty", SqlDbType.VarChar, 3)
        If cbRabaty.Checked Then
            parazm22c2.Value = "TAK"
        Else
            parazm22c2.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm22c2)

        Dim ileDni As Integer
        ' Blank text means 0 days; otherwise the trimmed text is converted implicitly, so "  7 "
        ' becomes 7, while non-numeric text throws during the conversion before any query is sent.
        If tbIlDniHist.Text.Trim <> "" Then
            ileDni = tbIlDniHist.Text.Trim
        Else
            ileDni = 0
        End If
        Dim parazm202c775 As New SqlParameter("@ile_dni_historii", SqlDbType.Int, 12)
        parazm202c775.Value = ileDni
        SelectCommand1.Parameters.Add(parazm202c775)

        SqlDataAdapter1.SelectCommand = SelectCommand1

        Dim getArt As New DataTable

        ' Open and Fill sit inside Try so that the adapter is disposed and the connection is
        ' closed even when the procedure fails; the exception itself still goes to the caller.
        Try
            'Open the Connection object, and fill the table with the query results
            Conn.Open()
            SqlDataAdapter1.Fill(getArt)
        Finally
            ' Dispose the Adapter
            SqlDataAdapter1.Dispose()
            ' Close the Connection object
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' The result table is added to ViewState under "dtArtykulyLista" together with the page
        ' number, which makes both part of the page's state for later postbacks.
        ViewState.Add("dtArtykulyLista", getArt)
        Me.ViewState("aktualnaStrona") = nrStrony
        ' lCount shows the full record count from the output parameter, not the number of rows on
        ' this page.
        lCount.Text = parazm8.Value

        ' The page count is the total divided by rows per page, rounded up: 45 records at 20 per
        ' page gives 2.25, so 3 pages; 0 records gives 0 pages, and the current page is passed as
        ' an Int32.
        Me.FillPager(Math.Ceiling(parazm8.Value / Convert.ToInt32(Data.ilWierszyListaUsr)), Convert.ToInt32(nrStrony))
        Return getArt
    End Function
#End Region

#Region "--- Odczyt artykulow - start, wybierz magazyny"
    ''' <summary>
    ''' Same parameter building, query and result handling as OdczytArtykulowNormal, but it calls
    ''' SH_SelectArtykulUserAll instead; how that procedure uses the parameters differently is up to
    ''' the procedure itself.
    ''' </summary>
    Protected Function OdczytArtykulowStartowy(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String) As DataTable

        ' As in the other readers, this connection is opened and closed only inside this call.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim SqlDataAdapter1 As New SqlDataAdapter

        Dim SelectCommand1 As New SqlCommand("SH_SelectArtykulUserAll", Conn)
        ' Set SelectCommand1 properties
        SelectCommand1.CommandType = CommandType.StoredProcedure
        ' Select Command parameters
        Dim parazm1 As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parazm1.Value = GlobalMod.Bazamag
        SelectCommand1.Parameters.Add(parazm1)

        Dim parazm19 As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        ' The dropdown is used only when warehouses are switched on in the session and the list
        ' has items; otherwise GlobalMod.Param(16) is sent.
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count = 0 Then
                parazm19.Value = GlobalMod.Param(16)
            Else
                parazm19.Value = dlMagazyny.SelectedValue
            End If
        Else
            parazm19.Value = GlobalMod.Param(16)
        End If
        SelectCommand1.Parameters.Add(parazm19)


        Dim parazm10 As New SqlParameter("@czy_niedostepne_towary", SqlDbType.Char, 3)
        parazm10.Value = GlobalMod.Param(14)
        SelectCommand1.Parameters.Add(parazm10)

        Dim parazm51 As SqlParameter = New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing session value is sent as an empty string, not as null.
        parazm51.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        SelectCommand1.Parameters.Add(parazm51)

        Dim parazm52 As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            parazm52.Value = "TAK"
        Else
            parazm52.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm52)

        '-------------------------------------------------------------------------------------
        Dim parazm9 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A missing client id is treated as 0, so @id_klienta is 0 for visitors without one.
        If HttpContext.Current.Session("IdKlienta") <> 0 Then
            parazm9.Value = HttpContext.Current.Session("IdKlienta")
        Else
            parazm9.Value = 0
        End If
        SelectCommand1.Parameters.Add(parazm9)

        Dim SzukajPoNazwaSZ As String = ""
        ' With the dropdown hidden, the search field is fixed to "NAZWA".
        If dlSzukajPo.Visible = True Then
            SzukajPoNazwaSZ = dlSzukajPo.SelectedValue
        Else
            SzukajPoNazwaSZ = "NAZWA"
        End If

        Dim parazm22 As New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        parazm22.Value = SzukajPoNazwaSZ
        SelectCommand1.Parameters.Add(parazm22)

        Dim parazm222 As New SqlParameter("@string", SqlDbType.VarChar, 20)
        ' The filtered search text is limited by the 20-character size of @string.
        parazm222.Value = FiltrujZnaki(tbWyszukaj.Text)
        SelectCommand1.Parameters.Add(parazm222)

        Dim parazm202 As String
        If cbPromo.Checked = True Then
            parazm202 = "TAK"
        Else
            parazm202 = "NIE"
        End If
        Dim parazm20 As New SqlParameter("@tylko_promocje", SqlDbType.Char, 3)
        parazm20.Value = parazm202
        SelectCommand1.Parameters.Add(parazm20)


        Dim parazm5 As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        parazm5.Value = HttpContext.Current.Session("rodzKat")
        SelectCommand1.Parameters.Add(parazm5)

        Dim Par6 As Decimal
        Dim Par61 As String
        ' "KW" sends the node value as @kod_tree with @id_kategorii 0; any other mode converts the
        ' node value to Decimal for @id_kategorii and sends an empty @kod_tree. A node must be
        ' selected in tvKategorie.
        If HttpContext.Current.Session("rodzKat") = "KW" Then
            Par6 = 0
            Par61 = tvKategorie.SelectedNode.Value
        Else
            Par6 = tvKategorie.SelectedNode.Value
            Par61 = ""
        End If

        Dim parazm6 As New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        parazm6.Value = Par6
        SelectCommand1.Parameters.Add(parazm6)

        Dim parazm13 As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        parazm13.Value = Par61
        SelectCommand1.Parameters.Add(parazm13)

        Dim parazm17 As New SqlParameter("@ilosc_wierszy_tabel", SqlDbType.VarChar, 30)
        ' Same rows-per-page text that is later converted to Int32 for the page count.
        parazm17.Value = Data.ilWierszyListaUsr
        SelectCommand1.Parameters.Add(parazm17)

        Dim parazm7 As New SqlParameter("@nr_strony", SqlDbType.Decimal, 8)
        parazm7.Value = nrStrony
        SelectCommand1.Parameters.Add(parazm7)

        Dim parazm15 As New SqlParameter("@sortuj_po", SqlDbType.VarChar, 20)
        ' An empty sort column falls back to DomyslneSortowanie.
        If sortujPo = "" Then
            parazm15.Value = DomyslneSortowanie()
        Else
            parazm15.Value = sortujPo
        End If
        SelectCommand1.Parameters.Add(parazm15)

        Dim parazm162 As String
        If cbDostepne.Checked = True Then
            parazm162 = "TAK"
        Else
            parazm162 = "NIE"
        End If
        Dim parazm16 As New SqlParameter("@pokaz_tylko_dostepne", SqlDbType.VarChar, 3)
        parazm16.Value = parazm162
        SelectCommand1.Parameters.Add(parazm16)

        Dim parazm18 As New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        parazm18.Value = sortujKier
        SelectCommand1.Parameters.Add(parazm18)

        Dim parazm8 As New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        ' Output parameter with the total record count, read after Fill for the label and the
        ' pager.
        parazm8.Direction = ParameterDirection.Output
        SelectCommand1.Parameters.Add(parazm8)

        Dim parazm21 As New SqlParameter("@tylko_nowosci", SqlDbType.Char, 3)
        Dim Czy_N As String
        If cbTylkoNowosci.Checked = True Then
            Czy_N = "TAK"
        Else
            Czy_N = "NIE"
        End If
        parazm21.Value = Czy_N
        SelectCommand1.Parameters.Add(parazm21)

        Dim parazm22c21 As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        parazm22c21.Value = GlobalMod.Param(49)
        SelectCommand1.Parameters.Add(parazm22c21)

        ''@tylko_prg_lojal
        Dim parazm22c As New SqlParameter("@tylko_prg_lojal", SqlDbType.Char, 3)
        ' Hidden loyalty checkbox always yields "NIE".
        If cbTylkoPunkty.Visible = True Then
            If cbTylkoPunkty.Checked = True Then
                parazm22c.Value = "TAK"
            Else
                parazm22c.Value = "NIE"
            End If
        Else
            parazm22c.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm22c)

        '@tylko_wyprz
        Dim Czy_Wypr As String
        If cbWyprz.Checked = True Then
            Czy_Wypr = "TAK"
        Else
            Czy_Wypr = "NIE"
        End If
        Dim parazm23 As New SqlParameter("@tylko_wyprzedaze", SqlDbType.Char, 3)
        parazm23.Value = Czy_Wypr
        SelectCommand1.Parameters.Add(parazm23)

        'czy_rabaty
        Dim parazm22c2 As New SqlParameter("@tylko_rabaty", SqlDbType.VarChar, 3)
        If cbRabaty.Checked Then
            parazm22c2.Value = "TAK"
        Else
            parazm22c2.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm22c2)

        Dim ileDni As Integer
        ' Blank means 0 days; the trimmed text is otherwise converted to Integer and throws if it
        ' is not a number.
        If tbIlDniHist.Text.Trim <> "" Then
            ileDni = tbIlDniHist.Text.Trim
        Else
            ileDni = 0
        End If
        Dim parazm202c775 As New SqlParameter("@ile_dni_historii", SqlDbType.Int, 12)
        parazm202c775.Value = ileDni
        SelectCommand1.Parameters.Add(parazm202c775)

        SqlDataAdapter1.SelectCommand = SelectCommand1

        Dim getArt As New DataTable

        ' The Try/Finally makes sure the adapter is disposed and an open connection is closed
        ' whether or not Fill succeeds.
        Try
            'Open the Connection object, and fill the table with the query results
            Conn.Open()
            SqlDataAdapter1.Fill(getArt)
        Finally
            ' Dispose the Adapter
            SqlDataAdapter1.Dispose()
            ' Close the Connection object
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' This overwrites the same ViewState keys used by the other two readers, so whichever
        ' reader ran last defines the stored table and page.
        ViewState.Add("dtArtykulyLista", getArt)
        Me.ViewState("aktualnaStrona") = nrStrony
        lCount.Text = parazm8.Value

        ' Pages are counted by rounding up, for example 41 records at 20 rows per page gives 3
        ' pages.
        Me.FillPager(Math.Ceiling(parazm8.Value / Convert.ToInt32(Data.ilWierszyListaUsr)), Convert.ToInt32(nrStrony))
        Return getArt
    End Function
#End Region

#Region "--- Odczyt artykulow - szukaj wszedzie"
    ''' <summary>
    ''' Same steps again, this time calling SH_SelectArtykulUserAnywhere; the parameter list,
    ''' ViewState keys and pager handling match the other two readers exactly.
    ''' </summary>
    Protected Function OdczytArtykulowPrzeszukajWszystkiePola(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String) As DataTable

        ' As above, this connection is opened and closed within this call.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim SqlDataAdapter1 As New SqlDataAdapter

        Dim SelectCommand1 As New SqlCommand("SH_SelectArtykulUserAnywhere", Conn)
        ' Set SelectCommand1 properties
        SelectCommand1.CommandType = CommandType.StoredProcedure
        ' Select Command parameters
        Dim parazm1 As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parazm1.Value = GlobalMod.Bazamag
        SelectCommand1.Parameters.Add(parazm1)

        Dim parazm19 As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        ' The warehouse id comes from the dropdown only when the session flag is "TAK" and the
        ' list is not empty; otherwise GlobalMod.Param(16) is used.
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count = 0 Then
                parazm19.Value = GlobalMod.Param(16)
            Else
                parazm19.Value = dlMagazyny.SelectedValue
            End If
        Else
            parazm19.Value = GlobalMod.Param(16)
        End If
        SelectCommand1.Parameters.Add(parazm19)


        Dim parazm10 As New SqlParameter("@czy_niedostepne_towary", SqlDbType.Char, 3)
        parazm10.Value = GlobalMod.Param(14)
        SelectCommand1.Parameters.Add(parazm10)

        Dim parazm51 As SqlParameter = New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing "CzyPromo" session value becomes an empty string.
        parazm51.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        SelectCommand1.Parameters.Add(parazm51)

        Dim parazm52 As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            parazm52.Value = "TAK"
        Else
            parazm52.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm52)

        '-------------------------------------------------------------------------------------
        Dim parazm9 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A missing or zero client id sends 0.
        If HttpContext.Current.Session("IdKlienta") <> 0 Then
            parazm9.Value = HttpContext.Current.Session("IdKlienta")
        Else
            parazm9.Value = 0
        End If
        SelectCommand1.Parameters.Add(parazm9)

        Dim SzukajPoNazwaSZ As String = ""
        ' @wyszukaj_wg is still sent here from the dropdown or "NAZWA", just as in the other
        ' readers.
        If dlSzukajPo.Visible = True Then
            SzukajPoNazwaSZ = dlSzukajPo.SelectedValue
        Else
            SzukajPoNazwaSZ = "NAZWA"
        End If

        Dim parazm22 As New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        parazm22.Value = SzukajPoNazwaSZ
        SelectCommand1.Parameters.Add(parazm22)

        Dim parazm222 As New SqlParameter("@string", SqlDbType.VarChar, 20)
        ' The search text is filtered by FiltrujZnaki and limited by the parameter's 20-character
        ' size.
        parazm222.Value = FiltrujZnaki(tbWyszukaj.Text)
        SelectCommand1.Parameters.Add(parazm222)

        Dim parazm202 As String
        If cbPromo.Checked = True Then
            parazm202 = "TAK"
        Else
            parazm202 = "NIE"
        End If
        Dim parazm20 As New SqlParameter("@tylko_promocje", SqlDbType.Char, 3)
        parazm20.Value = parazm202
        SelectCommand1.Parameters.Add(parazm20)


        Dim parazm5 As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        parazm5.Value = HttpContext.Current.Session("rodzKat")
        SelectCommand1.Parameters.Add(parazm5)

        Dim Par6 As Decimal
        Dim Par61 As String
        ' The category mode decides whether the node value goes to @kod_tree ("KW") or is
        ' converted to Decimal for @id_kategorii; it needs a selected node in tvKategorie.
        If HttpContext.Current.Session("rodzKat") = "KW" Then
            Par6 = 0
            Par61 = tvKategorie.SelectedNode.Value
        Else
            Par6 = tvKategorie.SelectedNode.Value
            Par61 = ""
        End If

        Dim parazm6 As New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        parazm6.Value = Par6
        SelectCommand1.Parameters.Add(parazm6)

        Dim parazm13 As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        parazm13.Value = Par61
        SelectCommand1.Parameters.Add(parazm13)

        Dim parazm17 As New SqlParameter("@ilosc_wierszy_tabel", SqlDbType.VarChar, 30)
        parazm17.Value = Data.ilWierszyListaUsr
        SelectCommand1.Parameters.Add(parazm17)

        Dim parazm7 As New SqlParameter("@nr_strony", SqlDbType.Decimal, 8)
        parazm7.Value = nrStrony
        SelectCommand1.Parameters.Add(parazm7)

        Dim parazm15 As New SqlParameter("@sortuj_po", SqlDbType.VarChar, 20)
        ' Empty sortujPo uses DomyslneSortowanie.
        If sortujPo = "" Then
            parazm15.Value = DomyslneSortowanie()
        Else
            parazm15.Value = sortujPo
        End If
        SelectCommand1.Parameters.Add(parazm15)

        Dim parazm162 As String
        If cbDostepne.Checked = True Then
            parazm162 = "TAK"
        Else
            parazm162 = "NIE"
        End If
        Dim parazm16 As New SqlParameter("@pokaz_tylko_dostepne", SqlDbType.VarChar, 3)
        parazm16.Value = parazm162
        SelectCommand1.Parameters.Add(parazm16)

        Dim parazm18 As New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        parazm18.Value = sortujKier
        SelectCommand1.Parameters.Add(parazm18)

        Dim parazm8 As New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        ' The total record count comes back in this output parameter after Fill.
        parazm8.Direction = ParameterDirection.Output
        SelectCommand1.Parameters.Add(parazm8)

        Dim parazm21 As New SqlParameter("@tylko_nowosci", SqlDbType.Char, 3)
        Dim Czy_N As String
        If cbTylkoNowosci.Checked = True Then
            Czy_N = "TAK"
        Else
            Czy_N = "NIE"
        End If
        parazm21.Value = Czy_N
        SelectCommand1.Parameters.Add(parazm21)

        Dim parazm22c21 As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        parazm22c21.Value = GlobalMod.Param(49)
        SelectCommand1.Parameters.Add(parazm22c21)

        ''@tylko_prg_lojal
        Dim parazm22c As New SqlParameter("@tylko_prg_lojal", SqlDbType.Char, 3)
        ' A hidden loyalty-points checkbox is sent as "NIE" whatever its Checked state.
        If cbTylkoPunkty.Visible = True Then
            If cbTylkoPunkty.Checked = True Then
                parazm22c.Value = "TAK"
            Else
                parazm22c.Value = "NIE"
            End If
        Else
            parazm22c.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm22c)

        '@tylko_wyprz
        Dim Czy_Wypr As String
        If cbWyprz.Checked = True Then
            Czy_Wypr = "TAK"
        Else
            Czy_Wypr = "NIE"
        End If
        Dim parazm23 As New SqlParameter("@tylko_wyprzedaze", SqlDbType.Char, 3)
        parazm23.Value = Czy_Wypr
        SelectCommand1.Parameters.Add(parazm23)

        'czy_rabaty
        Dim parazm22c2 As New SqlParameter("@tylko_rabaty", SqlDbType.VarChar, 3)
        If cbRabaty.Checked Then
            parazm22c2.Value = "TAK"
        Else
            parazm22c2.Value = "NIE"
        End If
        SelectCommand1.Parameters.Add(parazm22c2)

        Dim ileDni As Integer
        ' Days of history: blank gives 0, text is trimmed and converted to Integer, and
        ' non-numeric input throws.
        If tbIlDniHist.Text.Trim <> "" Then
            ileDni = tbIlDniHist.Text.Trim
        Else
            ileDni = 0
        End If
        Dim parazm202c775 As New SqlParameter("@ile_dni_historii", SqlDbType.Int, 12)
        parazm202c775.Value = ileDni
        SelectCommand1.Parameters.Add(parazm202c775)

        SqlDataAdapter1.SelectCommand = SelectCommand1

        Dim getArt As New DataTable

        ' Adapter disposal and connection close run in Finally, so a failing procedure does not
        ' leave the connection open.
        Try
            'Open the Connection object, and fill the table with the query results
            Conn.Open()
            SqlDataAdapter1.Fill(getArt)
        Finally
            ' Dispose the Adapter
            SqlDataAdapter1.Dispose()
            ' Close the Connection object
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' Stores the table and page number under the same keys the other readers use.
        ViewState.Add("dtArtykulyLista", getArt)
        Me.ViewState("aktualnaStrona") = nrStrony
        lCount.Text = parazm8.Value

        ' Page count is the record total over rows per page rounded up, for example 60 records at
        ' 20 per page gives exactly 3.
        Me.FillPager(Math.Ceiling(parazm8.Value / Convert.ToInt32(Data.ilWierszyListaUsr)), Convert.ToInt32(nrStrony))
        Return getArt
    End Function
#End Region

#End Region

End Class
