' Reads article lists for the shop page from SQL Server stored procedures and binds them to the
' page's grid or card list. OdczytZamiennikow and OdczytArtPowiazanych build the same parameter
' set from session values, page controls and GlobalMod settings, then fill a DataTable. Each of
' them stores the page number and that table in ViewState, writes the total record count to lCount
' and rebuilds the pager through FillPager. ZrodloObrazkow reads one output character that says
' where images come from. The two refresh routines bind the result of OdczytArtykulow and switch
' the add buttons or the empty-list message. Each database method opens and closes the connection
' from GlobalMod.Conn within its own call.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls

Partial Public Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns one page of the substitutes for the article idArtykulu, using the procedure's paging
    ''' and sorting. As a side effect it overwrites the ViewState keys "aktualnaStrona" and
    ''' "dtArtykulyLista", sets lCount and redraws the pager, so it must run after the page controls
    ''' it reads (dlMagazyny, cbTylkoPunkty) exist.
    ''' </summary>
    Protected Function OdczytZamiennikow(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String, ByVal idArtykulu As Decimal) As DataTable
        ' czyta dane dla tabeli z bazy i zwraca wartość, którą przypisujemy do właściwości DataSource odpowiedniej tabeli 
        Dim currConnection As SqlConnection = GlobalMod.Conn
        Dim adpData As New SqlDataAdapter
        ' With CommandType.StoredProcedure, SqlClient binds parameters by name, so the order of
        ' the Add calls below does not matter, but every name must match the procedure's
        ' declaration.
        Dim cmdData As New SqlCommand("SH_SelectZamiennikiUser", currConnection)
        cmdData.CommandType = CommandType.StoredProcedure

        Dim parBaza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBaza_mag.Value = GlobalMod.Bazamag()
        cmdData.Parameters.Add(parBaza_mag)

        Dim parId_magazynu As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        ' The drop-down value is used only when the session flag is exactly "TAK" and the list has
        ' been filled. An empty list, or any other flag value, falls back to GlobalMod.Param(16).
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count = 0 Then
                parId_magazynu.Value = GlobalMod.Param(16)
            Else
                parId_magazynu.Value = dlMagazyny.SelectedValue
            End If
        Else
            parId_magazynu.Value = GlobalMod.Param(16)
        End If
        cmdData.Parameters.Add(parId_magazynu)

        Dim parCzy_niedostepne_towary As New SqlParameter("@czy_niedostepne_towary", SqlDbType.Char, 3)
        parCzy_niedostepne_towary.Value = GlobalMod.Param(14)
        cmdData.Parameters.Add(parCzy_niedostepne_towary)

        Dim parCzyPromo As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' IIf evaluates both branches. Under late binding, a missing session key and an empty
        ' string both compare equal to Nothing, so either case sends "".
        parCzyPromo.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        cmdData.Parameters.Add(parCzyPromo)

        Dim parCzyGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        ' Only the exact string "TAK" turns price groups on. A missing key or any other text sends
        ' "NIE".
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            parCzyGrupyCen.Value = "TAK"
        Else
            parCzyGrupyCen.Value = "NIE"
        End If
        cmdData.Parameters.Add(parCzyGrupyCen)

        Dim parId_Klienta As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A missing session key compares as 0 under late binding, so a visitor with no stored
        ' client id is sent as client 0.
        If HttpContext.Current.Session("IdKlienta") <> 0 Then
            parId_Klienta.Value = HttpContext.Current.Session("IdKlienta")
        Else
            parId_Klienta.Value = 0
        End If
        cmdData.Parameters.Add(parId_Klienta)

        Dim parId_kategorii As New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        ' The category id and tree code are fixed at 0 and an empty string here. These parameters
        ' never carry the page's category state in this call.
        Dim idKategorii As Decimal = 0
        parId_kategorii.Value = idKategorii
        cmdData.Parameters.Add(parId_kategorii)

        Dim parKat_kod_tree As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        Dim parKodTree As String = ""
        parKat_kod_tree.Value = parKodTree
        cmdData.Parameters.Add(parKat_kod_tree)

        Dim parKategoria As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        parKategoria.Value = HttpContext.Current.Session("rodzKat")
        cmdData.Parameters.Add(parKategoria)

        ' Name search with an empty search string, plus "NIE" for promotions only, means no text
        ' or promotion filter is requested from the page.
        Dim parWyszukaj_wg As New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        parWyszukaj_wg.Value = "NAZWA"
        cmdData.Parameters.Add(parWyszukaj_wg)

        Dim parString As New SqlParameter("@string", SqlDbType.VarChar, 20)
        parString.Value = ""
        cmdData.Parameters.Add(parString)

        Dim parTylkoPromocje As New SqlParameter("@tylko_promocje", SqlDbType.Char, 3)
        parTylkoPromocje.Value = "NIE"
        cmdData.Parameters.Add(parTylkoPromocje)

        Dim parIlosc_wierszy_tabel As New SqlParameter("@ilosc_wierszy_tabel", SqlDbType.VarChar, 30)
        parIlosc_wierszy_tabel.Value = ilWierszyListaUsr
        cmdData.Parameters.Add(parIlosc_wierszy_tabel)

        Dim parNr_strony As New SqlParameter("@nr_strony", SqlDbType.Decimal, 8)
        parNr_strony.Value = nrStrony
        cmdData.Parameters.Add(parNr_strony)

        Dim parSortuj_po As New SqlParameter("@sortuj_po", SqlDbType.VarChar, 20)
        ' An empty sort column is replaced by DomyslneSortowanie(). The direction below is passed
        ' through unchanged.
        If sortujPo = "" Then
            parSortuj_po.Value = DomyslneSortowanie() ' domyślne sortowanie
        Else
            parSortuj_po.Value = sortujPo
        End If
        cmdData.Parameters.Add(parSortuj_po)

        Dim parPokaz_tylko_dostepne As New SqlParameter("@pokaz_tylko_dostepne", SqlDbType.VarChar, 3)
        parPokaz_tylko_dostepne.Value = "NIE"
        cmdData.Parameters.Add(parPokaz_tylko_dostepne)

        Dim parSort_kierunek As New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        parSort_kierunek.Value = sortujKier
        cmdData.Parameters.Add(parSort_kierunek)

        Dim parIlosc_rekordow As New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        ' The procedure returns the total number of matching rows across all pages in this output
        ' parameter. It is read only after Fill has finished.
        parIlosc_rekordow.Direction = ParameterDirection.Output
        cmdData.Parameters.Add(parIlosc_rekordow)

        Dim parTylkoNowosci As New SqlParameter("@tylko_nowosci", SqlDbType.Char, 3)
        parTylkoNowosci.Value = "NIE"
        cmdData.Parameters.Add(parTylkoNowosci)

        Dim parObslugaJm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        parObslugaJm.Value = GlobalMod.Param(49)
        cmdData.Parameters.Add(parObslugaJm)

        Dim parIdArtykulu As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 14)
        parIdArtykulu.Value = idArtykulu
        cmdData.Parameters.Add(parIdArtykulu)

        Dim parTylkoPunkty As New SqlParameter("@tylko_prg_lojal", SqlDbType.Char, 3)
        ' The loyalty-points filter counts only while its checkbox is visible. A hidden but
        ' checked box still sends "NIE".
        If cbTylkoPunkty.Visible = True Then
            If cbTylkoPunkty.Checked = True Then
                parTylkoPunkty.Value = "TAK"
            Else
                parTylkoPunkty.Value = "NIE"
            End If
        Else
            parTylkoPunkty.Value = "NIE"
        End If
        cmdData.Parameters.Add(parTylkoPunkty)

        adpData.SelectCommand = cmdData
        Dim tblSource As New DataTable
        Try
            ' The connection is opened explicitly, and Fill leaves an already open connection
            ' open. That is why the Finally block must close it, including when Fill throws.
            currConnection.Open()
            adpData.Fill(tblSource)
        Finally
            adpData.Dispose()
            If currConnection.State = ConnectionState.Open Then
                currConnection.Close()
            End If
        End Try

        ' The whole DataTable is kept in ViewState, so it travels with the page's view state, and
        ' its size grows with the number of rows on the page.
        ViewState("aktualnaStrona") = nrStrony
        ViewState.Add("dtArtykulyLista", tblSource)

        lCount.Text = parIlosc_rekordow.Value

        ' The page count is the total divided by the page size, rounded up. For example, 45
        ' records at 20 rows per page gives 2.25, which becomes 3 pages. A total of 0 gives 0
        ' pages.
        FillPager(Math.Ceiling(parIlosc_rekordow.Value / CInt(ilWierszyListaUsr)), Convert.ToInt32(nrStrony))

        Return tblSource 'zwracamy wartość
    End Function
    ''' <summary>
    ''' Same flow as OdczytZamiennikow, but it calls SH_SelectArtPowiazaneUser to get the articles
    ''' related to idArtykulu. It writes the same ViewState keys, lCount and pager, so whichever of
    ''' the two readers runs last decides what those hold.
    ''' </summary>
    Protected Function OdczytArtPowiazanych(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String, ByVal idArtykulu As Decimal) As DataTable
        ' czyta dane dla tabeli z bazy i zwraca wartość, którą przypisujemy do właściwości DataSource odpowiedniej tabeli 
        Dim adpData As New SqlDataAdapter
        Dim currConnection As SqlConnection = GlobalMod.Conn
        Dim cmdData As New SqlCommand("SH_SelectArtPowiazaneUser", currConnection)
        cmdData.CommandType = CommandType.StoredProcedure

        Dim parBaza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBaza_mag.Value = GlobalMod.Bazamag()
        cmdData.Parameters.Add(parBaza_mag)

        Dim parId_magazynu As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        ' Same warehouse fallback: the drop-down is used only with flag "TAK" and a non-empty
        ' list, and otherwise GlobalMod.Param(16).
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count = 0 Then
                parId_magazynu.Value = GlobalMod.Param(16)
            Else
                parId_magazynu.Value = dlMagazyny.SelectedValue

            End If
        Else
            parId_magazynu.Value = GlobalMod.Param(16)

        End If
        cmdData.Parameters.Add(parId_magazynu)

        Dim parCzy_niedostepne_towary As New SqlParameter("@czy_niedostepne_towary", SqlDbType.Char, 3)
        parCzy_niedostepne_towary.Value = GlobalMod.Param(14)
        cmdData.Parameters.Add(parCzy_niedostepne_towary)

        Dim parCzyPromo As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        parCzyPromo.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))

        cmdData.Parameters.Add(parCzyPromo)

        Dim parCzyGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            parCzyGrupyCen.Value = "TAK"
        Else
            parCzyGrupyCen.Value = "NIE"
        End If
        cmdData.Parameters.Add(parCzyGrupyCen)

        Dim parId_Klienta As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A missing client id compares as 0, so anonymous sessions are sent as client 0.
        If HttpContext.Current.Session("IdKlienta") <> 0 Then
            parId_Klienta.Value = HttpContext.Current.Session("IdKlienta")
        Else
            parId_Klienta.Value = 0
        End If
        cmdData.Parameters.Add(parId_Klienta)

        Dim parId_kategorii As New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        Dim idKategorii As Decimal = 0
        parId_kategorii.Value = idKategorii
        cmdData.Parameters.Add(parId_kategorii)

        Dim parKat_kod_tree As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        Dim parKodTree As String = ""

        parKat_kod_tree.Value = parKodTree
        cmdData.Parameters.Add(parKat_kod_tree)

        Dim parKategoria As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)

        parKategoria.Value = HttpContext.Current.Session("rodzKat")
        cmdData.Parameters.Add(parKategoria)

        Dim parWyszukaj_wg As New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        parWyszukaj_wg.Value = "NAZWA"
        cmdData.Parameters.Add(parWyszukaj_wg)

        Dim parString As New SqlParameter("@string", SqlDbType.VarChar, 20)
        parString.Value = ""
        cmdData.Parameters.Add(parString)

        Dim parTylkoPromocje As New SqlParameter("@tylko_promocje", SqlDbType.Char, 3)
        parTylkoPromocje.Value = "NIE"
        cmdData.Parameters.Add(parTylkoPromocje)

        Dim parIlosc_wierszy_tabel As New SqlParameter("@ilosc_wierszy_tabel", SqlDbType.VarChar, 30)
        parIlosc_wierszy_tabel.Value = ilWierszyListaUsr
        cmdData.Parameters.Add(parIlosc_wierszy_tabel)

        Dim parNr_strony As New SqlParameter("@nr_strony", SqlDbType.Decimal, 8)
        parNr_strony.Value = nrStrony
        cmdData.Parameters.Add(parNr_strony)

        Dim parSortuj_po As New SqlParameter("@sortuj_po", SqlDbType.VarChar, 20)
        ' An empty sort column falls back to DomyslneSortowanie(), as in the substitutes reader.
        If sortujPo = "" Then
            parSortuj_po.Value = DomyslneSortowanie() ' domyślne sortowanie
        Else
            parSortuj_po.Value = sortujPo
        End If
        cmdData.Parameters.Add(parSortuj_po)

        Dim parPokaz_tylko_dostepne As New SqlParameter("@pokaz_tylko_dostepne", SqlDbType.VarChar, 3)
        parPokaz_tylko_dostepne.Value = "NIE"
        cmdData.Parameters.Add(parPokaz_tylko_dostepne)

        Dim parSort_kierunek As New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        parSort_kierunek.Value = sortujKier
        cmdData.Parameters.Add(parSort_kierunek)

        ' This output parameter holds the total number of related articles. It feeds lCount and
        ' the page count after Fill.
        Dim parIlosc_rekordow As New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        parIlosc_rekordow.Direction = ParameterDirection.Output
        cmdData.Parameters.Add(parIlosc_rekordow)

        Dim parTylkoNowosci As New SqlParameter("@tylko_nowosci", SqlDbType.Char, 3)
        parTylkoNowosci.Value = "NIE"
        cmdData.Parameters.Add(parTylkoNowosci)

        Dim parObslugaJm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        parObslugaJm.Value = GlobalMod.Param(49)
        cmdData.Parameters.Add(parObslugaJm)

        Dim parIdArtykulu As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 14)
        parIdArtykulu.Value = idArtykulu
        cmdData.Parameters.Add(parIdArtykulu)

        Dim parTylkoPunkty As New SqlParameter("@tylko_prg_lojal", SqlDbType.Char, 3)
        ' Hidden checkbox means "NIE" whatever its checked state.
        If cbTylkoPunkty.Visible = True Then
            If cbTylkoPunkty.Checked = True Then
                parTylkoPunkty.Value = "TAK"
            Else
                parTylkoPunkty.Value = "NIE"
            End If
        Else
            parTylkoPunkty.Value = "NIE"
        End If
        cmdData.Parameters.Add(parTylkoPunkty)

        adpData.SelectCommand = cmdData
        Dim tblSource As New DataTable
        ' The explicit Open pairs with the Close in Finally, because Fill does not close a
        ' connection it did not open itself.
        Try
            currConnection.Open()
            adpData.Fill(tblSource)

        Finally
            adpData.Dispose()
            If currConnection.State = ConnectionState.Open Then
                currConnection.Close()
            End If
        End Try

        ViewState("aktualnaStrona") = nrStrony
        ViewState.Add("dtArtykulyLista", tblSource)

        lCount.Text = parIlosc_rekordow.Value

        ' The page count rounds up. For example, 41 records at 20 rows gives 3 pages.
        FillPager(Math.Ceiling(parIlosc_rekordow.Value / CInt(ilWierszyListaUsr)), Convert.ToInt32(nrStrony))

        Return tblSource 'zwracamy wartość
    End Function

    ''' <summary>
    ''' Asks the database for a one-character code for the image source of the company
    ''' GlobalMod.Param(11). The procedure is run only for its output parameter.
    ''' </summary>
    Protected Function ZrodloObrazkow() As Char
        ' ustala skąd będą sciągane obrazki: kartoteki, karty, czy wygląd 
        Dim currConnection As SqlConnection = GlobalMod.Conn
        Dim cmdSprawdz As New SqlCommand("SH_GdzieObrazki", currConnection)

        cmdSprawdz.CommandType = CommandType.StoredProcedure

        Dim parBaza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBaza_mag.Value = GlobalMod.Bazamag()
        cmdSprawdz.Parameters.Add(parBaza_mag)

        Dim parId_firmy As New SqlParameter("@id_firmy", SqlDbType.Decimal, 12)
        parId_firmy.Value = GlobalMod.Param(11)
        cmdSprawdz.Parameters.Add(parId_firmy)

        Dim parGdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        parGdzieObrazki.Direction = ParameterDirection.Output
        cmdSprawdz.Parameters.Add(parGdzieObrazki)

        Try
            currConnection.Open()
            ' ExecuteNonQuery is enough because no rows are read, and the output value is set once
            ' the call returns.
            cmdSprawdz.ExecuteNonQuery()
        Finally
            If currConnection.State = ConnectionState.Open Then
                currConnection.Close()
            End If
        End Try

        ' When the procedure leaves the output NULL, the function returns Nothing, which as a Char
        ' is the default character Chr(0). Callers comparing against letter codes therefore match
        ' none of them.
        If IsDBNull(parGdzieObrazki.Value) Then Return Nothing Else Return parGdzieObrazki.Value

    End Function
    ''' <summary>
    ''' Binds the grid to OdczytArtykulow for the given page and sort. The two "add filled" buttons
    ''' are shown only when at least one row was bound. An empty result hides both buttons and puts
    ''' the no-articles message in lError.
    ''' </summary>
    Protected Sub OdswiezZawartosc(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String)
        gvArtykuly.DataSource = OdczytArtykulow(nrStrony, sortujPo, sortujKier)
        gvArtykuly.DataBind()
        If gvArtykuly.Rows.Count < 1 Then
            lbDodajWypelnione.Visible = False
            lbDodajWypelnione2.Visible = False
            lError.Text = "Brak artykułów spełniających wybrane kryteria"
        Else
            lbDodajWypelnione.Visible = True
            lbDodajWypelnione2.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Card-view counterpart of OdswiezZawartosc: it binds the same data to the DataList and sets
    ''' the no-articles message when no items were bound. It leaves the add buttons untouched.
    ''' </summary>
    Protected Sub OdswiezZawartoscKarty(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String)
        dlistArtykuly.DataSource = OdczytArtykulow(nrStrony, sortujPo, sortujKier)
        dlistArtykuly.DataBind()
        If dlistArtykuly.Items.Count < 1 Then
            lError.Text = "Brak artykułów spełniających wybrane kryteria"
        End If
    End Sub

End Class
