' Administers which articles of the selected warehouse are connected to the shop. It lists them in
' a sortable grid with its own pager, lets the user tick rows and save them, and offers bulk
' connect, disconnect and price-level changes per tree category or per whole warehouse. Every
' database call is a stored procedure on GlobalMod.Conn, opened and closed inside the same method.
' Page number, sort column and direction live in ViewState, and every refresh goes through
' OdczytArtykulow, which also redraws the pager. Each write path checks
' GlobalMod.CzyTrwaReplikacja first and brackets its writes with JobStop and JobStart.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.IO
Public Class Artykuly
    Inherits System.Web.UI.Page
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "dbuser"
    Dim haslo As String = "YOUR_PASSWORD"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ''' <summary>
    ''' Tree mode from parameter 12. "KW" builds the multi-level tree, whose node values are tree
    ''' codes. Any other value builds the flat tree, whose node values are numeric category ids, and
    ''' OdczytArtykulow relies on this when it reads the selected node.
    ''' </summary>
    Dim sTypDrzewa As String = GlobalMod.Param(12)
    ''' <summary>
    ''' Computed once per page instance from parameter 43. It serves both as the initial sort column
    ''' and as the fallback whenever the sort expression is empty.
    ''' </summary>
    Private domyslneSortowanie As String = UstawDomyslneSortowanie()
    ''' <summary>
    ''' Ids of articles whose shop price level is missing in the warehouse database. A new page
    ''' object is created for each request, so SprawdzenieCenWSklepie rebuilds this list on every
    ''' request. gvArtykuly_RowDataBound then reads it to paint those rows yellow.
    ''' </summary>
    Private bledneArt As New ArrayList
    Dim ileDniNowosc As String = GlobalMod.Param(46)
    ''' <summary>
    ''' Read from SH_GdzieObrazki while the page object is being built, so every request makes a
    ''' database round trip before Init. Field initializers run in declaration order, and
    ''' ZrodloObrazkow sends bazamag, so this line must stay below that field.
    ''' </summary>
    Dim zrodloObr As Char = ZrodloObrazkow()
    Dim param62 As String = GlobalMod.Param(62)
    Dim ilParam As Integer = 71
    ''' <summary>
    ''' Parameter 31 as a number. Only the value 2 shows grid column 9, adds the "D" filter option
    ''' and makes saves read the always-available checkbox from the form.
    ''' </summary>
    Dim czyStanyMask As Integer = GlobalMod.Param(31)

    ''' <summary>
    ''' All twelve pager links share one handler, and the target page travels in each link's
    ''' CommandArgument, which FillPager sets. The wiring happens in Init so the handlers already
    ''' exist when postback events are raised.
    ''' </summary>
    Private Sub Artykuly_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        AddHandler lb0.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb1.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb2.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb3.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb4.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb5.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb6.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb7.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb8.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb9.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb10.Command, New CommandEventHandler(AddressOf LinkButton_Command)
        AddHandler lb11.Command, New CommandEventHandler(AddressOf LinkButton_Command)
    End Sub

    ''' <summary>
    ''' On the first request it builds the lists and the tree in dependency order and binds page 1.
    ''' On postbacks it only refreshes the wrong-price state, control enabling and messages, and
    ''' leaves data reloads to the event handlers that run after it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ViewState("aktualnaStrona") = 1
            ' The confirmation runs in the browser. Cancelling returns false, so no postback
            ' reaches bSynch_Click. Confirming calls showProgress and lets the postback proceed.
            bSynch.Attributes.Add("onclick", "if(confirm('Artykuły oznaczone w programie WF-Mag jako ""Artykuł aktywny w systemach zewnętrznych"" zostaną podłączone do sklepu. Jednocześnie odłączone zostaną artykuły, które były podłączone dotychczas. \n \n Czy na pewno wykonać synchronizację ?')) { showProgress(); return true; } else { return false; }")

            ' Parameter 47 equal to "NIE" turns off the tree's client script, so expanding and
            ' collapsing nodes makes round trips to the server; any other value keeps them in the
            ' browser.
            If GlobalMod.Param(47) = "NIE" Then
                tvKategorie.EnableClientScript = False
            Else
                tvKategorie.EnableClientScript = True
            End If

            ' Runs before the grid is bound, so bledneArt and the filter list already hold the
            ' wrong-price data that row binding and OdczytArtykulow read.
            SprawdzenieBlednychCen()

            ' Must come before PobierzCeny and tree building, because both read
            ' dlMagazyny.SelectedValue, which this call sets.
            WypelnijMagazyny()

            ' An empty result means the selected warehouse offers no common price level, and the
            ' page then switches to default prices only.
            Dim dtCeny As DataTable = PobierzCeny()

            'JeĹĽeli w wybranym magazynie mam wszystkie ceny to mogÄ‚â€žuĹĽywaÄ‚â€žjednego poziomu ceny dla wszystkiego
            If dtCeny.Rows.Count <> 0 Then
                dlCeny.DataSource = dtCeny
                dlCeny.DataValueField = "ID_CENY"
                dlCeny.DataTextField = "NAZWA"
                dlCeny.DataBind()
                lDlCeny.Text = ""
            Else
                'JeĹĽeli nie mam wszystkich cen to mogÄ‚â€ž uĹĽywaÄ‚â€ždÄ‚Â„ugo tylko ceny odkodowania i powinienem ustawiÄ‚â€ž to w parametrzech
                lDlCeny.CssClass = "obszKomWazne"
                lDlCeny.Text = ZawinTekst("W tym magazynie nie możesz użyć jednego poziomu cen dla wszystkich artykułów. Grupowo możesz jedynie podłączyć artykuły z cenami domyślnymi z WF-Maga.")
                cbCenyDom.Checked = True
                ' Saving parameter 18 as "TAK" also updates GlobalMod.Param(18) in memory, so the
                ' Select Case below and row binding both see default prices.
                ZapisParametrow(18, "TAK")
                cbCenyDom.Enabled = False
                dlCeny.Enabled = False
            End If

            ' Re-applies the stored choice. Values other than "TAK" and "NIE" leave the checkbox
            ' and the list as they were set above.
            Select Case GlobalMod.Param(18)
                Case "TAK"
                    cbCenyDom.Checked = True
                    dlCeny.Enabled = False
                Case "NIE"
                    cbCenyDom.Checked = False
                    dlCeny.Enabled = True
            End Select

            ' Both tree builders select a node, which OdczytArtykulow needs. Only the first root
            ' node loses its checkbox, so it never appears in CheckedNodes for the bulk buttons.
            If sTypDrzewa = "KW" Then
                WypelnijDrzewoWielopoziomowe()
                tvKategorie.Nodes(0).ShowCheckBox = False
                RozwinGalazGlowna()
            Else
                WypelnijDrzewo()
                tvKategorie.Nodes(0).ShowCheckBox = False
            End If

            WypelnijDlSzukajPo()

            ' Sets the price controls, their tooltips and the visibility of column 9 from the
            ' database before the grid is bound, so the hidden-column state is final when rows are
            ' created. It also overrides cbCenyDom.Checked with the stored parameter 18.
            OdczytParametrow()

            ' The sort column is set explicitly to the default one, so a first click on that
            ' column's header toggles the direction to DESC instead of re-sorting ASC.
            GridViewSortDirection = "ASC"
            GridViewSortExpression = domyslneSortowanie

            gvArtykuly.DataSource = OdczytArtykulow(1, GridViewSortExpression, GridViewSortDirection)

            ' Data.ilWierszyListaAdm is also sent to the stored procedure as the rows-per-page
            ' value, which keeps the grid size and the server-side page size equal.
            gvArtykuly.PageSize = Data.ilWierszyListaAdm
            gvArtykuly.DataBind()

        Else
            ' Runs on every postback before any event handler, because bledneArt lives for only
            ' one request and the filter list must match the current wrong-price count.
            SprawdzenieBlednychCen()

            dlCeny.Enabled = True

            cbCenyDom.Enabled = True

            'Jeżeli chcę podłączyć grupowo artykuły z cenami domyślnymi to muszę odblokować ceny

            If cbCenyDom.Checked Then
                ' Both controls were re-enabled above, and now the price list follows the
                ' checkbox. dlMagazyny_SelectedIndexChanged runs later and can disable them again
                ' for a warehouse without common prices.
                dlCeny.Enabled = False
            Else
                dlCeny.Enabled = True
            End If

            ' Labels keep their text in ViewState, so old messages are cleared here before
            ' handlers write new ones. The PreRender handlers scroll only to labels that still
            ' have text.
            linfoKat.Text = ""
            lInfoZmianaCen.Text = ""
            lError.Text = ""
            lSynchro.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Builds the multi-level category tree for the selected warehouse from one flat table. Rows
    ''' with an empty KOD_TREE become root nodes, and DodajPodwezly hangs the coded rows beneath
    ''' them. The tree is cleared first, so repeated calls after a warehouse change do not duplicate
    ''' nodes.
    ''' </summary>
    Protected Sub WypelnijDrzewoWielopoziomowe()
        ' Inicjalizujemy 
        Dim da As New SqlDataAdapter
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_SelectKategoriaTreeMag", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim paramBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaMag.Value = bazamag
        com.Parameters.Add(paramBazaMag)
        Dim paramIdMagazynu As New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        paramIdMagazynu.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(paramIdMagazynu)

        da.SelectCommand = com

        ' Czyścimy drzewo
        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If

        ' Tworzymy kolekcję węzłów
        Dim dt As New DataTable

        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wypełniamy DataTable
            da.Fill(dt)
            Dim nodeIteracja As TreeNode
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim kodTree As String = dt.Rows(i).Item("KOD_TREE").ToString.Trim
                ' Each row with an empty code becomes a root and receives every three-character
                ' code as a child, so several empty-code rows would each get the same subtree.
                If kodTree = "" Then
                    ' Tworzymy węzeł główny
                    nodeIteracja = New TreeNode(dt.Rows(i).Item("nazwa").ToString)
                    nodeIteracja.Value = kodTree
                    ' Dodajemy węzeł do kolekcji
                    tvKategorie.Nodes.Add(nodeIteracja)
                    ' Selecting each root in turn leaves the last root selected. RozwinGalazGlowna
                    ' expands that root, and OdczytArtykulow reads it as the current filter.
                    nodeIteracja.Select()
                    ' Dodajemy podwęzły rekurencyjnie
                    DodajPodwezly(nodeIteracja, "", dt)
                End If
            Next
        Finally
            ' The collapse runs in Finally, so even a failed fill leaves the tree collapsed before
            ' RozwinGalazGlowna reopens the selected branch.
            tvKategorie.CollapseAll()
            ' Czyścimy zasoby
            da.Dispose()

            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Attaches a node's children recursively. It scans the whole table and keeps the codes that
    ''' equal the parent code once their last three characters are removed: for parent "" the code
    ''' "001" matches, and for parent "001" the code "001004" matches. Each call rescans every row,
    ''' so the cost grows with the square of the row count. Non-empty codes are expected to be at
    ''' least three characters long, since Remove always takes three.
    ''' </summary>
    Protected Sub DodajPodwezly(ByVal node As TreeNode, ByVal kodTree As String, ByVal dtKategorieTree As DataTable)
        ' Dodajemy wszystkie węzły, których kod nadrzędny jest równy "kodTree".
        For i As Integer = 0 To dtKategorieTree.Rows.Count - 1
            Dim iteracjiKodTree As String = dtKategorieTree.Rows(i).Item("kod_tree").ToString.Trim
            If iteracjiKodTree = "" Then Continue For
            If iteracjiKodTree.Remove(iteracjiKodTree.Length - 3, 3) = kodTree Then
                ' Tworzymy nowy węzeł
                Dim nodeIteracja As TreeNode
                nodeIteracja = New TreeNode(dtKategorieTree.Rows(i).Item("nazwa").ToString.Trim)
                nodeIteracja.Value = iteracjiKodTree
                ' Dodajemy podwęzeł.
                node.ChildNodes.Add(nodeIteracja)
                ' Dodajemy wszystkie działy podwęzła.
                DodajPodwezly(nodeIteracja, iteracjiKodTree, dtKategorieTree)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts and collects the articles with missing price levels, shows the warning when there are
    ''' any, and then brings the "C" filter option in line with the warning text.
    ''' </summary>
    Private Sub SprawdzenieBlednychCen()
        Dim ile As Decimal = SprawdzenieCenWSklepie()

        If ile <> 0 Then
            lBledneCeny.CssClass = "obszKomWazne"
            lBledneCeny.Text = "Uwaga! Dla " & ile & " artykułów wykryto, że w programie WF-Mag nie istnieją dla nich ceny użyte w sklepie. Najprawdopodobniej przyczyną jest odłączenie w programie WF-Mag rubryki cenowej, która uprzednio została użyta w sklepie. Takie towary zostały tutaj oznaczone na żółto, a w ofercie sklepu nie będą dostępne. Możesz je odłączyć ze sklepu lub zmienić dla nich poziom ceny."
        Else
            lBledneCeny.Text = ""
        End If

        ' Called after the label is set, because WypelnijDlPokaz decides from lBledneCeny.Text
        ' whether the "C" option should exist.
        WypelnijDlPokaz()
    End Sub


    Protected Function ZrodloObrazkow() As Char

        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_GdzieObrazki", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim paramBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaMag.Value = bazamag
        com.Parameters.Add(paramBazaMag)
        Dim paramIdFirmy As New SqlParameter("@id_firmy", SqlDbType.Decimal, 12)
        paramIdFirmy.Value = GlobalMod.Param(11)
        com.Parameters.Add(paramIdFirmy)


        Dim paramGdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        paramGdzieObrazki.Direction = ParameterDirection.Output


        com.Parameters.Add(paramGdzieObrazki)

        Try
            connection.Open()
            com.ExecuteNonQuery()
        Finally
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        Dim wynik As Char

        ' A NULL answer becomes Chr(0), so callers always receive a character rather than an
        ' exception.
        If IsDBNull(paramGdzieObrazki.Value) Then
            wynik = Chr(0)
        Else
            wynik = paramGdzieObrazki.Value
        End If

        Return wynik

    End Function
    ''' <summary>
    ''' The sort direction, kept in ViewState across postbacks; a missing value reads as "ASC".
    ''' </summary>
    Private Property GridViewSortDirection() As String
        Get
            Return IIf(ViewState("SortDirection") = Nothing, "ASC", ViewState("SortDirection"))
        End Get
        Set(ByVal value As String)
            ViewState("SortDirection") = value
        End Set
    End Property

    ''' <summary>
    ''' The sort column, kept in ViewState. A missing value reads as an empty string, which
    ''' OdczytArtykulow replaces with domyslneSortowanie.
    ''' </summary>
    Private Property GridViewSortExpression() As String
        Get
            Return IIf(ViewState("SortExpression") = Nothing, String.Empty, ViewState("SortExpression"))
        End Get
        Set(ByVal value As String)
            ViewState("SortExpression") = value
        End Set
    End Property

    ' When the user clicks the column to sort by, the sort direction is toggled:
    ' ASC - switch to descending order
    ' DESC - switch to ascending order

    Private Function GetSortDirection() As String

        ' Determine the sort direction.
        Select Case GridViewSortDirection

            ' Flips the stored direction and returns the new one, so each call changes state. A
            ' value other than ASC or DESC is returned unchanged.
            Case "ASC"
                GridViewSortDirection = "DESC"

            Case "DESC"
                GridViewSortDirection = "ASC"

        End Select

        ' Return the sort direction.
        Return GridViewSortDirection

    End Function

    ''' <summary>
    ''' Reloads the grid at the page number carried by the clicked pager link and keeps the current
    ''' sort. Unlike OdswiezZawartosc, it does not touch the no-results message.
    ''' </summary>
    Private Sub LinkButton_Command(ByVal sender As Object, ByVal e As CommandEventArgs)
        gvArtykuly.DataSource = OdczytArtykulow(e.CommandArgument, GridViewSortExpression, GridViewSortDirection)

        gvArtykuly.PageSize = Data.ilWierszyListaAdm
        gvArtykuly.DataBind()
    End Sub

    ''' <summary>
    ''' Clicking the column that is already sorted flips the direction, while clicking another
    ''' column keeps the current direction. For example, with NAZWA ASC, a click on NAZWA gives
    ''' NAZWA DESC, and a click on INDEKS_HANDLOWY after that gives INDEKS_HANDLOWY DESC. Either way
    ''' the list returns to page 1.
    ''' </summary>
    Protected Sub gvArtykuly_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs)

        ' Sprawdzamy wyrażenie sortowania.
        If (GridViewSortExpression = e.SortExpression) Then

            ' Odświeżamy zawartość
            OdswiezZawartosc(1, GridViewSortExpression, GetSortDirection())
        Else
            GridViewSortExpression = e.SortExpression

            ' Odświeżamy zawartość
            OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
        End If

    End Sub

    ''' <summary>
    ''' Page number kept in ViewState, reading 1 when nothing is stored.
    ''' </summary>
    Private Property PageIndex() As Decimal
        Get
            Return IIf(ViewState("PageIndex") = Nothing, 1, ViewState("PageIndex"))
        End Get
        Set(ByVal value As Decimal)
            ViewState("PageIndex") = value
        End Set
    End Property

    ''' <summary>
    ''' Reads every stored parameter and applies three of them: 18 sets the default-prices checkbox,
    ''' 13 labels the price list, and 31 sets the visibility of grid column 9. Other ids only pass
    ''' through the loop.
    ''' </summary>
    Protected Sub OdczytParametrow()

        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_SelectParametry", connection)
        com.CommandType = CommandType.StoredProcedure

        Dim dr As SqlDataReader = Nothing

        Try
            connection.Open()
            dr = com.ExecuteReader

            While dr.Read
                Dim id_parametru As Integer = dr.Item("id_parametru")
                Dim opis_parametru As String = dr.Item("opis_parametru").ToString
                Dim wartosc_parametru As String = dr.Item("wartosc_parametru").ToString
                Dim wartosc_parametru_default As String = dr.Item("wartosc_parametru_default").ToString
                Dim opis_parametru_krotki As String = dr.Item("opis_parametru_krotki").ToString

                Dim wart As String = ""
                ' Visual Basic treats Nothing as an empty string in this comparison, so an empty
                ' default adds no suffix. For description "Ceny" and default "TAK" the tooltip
                ' reads "Ceny. Domyślnie: TAK"; without a default it reads "Ceny. ".
                If wartosc_parametru_default <> Nothing Then
                    wart = "Domyślnie: " & wartosc_parametru_default
                End If

                Dim tooltip As String = opis_parametru & ". " & wart

                Select Case id_parametru
                    Case 18
                        Label18.Text = opis_parametru_krotki
                        Label18.ToolTip = tooltip

                        If wartosc_parametru = "TAK" Then
                            cbCenyDom.Checked = True
                        Else
                            cbCenyDom.Checked = False
                        End If

                        cbCenyDom.ToolTip = tooltip
                    Case 13
                        Label13.Text = opis_parametru_krotki
                        Label13.ToolTip = tooltip

                        dlCeny.ToolTip = tooltip
                    Case 31
                        ' The string value is compared with the number 2 through implicit
                        ' conversion. Column 9 is shown only for 2 and hidden for any other value.
                        If wartosc_parametru = 2 Then
                            gvArtykuly.Columns(9).Visible = True
                        Else
                            gvArtykuly.Columns(9).Visible = False
                        End If
                End Select
            End While
        Finally
            ' The reader is closed before the connection, and only when it was opened and is still
            ' open.
            If Not dr Is Nothing Then
                If dr.IsClosed Then

                Else
                    dr.Close()
                End If
            End If
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads one page of articles for the selected warehouse, tree node, search text and filter,
    ''' sorted by the given column and direction. Besides the rows, the procedure returns the total
    ''' match count and the connected count through output parameters, which feed the count label
    ''' and the pager. The page number is stored in ViewState so that later saves and bulk actions
    ''' can reload the same page.
    ''' </summary>
    Protected Function OdczytArtykulow(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String) As DataTable
        ' Odczytujemy rekordy

        ' Inicjalizujemy połączenie
        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_SelectArtykulMagAdm", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)
        Dim id_magazynu As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        id_magazynu.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynu)

        Dim gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzieObrazki.Value = zrodloObr
        com.Parameters.Add(gdzieObrazki)

        ' The texts of the search list are mapped to column names. A hidden list searches by
        ' NAZWA, and an unmatched text leaves the column name empty.
        Dim wyszukaj_wg As String = ""
        If Not dlSzukajPo.Visible Then
            wyszukaj_wg = "NAZWA"
        Else
            If dlSzukajPo.SelectedValue = "Nazwa artykułu" Then
                wyszukaj_wg = "NAZWA"
            ElseIf dlSzukajPo.SelectedValue = "Indeks katalogowy" Then
                wyszukaj_wg = "INDEKS_KATALOGOWY"
            ElseIf dlSzukajPo.SelectedValue = "Indeks handlowy" Then
                wyszukaj_wg = "INDEKS_HANDLOWY"
            ElseIf dlSzukajPo.SelectedValue = "Nazwa cd. artykułu" Then
                wyszukaj_wg = "NAZWA2"
            End If
        End If

        Dim wyszukaj_wgp As New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        wyszukaj_wgp.Value = wyszukaj_wg
        com.Parameters.Add(wyszukaj_wgp)

        Dim selStrings As New SqlParameter("@string", SqlDbType.VarChar, 20)
        ' Apostrophes and percent signs are stripped from the search text before it is sent.
        selStrings.Value = FiltrujZnaki(tbWyszukaj.Text)
        com.Parameters.Add(selStrings)

        Dim sTypDrzewap As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        sTypDrzewap.Value = sTypDrzewa
        com.Parameters.Add(sTypDrzewap)

        Dim idKategoriip As SqlParameter
        Dim kodTreep As SqlParameter
        Dim idKategorii As Decimal
        Dim kodTree As String

        ' In KW mode the node value is a tree code and the category id is 0. In the other mode the
        ' value is converted to a category id and the code is empty, so the flat tree's root, with
        ' value 0, sends category 0.
        If sTypDrzewa = "KW" Then
            idKategorii = 0
            kodTree = tvKategorie.SelectedNode.Value
        Else
            idKategorii = tvKategorie.SelectedNode.Value
            kodTree = ""
        End If

        idKategoriip = New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        idKategoriip.Value = idKategorii
        com.Parameters.Add(idKategoriip)

        kodTreep = New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        kodTreep.Value = kodTree
        com.Parameters.Add(kodTreep)

        ' Ilość wierszy przypadająca na jedną stronę
        Dim ilWierszyTabel As New SqlParameter("@ilosc_wierszy_tabel", SqlDbType.VarChar, 30)
        ilWierszyTabel.Value = Data.ilWierszyListaAdm
        com.Parameters.Add(ilWierszyTabel)

        ' Numer bieżącej strony
        Dim bNrStrony As New SqlParameter("@nr_strony", SqlDbType.Decimal, 12)
        bNrStrony.Value = nrStrony
        com.Parameters.Add(bNrStrony)


        ' Sortuj_po po wyraĹĽeniu sortowania.
        Dim bsortuj_po As New SqlParameter("@sortuj_po", SqlDbType.VarChar, 20)
        ' An empty sort column, as after a tree or warehouse change, falls back to the default
        ' from parameter 43.
        If sortujPo = "" Then
            bsortuj_po.Value = domyslneSortowanie
        Else
            bsortuj_po.Value = sortujPo
        End If
        com.Parameters.Add(bsortuj_po)

        ' Sortuj_po po kierunku sortowania.
        Dim bsortuj_kier As New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        bsortuj_kier.Value = sortujKier
        com.Parameters.Add(bsortuj_kier)

        ' The selected filter code (W, N, Z, F, NF, P, D or C, built in WypelnijDlPokaz) goes to
        ' the procedure as it is.
        Dim tylko_nie_zaz As New SqlParameter("@tylko_nie_zaznaczone", SqlDbType.Char, 3)
        tylko_nie_zaz.Value = dlPokaz.SelectedValue
        com.Parameters.Add(tylko_nie_zaz)


        ' These are read after Fill. p1 holds the total number of matching articles, and p2 the
        ' number of those already connected to the shop.
        Dim p1 As SqlParameter = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        p1.Direction = ParameterDirection.Output
        com.Parameters.Add(p1)

        Dim p2 As SqlParameter = New SqlParameter("@ilosc_rekordow_sklep", SqlDbType.Decimal, 10)
        p2.Direction = ParameterDirection.Output
        com.Parameters.Add(p2)

        da.SelectCommand = com
        Dim dt As New DataTable
        ' Allows the listing up to 600 seconds instead of the default command timeout.
        com.CommandTimeout = 600
        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wypełniamy DataTable
            da.Fill(dt)
        Finally
            ' Czyścimy zasoby
            da.Dispose()

            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        ' Stored before the pager is drawn, so the handlers that refresh after a write reload this
        ' same page.
        ViewState("aktualnaStrona") = nrStrony
        lCount.Text = p1.Value & " (podłączonych: " & p2.Value & ")"
        ' The page count is rounded up: 45 matches at 20 rows per page give Math.Ceiling(2.25) = 3
        ' pages.
        FillPager(Math.Ceiling(p1.Value / Data.ilWierszyListaAdm), nrStrony)
        Return dt
    End Function

    ''' <summary>
    ''' Maps the display text of parameter 43 to a column name. Any text other than the three known
    ''' ones, including an empty one, gives NAZWA.
    ''' </summary>
    Private Function UstawDomyslneSortowanie() As String
        Dim wartosc As String = GlobalMod.Param(43)
        If wartosc = "Nazwa" Then
            wartosc = "NAZWA"
        ElseIf wartosc = "Indeks katalogowy" Then
            wartosc = "INDEKS_KATALOGOWY"
        ElseIf wartosc = "Indeks handlowy" Then
            wartosc = "INDEKS_HANDLOWY"
        Else
            wartosc = "NAZWA"
        End If
        Return wartosc
    End Function

    ''' <summary>
    ''' Draws a pager of ten numbered links, lb1 to lb10, with lb0 jumping to the previous block of
    ''' ten and lb11 to the next block. Pages are grouped in blocks of 1-10, 11-20 and so on. The
    ''' block containing nrStrony is shown, positions past the last page are hidden, and the current
    ''' page gets the stronaWyb style. With fewer than two pages every link is hidden.
    ''' </summary>
    Private Sub FillPager(ilStron As Integer, nrStrony As Integer)

        ' Jeżeli jest tylko jedna strona ukryj pager
        If ilStron < 2 Then

            lb0.Visible = False
            lb1.Visible = False
            lb2.Visible = False
            lb3.Visible = False
            lb4.Visible = False
            lb5.Visible = False
            lb6.Visible = False
            lb7.Visible = False
            lb8.Visible = False
            lb9.Visible = False
            lb10.Visible = False
            lb11.Visible = False

        Else
            ' liczba is the last page number of the current block, and cyfra is the position
            ' inside it, from 1 to 10. Page 14 gives liczba 20 and cyfra 4. Page 20 gives liczba
            ' 20 and cyfra 10, because 20 Mod 10 is 0.
            Dim liczba As Integer = Math.Ceiling(nrStrony / 10) * 10
            Dim cyfra As Integer = nrStrony Mod 10
            If cyfra = 0 Then
                cyfra = 10
            End If

            ' Index 0 stands for lb0, 1 to 10 for the numbered links and 11 for lb11. For each
            ' index, the first part sets the visibility of the edge links and hides positions
            ' after the current one. The second part then reshows and labels every position that
            ' still holds a real page.
            For i As Integer = 0 To (10 + 1)
                ' Jeżeli to ostatnie 10 stron
                If Math.Ceiling(nrStrony / 10) = Math.Ceiling(ilStron / 10) Then

                    lb11.Visible = False

                    ' Jeżeli są tylko ostatnie 10
                    If Math.Ceiling(ilStron / 10) = 1 Then
                        lb0.Visible = False
                    Else
                        lb0.Visible = True
                    End If

                    ' Ukryj linki oraz etykiety za ostatnią stroną
                    If (i > cyfra) Then
                        Select Case i
                            Case 1
                                lb1.Visible = False
                                lab1.Visible = False
                            Case 2
                                lb2.Visible = False
                                Lab2.Visible = False
                            Case 3
                                lb3.Visible = False
                                Lab3.Visible = False
                            Case 4
                                lb4.Visible = False
                                Lab4.Visible = False
                            Case 5
                                lb5.Visible = False
                                Lab5.Visible = False
                            Case 6
                                lb6.Visible = False
                                Lab6.Visible = False
                            Case 7
                                lb7.Visible = False
                                Lab7.Visible = False
                            Case 8
                                lb8.Visible = False
                                Lab8.Visible = False
                            Case 9
                                lb9.Visible = False
                                Lab9.Visible = False
                            Case 10
                                lb10.Visible = False
                                Lab10.Visible = False

                        End Select
                    End If

                Else
                    ' Jeżeli to dowolne inne
                    If liczba = 10 Then
                        lb0.Visible = False
                        If ilStron > 10 Then
                            lb11.Visible = True
                        End If
                        If (i > cyfra) Then
                            Select Case i
                                Case 1
                                    lb1.Visible = False
                                    lab1.Visible = False
                                Case 2
                                    lb2.Visible = False
                                    Lab2.Visible = False
                                Case 3
                                    lb3.Visible = False
                                    Lab3.Visible = False
                                Case 4
                                    lb4.Visible = False
                                    Lab4.Visible = False
                                Case 5
                                    lb5.Visible = False
                                    Lab5.Visible = False
                                Case 6
                                    lb6.Visible = False
                                    Lab6.Visible = False
                                Case 7
                                    lb7.Visible = False
                                    Lab7.Visible = False
                                Case 8
                                    lb8.Visible = False
                                    Lab8.Visible = False
                                Case 9
                                    lb9.Visible = False
                                    Lab9.Visible = False
                                Case 10
                                    lb10.Visible = False
                                    Lab10.Visible = False

                            End Select
                        End If
                    Else
                        ' A middle block shows both the previous-block and the next-block links.
                        lb0.Visible = True
                        lb11.Visible = True
                    End If

                End If
                ' Only indexes whose page number, liczba - 10 + i, does not exceed the page count
                ' are set. With 23 pages and page 14, liczba is 20, so positions 1 to 10 become
                ' pages 11 to 20, and index 11 qualifies because 21 ≤ 23.
                If (liczba - 10 + i) < ilStron + 1 Then
                    Select Case i
                        Case 0
                            lb0.CssClass = "pager"
                            ' The previous-block link targets the first page of the previous
                            ' block: liczba 20 gives page 1, and liczba 30 gives page 11. In the
                            ' first block this link is hidden.
                            lb0.CommandArgument = "" & (liczba - 19)

                        Case 1
                            lb1.CssClass = "pager"
                            lb1.Visible = True
                            lb1.Text = "" & (liczba - 9)
                            lb1.CommandArgument = "" & (liczba - 9)
                            lab1.Visible = True
                        Case 2
                            lb2.CssClass = "pager"
                            lb2.Visible = True
                            lb2.Text = "" & (liczba - 8)
                            lb2.CommandArgument = "" & (liczba - 8)
                            Lab2.Visible = True
                        Case 3
                            lb3.CssClass = "pager"
                            lb3.Visible = True
                            lb3.Text = "" & (liczba - 7)
                            lb3.CommandArgument = "" & (liczba - 7)
                            Lab3.Visible = True
                        Case 4
                            lb4.CssClass = "pager"
                            lb4.Visible = True
                            lb4.Text = "" & (liczba - 6)
                            lb4.CommandArgument = "" & (liczba - 6)
                            Lab4.Visible = True
                        Case 5
                            lb5.CssClass = "pager"
                            lb5.Visible = True
                            lb5.Text = "" & (liczba - 5)
                            lb5.CommandArgument = "" & (liczba - 5)
                            Lab5.Visible = True

                        Case 6
                            lb6.CssClass = "pager"
                            lb6.Visible = True
                            lb6.Text = "" & (liczba - 4)
                            lb6.CommandArgument = "" & (liczba - 4)
                            Lab6.Visible = True

                        Case 7
                            lb7.CssClass = "pager"
                            lb7.Visible = True
                            lb7.Text = "" & (liczba - 3)
                            lb7.CommandArgument = "" & (liczba - 3)
                            Lab7.Visible = True

                        Case 8
                            lb8.CssClass = "pager"
                            lb8.Visible = True
                            lb8.Text = "" & (liczba - 2)
                            lb8.CommandArgument = "" & (liczba - 2)
                            Lab8.Visible = True

                        Case 9
                            lb9.CssClass = "pager"
                            lb9.Visible = True
                            lb9.Text = "" & (liczba - 1)
                            lb9.CommandArgument = "" & (liczba - 1)
                            Lab9.Visible = True

                        Case 10
                            lb10.CssClass = "pager"
                            lb10.Visible = True
                            lb10.Text = "" & liczba
                            lb10.CommandArgument = "" & liczba
                            Lab10.Visible = True

                        Case 11
                            lb11.CssClass = "pager"
                            ' The next-block link targets the first page of the following block,
                            ' which is 21 when liczba is 20.
                            lb11.CommandArgument = "" & (liczba + 1)
                    End Select

                    ' The current page is restyled, and its text is reset to nrStrony, which
                    ' equals liczba - 10 + cyfra.
                    If cyfra = i Then
                        Select Case i
                            Case 1
                                lb1.CssClass = "stronaWyb"
                                lb1.Text = nrStrony
                            Case 2
                                lb2.CssClass = "stronaWyb"
                                lb2.Text = nrStrony
                            Case 3
                                lb3.CssClass = "stronaWyb"
                                lb3.Text = nrStrony
                            Case 4
                                lb4.CssClass = "stronaWyb"
                                lb4.Text = nrStrony
                            Case 5
                                lb5.CssClass = "stronaWyb"
                                lb5.Text = nrStrony
                            Case 6
                                lb6.CssClass = "stronaWyb"
                                lb6.Text = nrStrony
                            Case 7
                                lb7.CssClass = "stronaWyb"
                                lb7.Text = nrStrony
                            Case 8
                                lb8.CssClass = "stronaWyb"
                                lb8.Text = nrStrony
                            Case 9
                                lb9.CssClass = "stronaWyb"
                                lb9.Text = nrStrony
                            Case 10
                                lb10.CssClass = "stronaWyb"
                                lb10.Text = nrStrony
                        End Select
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the flat category tree. One root is labelled from parameter 62, or "Wszystkie" when
    ''' that is empty, gets value 0 and is selected. Under it goes one child per category row,
    ''' carrying the category id.
    ''' </summary>
    Protected Sub WypelnijDrzewo()
        'Inicjalizujemy 

        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_SelectKategoriaMagazynMag", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)
        Dim id_magazynu As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        id_magazynu.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynu)


        da.SelectCommand = com

        ' Czyścimy drzewo
        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If

        ' Tworzymy kolekcję węzłów
        Dim dt As New DataTable
        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wypełniamy DataTable
            da.Fill(dt)


            Dim nodeIteracja As TreeNode
            If param62 <> "" Then
                ' Tworzymy węzeł dla "wszystkich"
                nodeIteracja = New TreeNode(param62)
            Else
                ' Tworzymy węzeł dla "wszystkich"
                nodeIteracja = New TreeNode("Wszystkie")
            End If
            nodeIteracja.Value = 0
            ' Dodajemy węzeł do kolekcji
            tvKategorie.Nodes.Add(nodeIteracja)
            nodeIteracja.Select()

            For i As Integer = 0 To dt.Rows.Count - 1
                nodeIteracja = New TreeNode(dt.Rows(i).Item("nazwa").ToString)
                ' Ids pass through CInt, so the node value is integer text, which OdczytArtykulow
                ' converts back to a decimal.
                nodeIteracja.Value = CInt(dt.Rows(i).Item("id_kategorii"))
                ' Dodajemy węzeł do kolekcji
                tvKategorie.Nodes(0).ChildNodes.Add(nodeIteracja)
            Next
            tvKategorie.DataBind()


        Finally
            ' Czyścimy zasoby
            da.Dispose()

            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Binds the warehouse list for the firm in parameter 11 and preselects the warehouse from
    ''' parameter 16.
    ''' </summary>
    Protected Sub WypelnijMagazyny()

        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_SelectMagazynMag", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)
        Dim id_firmy_mag As New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 50)
        id_firmy_mag.Value = GlobalMod.Param(11)
        com.Parameters.Add(id_firmy_mag)
        da.SelectCommand = com
        Dim dt As New DataTable
        Try
            ' Otwieramy połączenie
            connection.Open()
            ' Wypełniamy DataTable
            da.Fill(dt)
            dlMagazyny.DataSource = dt
            dlMagazyny.DataValueField = "ID_MAGAZYNU"
            dlMagazyny.DataTextField = "NAZWA"
            dlMagazyny.DataBind()
        Finally
            ' Czyścimy zasoby
            da.Dispose()
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
            ' The preselection sits in Finally, so it runs even when the fill failed.
            dlMagazyny.SelectedValue = GlobalMod.Param(16)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves only the selected node's branch open. In the multi-level tree the selected node is
    ''' the last root.
    ''' </summary>
    Private Sub RozwinGalazGlowna()
        tvKategorie.CollapseAll()
        tvKategorie.SelectedNode.Expand()

    End Sub

    ''' <summary>
    ''' The common refresh path. It reloads one page through OdczytArtykulow, which also redraws the
    ''' pager and stores the page number, and then manages the no-results message.
    ''' </summary>
    Protected Sub OdswiezZawartosc(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String)
        gvArtykuly.DataSource = OdczytArtykulow(nrStrony, sortujPo, sortujKier)
        gvArtykuly.DataBind()
        If gvArtykuly.Rows.Count < 1 Then
            lError.Text = "Brak artykułów spełniających wybrane kryteria"
        Else
            ' Only this exact message is cleared, so save or error messages written earlier in the
            ' same request survive the refresh.
            If lError.Text = "Brak artykułów spełniających wybrane kryteria" Then lError.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A new category resets the sort column to empty, which OdczytArtykulow turns into the default
    ''' column, and returns to page 1; the sort direction is kept.
    ''' </summary>
    Protected Sub tvKategorie_SelectedNodeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvKategorie.SelectedNodeChanged

        GridViewSortExpression = ""
        gvArtykuly.PageIndex = 0
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)

    End Sub

    ''' <summary>
    ''' Rebuilds everything that depends on the warehouse: the tree, the price levels, and the
    ''' listing on page 1. Page_Load has already re-enabled the price controls on this postback, so
    ''' the disabling done here for a warehouse without common prices is what the user finally sees.
    ''' </summary>
    Protected Sub dlMagazyny_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dlMagazyny.SelectedIndexChanged
        If sTypDrzewa = "KW" Then
            WypelnijDrzewoWielopoziomowe()
            tvKategorie.Nodes(0).ShowCheckBox = False
            RozwinGalazGlowna()
        Else
            WypelnijDrzewo()
            tvKategorie.Nodes(0).ShowCheckBox = False
        End If

        Dim dtCeny As DataTable = PobierzCeny()

        'JeĹĽeli w wybranym magazynie mam wszystkie ceny to mogÄ‚â€žuĹĽywaÄ‚â€žjednego poziomu ceny dla wszystkiego
        If dtCeny.Rows.Count <> 0 Then
            dlCeny.DataSource = dtCeny
            dlCeny.DataValueField = "ID_CENY"
            dlCeny.DataTextField = "NAZWA"
            dlCeny.DataBind()
            lDlCeny.Text = ""
        Else
            'JeĹĽeli nie mam wszystkich cen to mogÄ‚â€ž uĹĽywaÄ‚â€ždÄ‚Â„ugo tylko ceny odkodowania i powinienem ustawiÄ‚â€ž to w parametrzech
            lDlCeny.CssClass = "obszKomWazne"
            lDlCeny.Text = ZawinTekst("W tym magazynie nie możesz użyć jednego poziomu cen dla wszystkich artykułów. Grupowo możesz jedynie podłączyć artykuły z cenami domyślnymi z WF-Maga.")
            ' This branch forces the checkbox without saving parameter 18, so row binding still
            ' reads the stored GlobalMod.Param(18).
            cbCenyDom.Checked = True
            cbCenyDom.Enabled = False
            dlCeny.Enabled = False
        End If

        ' The sort column is cleared as in a tree change, so the default column and page 1 are
        ' used.
        GridViewSortExpression = ""
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)

    End Sub

    ''' <summary>
    ''' Returns the price levels that SH_SelectCenyMag offers for the selected warehouse and the
    ''' firm in parameter 11. An empty table is what switches the page to default prices.
    ''' </summary>
    Protected Function PobierzCeny() As DataTable
        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_SelectCenyMag", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)
        Dim id_firmy_mag As New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 2)
        id_firmy_mag.Value = GlobalMod.Param(11)
        com.Parameters.Add(id_firmy_mag)
        Dim id_wybranego_magazynu As New SqlParameter("@id_wybranego_magazynu", SqlDbType.Decimal, 12)
        id_wybranego_magazynu.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_wybranego_magazynu)

        da.SelectCommand = com
        Dim dt As New DataTable
        Try
            ' Otwieramy połączenie
            connection.Open()
            ' Wypełniamy DataTable
            da.Fill(dt)
        Finally
            ' Czyścimy zasoby
            da.Dispose()
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the price levels offered for one article. gvArtykuly_RowDataBound calls it once per
    ''' grid row, so each bound page costs one query per row.
    ''' </summary>
    Protected Function PobierzCenyDlaArt(ByVal idArt As Decimal) As DataTable
        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_SelectCenyMagDlaArt", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)
        Dim id_artykulu As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 12)
        id_artykulu.Value = idArt
        com.Parameters.Add(id_artykulu)

        da.SelectCommand = com
        Dim dt As New DataTable
        Try
            ' Otwieramy połączenie
            connection.Open()
            ' Wypełniamy DataTable
            da.Fill(dt)
        Finally
            ' Czyścimy zasoby
            da.Dispose()
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        Return dt
    End Function


    Private Function DodajArtykulyKategorii(ByVal idKategorii As Decimal, ByVal kodTree As String) As Decimal
        ' Inicjalizujemy połączenie
        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_InsertArtykulyAdmZKategorii", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)

        Dim id_kategoriip As SqlParameter

        ' Ustalamy wartość parametru .
        id_kategoriip = New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        ' Ustalamy wartość parametru .
        id_kategoriip.Value = idKategorii
        com.Parameters.Add(id_kategoriip)

        Dim kodTreep As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        kodTreep.Value = kodTree
        com.Parameters.Add(kodTreep)


        Dim sTypDrzewap As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        sTypDrzewap.Value = GlobalMod.Param(12)
        com.Parameters.Add(sTypDrzewap)

        Dim id_magazynup As SqlParameter
        id_magazynup = New SqlParameter("@id_wybranego_magazynu", SqlDbType.Decimal, 14)
        id_magazynup.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynup)

        Dim id_cenyp As New SqlParameter("@id_ceny_dom", SqlDbType.VarChar, 50)
        ' With nothing selected in the price list, "0" is sent as the price id.
        If dlCeny.SelectedValue = "" Then
            id_cenyp.Value = "0"
        Else
            id_cenyp.Value = dlCeny.SelectedValue
        End If
        com.Parameters.Add(id_cenyp)

        Dim czyCenyDomArtp As New SqlParameter("@czy_ceny_dom_art", SqlDbType.VarChar, 50)
        Dim czyCenyDomArt As String = ""
        ' Default prices are requested when the checkbox is ticked or when no price level is
        ' selected, so an empty selection always pairs id "0" with "TAK".
        If cbCenyDom.Checked Then
            czyCenyDomArt = "TAK"
        ElseIf dlCeny.SelectedValue = "" Then
            czyCenyDomArt = "TAK"
        Else
            czyCenyDomArt = "NIE"
        End If
        czyCenyDomArtp.Value = czyCenyDomArt
        com.Parameters.Add(czyCenyDomArtp)

        Dim poleOpisu As New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50)
        poleOpisu.Value = GlobalMod.Param(37)
        com.Parameters.Add(poleOpisu)

        Dim gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzieObrazki.Value = zrodloObr
        com.Parameters.Add(gdzieObrazki)

        Dim obsluga_jm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        obsluga_jm.Value = GlobalMod.Param(49)
        com.Parameters.Add(obsluga_jm)

        ' Ilość dodanych rekordów
        Dim p1 As SqlParameter = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        p1.Direction = ParameterDirection.Output
        com.Parameters.Add(p1)

        ' Bulk writes may run for up to 6000 seconds.
        com.CommandTimeout = 6000

        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wykonujemy komendę
            com.ExecuteNonQuery()

        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        ' Assigning to the function name sets the return value, and the decimal output is
        ' converted implicitly.
        DodajArtykulyKategorii = p1.Value

    End Function

    Private Function UsunArtykulyKategorii(ByVal idKategorii As Decimal, ByVal kodTree As String) As Decimal
        ' Inicjalizujemy połączenie
        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_DeleteArtykulyAdmZKategorii", connection)

        com.CommandType = CommandType.StoredProcedure
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)

        Dim id_kategoriip As SqlParameter

        ' Ustalamy wartość parametru .
        id_kategoriip = New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        ' Ustalamy wartość parametru .
        id_kategoriip.Value = idKategorii
        com.Parameters.Add(id_kategoriip)

        Dim kodTreep As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        kodTreep.Value = kodTree
        com.Parameters.Add(kodTreep)

        Dim id_magazynup As SqlParameter
        id_magazynup = New SqlParameter("@id_wybranego_magazynu", SqlDbType.Decimal, 14)
        id_magazynup.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynup)

        Dim sTypDrzewap As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        sTypDrzewap.Value = GlobalMod.Param(12)
        com.Parameters.Add(sTypDrzewap)

        Dim p1 As SqlParameter = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        p1.Direction = ParameterDirection.Output
        com.Parameters.Add(p1)

        com.CommandTimeout = 6000

        Try
            ' Otwieramy połączenie
            connection.Open()
            ' Wykonujemy komendę
            com.ExecuteNonQuery()

        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        UsunArtykulyKategorii = p1.Value

    End Function

    ''' <summary>
    ''' Fills each data row's editable controls from the row's key values, read through Klucze.
    ''' These are the link text, the yellow marking of wrong prices, the connection checkbox, the
    ''' price level, the new flag, the promotion list and the always-available flag. An article
    ''' counts as connected when ID_ARTYKULU equals ID_ARTYKULU_SKLEP. Connected rows show the
    ''' stored shop settings, and the others show proposed values for a new connection.
    ''' </summary>
    Protected Sub gvArtykuly_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvArtykuly.RowDataBound
        '------- Row level checkbox processing start
        If e.Row.RowType = DataControlRowType.DataRow Then
            If cbLinki.Checked Then
                Dim tbLink As TextBox = CType(e.Row.FindControl("tbLink"), TextBox)

                ' The link joins the base address from parameter 23, the URL-encoded catalog index
                ' and the selected warehouse. For example, index "AB 1" in warehouse 3 gives
                ' base/sklep.aspx?id=AB+1&mag=3.
                tbLink.Text = GlobalMod.Param(23) & "/sklep.aspx?id=" & System.Web.HttpUtility.UrlEncode(Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString()) & "&mag=" & dlMagazyny.SelectedValue
            End If
            Dim idArt As String = Klucze(gvArtykuly, e.Row).Values("ID_ARTYKULU").ToString()

            'NajczĹstsza przyczyna błędnych cen jest odłączenie w WF-MAgu magazynu/firum/cen, które kiedyĹ były podłączone
            'Wtedy w MM-ie w RFMsklep.magazyn powstaĹ«y taki sam rekord tylko ze puste nazwy
            'Jeżeli podłączymy alias juĹĽ istniejÄ‚â€ž w magazynie z pustymi nazwami to rekord WF-'Maga powstanie, ale wskakuje on wtedy na filtowalne pzs
            'Tego rekordu nie delete juĹĽ bo powstanie nie stabilna baza, 
            ' ale niech bÄ‚â„˘Äąâ€žzaznaczone na ĹĽĂ„â„˘ÄąÄ˝ao tak aby byĹ«o widac Ĺźe trzeba mu zmeincic cene
            For Each bArt As Decimal In bledneArt
                ' The string id is compared with each decimal in bledneArt through implicit
                ' conversion, and a match paints the first cell yellow.
                If bArt = idArt Then
                    e.Row.Cells(0).BackColor = System.Drawing.Color.Yellow
                End If
            Next


            ' For an article not yet in the shop this key is empty, so the comparisons below treat
            ' the row as unconnected.
            Dim idArtSklep As String = Klucze(gvArtykuly, e.Row).Values("ID_ARTYKULU_SKLEP").ToString()

            Dim PoziomCenySklep As String = Klucze(gvArtykuly, e.Row)("ID_CENY_SKLEP").ToString()
            Dim PoziomCenyDom As String = Klucze(gvArtykuly, e.Row)("ID_CENY_DOM").ToString()

            ' Mono's GridView makes no cells for hidden columns (column 9 while parameter 31 is not 2),
            ' so a hidden, unticked box stands for the one in the hidden cell.
            Dim cbDostepny As CheckBox = If(CType(e.Row.FindControl("cbDostepny"), CheckBox), New CheckBox With {.Visible = False})

            Dim czyZawszeDostepnyDb As Integer
            ' The stored flag is read only when parameter 31 is 2; otherwise czyZawszeDostepnyDb
            ' stays 0. A NULL flag counts as 0.
            If czyStanyMask = 2 Then
                If IsDBNull(Klucze(gvArtykuly, e.Row)("ZAWSZE_DOSTEPNY")) Then
                    czyZawszeDostepnyDb = 0
                Else
                    czyZawszeDostepnyDb = CInt(Klucze(gvArtykuly, e.Row)("ZAWSZE_DOSTEPNY"))
                End If

                If czyZawszeDostepnyDb = 1 Then
                    cbDostepny.Checked = True
                Else
                    cbDostepny.Checked = False
                End If
            End If


            ' CZY_NOWOSC is converted without a NULL check, so every row must carry a value for
            ' it. CZY_PROMOCJA, below, treats NULL as 0.
            Dim czyNowoscSklep As Decimal = CDec(Klucze(gvArtykuly, e.Row)("CZY_NOWOSC"))
            Dim czyPromocjaSklep As Decimal

            If IsDBNull(Klucze(gvArtykuly, e.Row)("CZY_PROMOCJA")) Then
                czyPromocjaSklep = 0
            Else
                czyPromocjaSklep = CDec(Klucze(gvArtykuly, e.Row)("CZY_PROMOCJA"))
            End If

            ' When this returns no rows, the price list stays unbound, and only the connection,
            ' new and promotion controls are set.
            Dim cenyDataTable As DataTable = PobierzCenyDlaArt(CDec(idArt))

            Dim PoziomCena As DropDownList = CType(e.Row.FindControl("PoziomCeny"), DropDownList)
            Dim RowLevelCheckBox As CheckBox = CType(e.Row.FindControl("RowLevelCheckBox"), CheckBox)
            Dim cbNowosc As CheckBox = CType(e.Row.FindControl("cbNowosc"), CheckBox)
            Dim dlpw As DropDownList = CType(e.Row.FindControl("dlPW"), DropDownList)

            'Jezeli cenydatatable zawiera wszystkie ceny ktĂłre mogÄ™ wybraĹ›c dla towaru z tego magazynu to mogÄ™ uĹĽywaÄ‚â€ž tej samej ceny dla wszystkich towarĂłw pozostali nie
            If cenyDataTable.Rows.Count() <> 0 Then
                PoziomCena.DataSource = cenyDataTable
                PoziomCena.DataValueField = "ID_CENY"
                PoziomCena.DataTextField = "NAZWA"
                PoziomCena.DataBind()

                ' Connected article: its stored shop price level is selected, and that level must
                ' be one of the levels just bound.
                If idArt = idArtSklep Then
                    RowLevelCheckBox.Checked = True
                    PoziomCena.SelectedValue = PoziomCenySklep

                    If czyNowoscSklep = 1 Then
                        cbNowosc.Checked = True
                    Else
                        cbNowosc.Checked = False
                    End If

                    ' A promoted article shows its stored promotion kind. Without a promotion the
                    ' list is hidden, and bZapisz_Click reads that hidden state to send no
                    ' promotion kind.
                    If czyPromocjaSklep = 1 Then
                        dlpw.SelectedValue = Klucze(gvArtykuly, e.Row)("RODZAJ_PROMOCJI")
                    Else
                        dlpw.Visible = False
                    End If


                    If czyZawszeDostepnyDb = 1 Then
                        cbDostepny.Checked = True
                    Else
                        cbDostepny.Checked = False
                    End If
                Else

                    ' Unconnected article: parameter 18 equal to "TAK", or no page-wide level
                    ' selected, proposes the article's default level. Otherwise the level chosen
                    ' in dlCeny is proposed.
                    If GlobalMod.Param(18) = "TAK" Then
                        PoziomCena.SelectedValue = PoziomCenyDom
                    ElseIf dlCeny.SelectedValue = "" Then
                        PoziomCena.SelectedValue = PoziomCenyDom
                    Else
                        PoziomCena.SelectedValue = dlCeny.SelectedValue
                    End If

                    ' A promoted but unconnected article gets kind "P", locked. The list stays
                    ' visible, so bZapisz_Click sends "P" when the row is inserted.
                    If czyPromocjaSklep = 1 Then
                        dlpw.SelectedValue = "P"
                        dlpw.Enabled = False
                    Else
                        dlpw.Visible = False
                    End If
                End If
            Else
                'JeĹĽeli nie ma wszystkie w WNagu tego samego poziomu ceny dla wszystkich towarow to nie mogÄ™ dla nich ustawiÄ‚â€ž tego samego poziomu ceny
                If idArt = idArtSklep Then
                    ' The article has no price levels, so only the connection state, the new flag
                    ' and the promotion kind are restored, and the price list stays empty.
                    RowLevelCheckBox.Checked = True

                    If czyNowoscSklep = 1 Then
                        cbNowosc.Checked = True
                    Else
                        cbNowosc.Checked = False
                    End If

                    If czyPromocjaSklep = 1 Then
                        dlpw.SelectedValue = Klucze(gvArtykuly, e.Row)("RODZAJ_PROMOCJI")
                    Else
                        dlpw.Visible = False
                    End If
                End If
            End If
            '------- Row level checkbox processing stop
        End If
    End Sub

    ''' <summary>
    ''' Adds a direction arrow to the header of the sorted column, and a hover tooltip with the
    ''' novelty end date to cell 6 of new articles. It runs whenever a row is created, including
    ''' when rows are rebuilt on a postback.
    ''' </summary>
    Protected Sub gvArtykuly_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvArtykuly.RowCreated

        If e.Row.RowType = DataControlRowType.Header Then
            For Each tc As TableCell In e.Row.Cells
                If tc.HasControls Then

                    ' Header cells whose first control is an image or literal text have no sort
                    ' link and are skipped.
                    If tc.Controls(0).ToString() = "System.Web.UI.WebControls.Image" Then
                        Continue For
                    End If

                    If tc.Controls(0).ToString() = "System.Web.UI.LiteralControl" Then
                        Continue For
                    End If

                    ' Any other first control is cast directly to LinkButton, so header cells are
                    ' expected to hold only these three kinds of control.
                    Dim sortLinkButtonImage As LinkButton = DirectCast(tc.Controls(0), LinkButton)

                    If sortLinkButtonImage IsNot Nothing Then
                        ' add the sort direction image to the sorted column
                        Dim newSortImage As Image = New Image()

                        If GridViewSortDirection = "ASC" Then
                            newSortImage.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf GridViewSortDirection = "DESC" Then
                            newSortImage.ImageUrl = "~/Obrazki/sort_d.gif"
                        End If

                        ' The match uses the link's CommandArgument, which holds the column's sort
                        ' expression. Inserting both controls at index 0 leaves the order image,
                        ' space, link.
                        If GridViewSortExpression = sortLinkButtonImage.CommandArgument Then
                            tc.Controls.AddAt(0, New System.Web.UI.LiteralControl(" "))
                            tc.Controls.AddAt(0, newSortImage)
                        End If

                    End If

                End If
            Next
        ElseIf e.Row.RowType = DataControlRowType.DataRow Then
            ' CZY_NOWOSC is read as a Boolean. A true value adds client handlers that call tooltip
            ' and exit, with the NOWOSC_DO value in the tooltip text.
            If CBool(Klucze(gvArtykuly, e.Row)("CZY_NOWOSC")) Then
                e.Row.Cells(6).Attributes.Add("onmouseover", " tooltip('Nowość do " & Klucze(gvArtykuly, e.Row)("NOWOSC_DO") & "');")
                e.Row.Cells(6).Attributes.Add("onmouseout", " exit();")


            End If
        End If

    End Sub


    ''' <summary>
    ''' Keeps the filter list in step with the wrong-price warning. The first call builds the
    ''' options, adding "D" only when parameter 31 is 2 and "C" only when the warning is shown.
    ''' Later calls add or remove "C" as the warning appears or disappears.
    ''' </summary>
    Private Sub WypelnijDlPokaz()
        If dlPokaz.Items.Count > 0 Then
            If lBledneCeny.Text = "" Then
                Dim a As ListItem = dlPokaz.Items.FindByValue("C")
                If a IsNot Nothing Then
                    ' Removal matches an item with the same text and value. The filter then falls
                    ' back to "W", so a removed "C" is not left as the selection.
                    dlPokaz.Items.Remove(New ListItem("Tylko błędne ceny", "C"))
                    dlPokaz.SelectedValue = "W"
                End If
            Else
                Dim a As ListItem = dlPokaz.Items.FindByValue("C")
                If a Is Nothing Then
                    dlPokaz.Items.Add(New ListItem("Tylko błędne ceny", "C"))
                End If
            End If
        Else
            If lBledneCeny.Text = "" Then
                dlPokaz.Items.Add(New ListItem("Wszystko", "W"))
                dlPokaz.Items.Add(New ListItem("Tylko nie zaznaczone", "N"))
                dlPokaz.Items.Add(New ListItem("Tylko zaznaczone", "Z"))
                dlPokaz.Items.Add(New ListItem("Tylko ze zdjęciami", "F"))
                dlPokaz.Items.Add(New ListItem("Tylko bez zdjęć", "NF"))
                dlPokaz.Items.Add(New ListItem("Tylko promocje", "P"))
                If czyStanyMask = 2 Then dlPokaz.Items.Add(New ListItem("Tylko zawsze dostępne", "D"))
                dlPokaz.DataBind()
            Else
                dlPokaz.Items.Add(New ListItem("Wszystko", "W"))
                dlPokaz.Items.Add(New ListItem("Tylko nie zaznaczone", "N"))
                dlPokaz.Items.Add(New ListItem("Tylko zaznaczone", "Z"))
                dlPokaz.Items.Add(New ListItem("Tylko ze zdjęciami", "F"))
                dlPokaz.Items.Add(New ListItem("Tylko bez zdjęć", "NF"))
                dlPokaz.Items.Add(New ListItem("Tylko promocje", "P"))
                If czyStanyMask = 2 Then dlPokaz.Items.Add(New ListItem("Tylko zawsze dostępne", "D"))
                dlPokaz.Items.Add(New ListItem("Tylko błędne ceny", "C"))
                dlPokaz.DataBind()
            End If
        End If


    End Sub

    ''' <summary>
    ''' The item texts double as values. OdczytArtykulow maps them to column names, and the first
    ''' item is preselected.
    ''' </summary>
    Private Sub WypelnijDlSzukajPo()
        dlSzukajPo.Items.Add("Nazwa artykułu")
        dlSzukajPo.Items.Add("Nazwa cd. artykułu")
        dlSzukajPo.Items.Add("Indeks katalogowy")
        dlSzukajPo.Items.Add("Indeks handlowy")
        dlSzukajPo.DataBind()
        dlSzukajPo.SelectedValue = "Nazwa artykułu"
    End Sub

    ''' <summary>
    ''' Turns line breaks into &lt;br/&gt; for display in a label; text without line breaks comes
    ''' back unchanged.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim nowaLinia As String = Environment.NewLine
        Return tekst.Replace(nowaLinia, "<br/>")
    End Function

    ''' <summary>
    ''' Ticks or clears only the rows of the current page, on the server; nothing is stored until
    ''' bZapisz_Click.
    ''' </summary>
    Protected Sub bOdznacz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bOdznacz.Click

        For Each row As GridViewRow In gvArtykuly.Rows
            Dim cb As CheckBox = CType(row.FindControl("RowLevelCheckBox"), CheckBox)
            cb.Checked = False
        Next

    End Sub

    Protected Sub bZaznacz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZaznacz.Click

        For Each row As GridViewRow In gvArtykuly.Rows
            Dim cb As CheckBox = CType(row.FindControl("RowLevelCheckBox"), CheckBox)
            cb.Checked = True
        Next

    End Sub

    ''' <summary>
    ''' Inverts each connection checkbox on the current page. Like the other two buttons, it changes
    ''' only the form.
    ''' </summary>
    Protected Sub bOdwroc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bOdwroc.Click

        For Each row As GridViewRow In gvArtykuly.Rows
            Dim cb As CheckBox = CType(row.FindControl("RowLevelCheckBox"), CheckBox)
            If cb.Checked Then
                cb.Checked = False
            ElseIf cb.Checked = False Then
                cb.Checked = True
            End If

        Next

    End Sub

    ''' <summary>
    ''' Saves the row edits of the current page. A ticked unconnected row is inserted, a ticked
    ''' connected row is updated only when a value differs from its stored keys, and an unticked
    ''' connected row is deleted. The stored values come from the grid's DataKeys, so the comparison
    ''' is against what was shown when the page was bound.
    ''' </summary>
    Protected Sub bZapisz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZapisz.Click
        Dim RowLevelCheckBox As CheckBox
        Dim PoziomCena As DropDownList
        Dim row As GridViewRow
        Try
            ' Nothing is written while replication runs. The method stops before JobStop, so no
            ' restart is needed.
            If GlobalMod.CzyTrwaReplikacja Then
                lError.CssClass = "obszKomWazne"
                lError.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
                Exit Sub
            End If
            ' Each row is written by its own call on its own connection, so an exception leaves
            ' the rows saved so far in place. Both the normal and the error path call JobStart
            ' again.
            JobStop()

            For Each row In gvArtykuly.Rows
                RowLevelCheckBox = CType(row.FindControl("RowLevelCheckBox"), CheckBox)
                PoziomCena = CType(row.FindControl("PoziomCeny"), DropDownList)
                Dim idArt As String = gvArtykuly.DataKeys(row.RowIndex).Values("ID_ARTYKULU").ToString()
                Dim idArtSklep As String = gvArtykuly.DataKeys(row.RowIndex).Values("ID_ARTYKULU_SKLEP").ToString()
                If (RowLevelCheckBox.Checked) Then
                    Dim cbNowosc As CheckBox = CType(row.FindControl("cbNowosc"), CheckBox)
                    ' After a postback Mono rebuilds the hidden column's cell as well, with the box visible,
                    ' so parameter 31 decides here, as in row binding.
                    Dim cbDostepny As CheckBox = If(czyStanyMask = 2, CType(row.FindControl("cbDostepny"), CheckBox), New CheckBox With {.Visible = False})

                    Dim czyNowosc As Integer
                    Dim czyDostepny As Integer
                    Dim dlPw As DropDownList = CType(row.FindControl("dlPW"), DropDownList)

                    ' Connected case. When the flag is on the form (parameter 31 is 2), a change
                    ' to it also triggers an update; otherwise the stored flag is sent back.
                    If idArtSklep = idArt Then
                        ' The stored flag, with NULL read as 0 as in row binding.
                        Dim zapisanyDostepny As Integer = If(IsDBNull(gvArtykuly.DataKeys(row.RowIndex)("ZAWSZE_DOSTEPNY")), 0, CInt(gvArtykuly.DataKeys(row.RowIndex)("ZAWSZE_DOSTEPNY")))
                        If cbNowosc.Checked Then
                            czyNowosc = 1
                        Else
                            czyNowosc = 0
                        End If

                        If cbDostepny.Visible Then
                            If cbDostepny.Checked Then
                                czyDostepny = 1
                            Else
                                czyDostepny = 0
                            End If
                            ' Any difference in price level, new flag, promotion kind or the flag
                            ' triggers a full update. For example, with stored level 3 and new
                            ' flag 0, a user who only ticks the new box makes czyNowosc 1; "0" <>
                            ' 1 is true, so UpdateTowar receives level 3 and new flag 1.
                            If dlPw.Visible Then
                                If gvArtykuly.DataKeys(row.RowIndex)("ID_CENY_SKLEP").ToString() <> PoziomCena.SelectedValue _
                                Or gvArtykuly.DataKeys(row.RowIndex)("CZY_NOWOSC").ToString() <> czyNowosc _
                                Or gvArtykuly.DataKeys(row.RowIndex)("RODZAJ_PROMOCJI") <> dlPw.SelectedValue _
                                Or zapisanyDostepny <> czyDostepny Then
                                    UpdateTowar(CDec(idArt), CDec(PoziomCena.SelectedValue), czyNowosc, dlPw.SelectedValue, czyDostepny)
                                End If
                            Else
                                If gvArtykuly.DataKeys(row.RowIndex)("ID_CENY_SKLEP").ToString() <> PoziomCena.SelectedValue _
                                Or gvArtykuly.DataKeys(row.RowIndex)("CZY_NOWOSC").ToString() <> czyNowosc _
                                Or zapisanyDostepny <> czyDostepny Then
                                    UpdateTowar(CDec(idArt), CDec(PoziomCena.SelectedValue), czyNowosc, "", czyDostepny)
                                End If
                            End If
                        Else
                            ' The flag is not on the form here, so the stored value is sent back unchanged.
                            czyDostepny = zapisanyDostepny
                            If Not cbDostepny.Visible Then
                                If dlPw.Visible Then
                                    If gvArtykuly.DataKeys(row.RowIndex)("ID_CENY_SKLEP").ToString() <> PoziomCena.SelectedValue _
                                    Or gvArtykuly.DataKeys(row.RowIndex)("CZY_NOWOSC").ToString() <> czyNowosc _
                                    Or gvArtykuly.DataKeys(row.RowIndex)("RODZAJ_PROMOCJI") <> dlPw.SelectedValue Then
                                        UpdateTowar(CDec(idArt), CDec(PoziomCena.SelectedValue), czyNowosc, dlPw.SelectedValue, czyDostepny)
                                    End If
                                Else
                                    If gvArtykuly.DataKeys(row.RowIndex)("ID_CENY_SKLEP").ToString() <> PoziomCena.SelectedValue _
                                    Or gvArtykuly.DataKeys(row.RowIndex)("CZY_NOWOSC").ToString() <> czyNowosc Then
                                        UpdateTowar(CDec(idArt), CDec(PoziomCena.SelectedValue), czyNowosc, "", czyDostepny)
                                    End If
                                End If
                            End If
                        End If
                    ElseIf idArtSklep = "" Then
                        ' An unconnected row is inserted for the selected warehouse. The promotion
                        ' kind is sent only when its list is visible; otherwise it is empty.
                        If cbNowosc.Checked Then
                            czyNowosc = 1
                        Else
                            czyNowosc = 0
                        End If

                        If cbDostepny.Checked Then
                            czyDostepny = 1
                        Else
                            czyDostepny = 0
                        End If
                        If dlPw.Visible Then
                            InsertTowar(CDec(idArt), CDec(PoziomCena.SelectedValue), CDec(dlMagazyny.SelectedValue), czyNowosc, dlPw.SelectedValue, czyDostepny)
                        Else

                            InsertTowar(CDec(idArt), CDec(PoziomCena.SelectedValue), CDec(dlMagazyny.SelectedValue), czyNowosc, "", czyDostepny)
                        End If
                    End If
                Else
                    ' An unticked connected row is removed from the shop; unticked unconnected
                    ' rows need nothing.
                    If (Not RowLevelCheckBox.Checked) And idArtSklep = idArt Then
                        DeleteTowar(idArt)
                    End If
                End If
            Next
            ' After all rows: restart, report, rebuild the wrong-price data because price levels
            ' may have changed, and reload the same page.
            JobStart()
            lError.Text = "Zmiany zostały zapisane"

            SprawdzenieBlednychCen()

            OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)
        Catch ex As Exception
            ' Any failure runs the same cleanup, including a wrong-price recheck, and the page
            ' reloads so the grid shows what was actually stored.
            SprawdzenieBlednychCen()

            JobStart()
            lError.Text = "Wystąpił błąd przy zapisie zmian"
            OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)

        End Try
    End Sub

    ''' <summary>
    ''' Runs SH_JobStart without parameters. Every write path here calls it after its writes, paired
    ''' with an earlier JobStop.
    ''' </summary>
    Protected Sub JobStart()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_JobStart", connection)

        com.CommandType = CommandType.StoredProcedure

        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wykonujemy komendę
            com.ExecuteNonQuery()

        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs SH_JobStop without parameters. Each write path calls it after the replication check and
    ''' before its first write.
    ''' </summary>
    Protected Sub JobStop()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_JobStop", connection)

        com.CommandType = CommandType.StoredProcedure

        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wykonujemy komendę
            com.ExecuteNonQuery()

        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Updates a connected article with the full set of values, including flags the user did not
    ''' change. It also sends the shared settings: the novelty days, the description field from
    ''' parameter 37, the image source and parameter 49.
    ''' </summary>
    Protected Sub UpdateTowar(ByVal idArtykulu As Decimal, ByVal idCeny As Decimal, ByVal czyNowosc As Integer, ByVal rodzajPromocji As String, ByVal zawszeDostepny As Integer)
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_UpdateTowar", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim id_artykulup As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 9)
        id_artykulup.Value = idArtykulu
        com.Parameters.Add(id_artykulup)

        Dim id_cenyp As New SqlParameter("@id_ceny", SqlDbType.Decimal, 9)
        id_cenyp.Value = idCeny
        com.Parameters.Add(id_cenyp)

        Dim czy_nowosc As New SqlParameter("@czy_nowosc", SqlDbType.TinyInt, 2)
        czy_nowosc.Value = czyNowosc
        com.Parameters.Add(czy_nowosc)

        Dim ile_dni_nowosc As New SqlParameter("@ile_dni_nowosc", SqlDbType.VarChar, 50)
        ile_dni_nowosc.Value = ileDniNowosc
        com.Parameters.Add(ile_dni_nowosc)

        Dim poleOpisu As New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50)
        poleOpisu.Value = GlobalMod.Param(37)
        com.Parameters.Add(poleOpisu)


        Dim gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzieObrazki.Value = zrodloObr
        com.Parameters.Add(gdzieObrazki)

        Dim obsluga_jm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        obsluga_jm.Value = GlobalMod.Param(49)
        com.Parameters.Add(obsluga_jm)

        Dim bazaMagp As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazaMagp.Value = bazamag
        com.Parameters.Add(bazaMagp)

        Dim rodzajPromocjip As New SqlParameter("@rodzaj_promocji", SqlDbType.VarChar, 1)
        ' An empty promotion kind is sent as database NULL, not as an empty string.
        If rodzajPromocji = "" Then
            rodzajPromocjip.Value = System.DBNull.Value
        Else
            rodzajPromocjip.Value = rodzajPromocji
        End If

        com.Parameters.Add(rodzajPromocjip)

        Dim zawsze_dostepnyp As New SqlParameter("@zawsze_dostepny", SqlDbType.TinyInt, 2)
        '------!!!-------
        ' dodanie tych pól skutkuje tym, że np dla artykułu dla którego zmieniam poziom ceny i dodatkowo chcę ustawić nowość na 0 to muszę podać to pole bo inaczej ono się konwertuje na null i skutkuje np. błędnym sprawdzeniem zgodnosci cen przy synchro (czy rozwiązaniem jest dla każdego articl pobranie wartośći jego tych pĂłl ktĂłre nie sÄ…  formularzu ??) 
        zawsze_dostepnyp.Value = zawszeDostepny
        com.Parameters.Add(zawsze_dostepnyp)

        com.CommandTimeout = 6000

        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wykonujemy komendę
            com.ExecuteNonQuery()

        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Connects one article to the shop in the given warehouse, with the same settings and the same
    ''' NULL handling as UpdateTowar.
    ''' </summary>
    Protected Sub InsertTowar(ByVal idArtykulu As Decimal, ByVal idCeny As Decimal, ByVal idMagazynu As Decimal, ByVal czyNowosc As Integer, ByVal rodzajPromocji As String, ByVal zawszeDostepny As Integer)
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_InsertTowar", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim id_artykulup As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 9)
        id_artykulup.Value = idArtykulu
        com.Parameters.Add(id_artykulup)

        Dim id_cenyp As New SqlParameter("@id_ceny", SqlDbType.Decimal, 9)
        id_cenyp.Value = idCeny
        com.Parameters.Add(id_cenyp)

        Dim id_magazynup As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        id_magazynup.Value = idMagazynu
        com.Parameters.Add(id_magazynup)


        Dim czy_nowosc As New SqlParameter("@czy_nowosc", SqlDbType.TinyInt, 2)
        czy_nowosc.Value = czyNowosc
        com.Parameters.Add(czy_nowosc)

        Dim ile_dni_nowosc As New SqlParameter("@ile_dni_nowosc", SqlDbType.VarChar, 50)
        ile_dni_nowosc.Value = ileDniNowosc
        com.Parameters.Add(ile_dni_nowosc)

        Dim poleOpisu As New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50)
        poleOpisu.Value = GlobalMod.Param(37)
        com.Parameters.Add(poleOpisu)

        Dim gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzieObrazki.Value = zrodloObr
        com.Parameters.Add(gdzieObrazki)

        Dim obsluga_jm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        obsluga_jm.Value = GlobalMod.Param(49)
        com.Parameters.Add(obsluga_jm)

        Dim bazaMagp As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazaMagp.Value = bazamag
        com.Parameters.Add(bazaMagp)

        Dim rodzajPromocjip As New SqlParameter("@rodzaj_promocji", SqlDbType.VarChar, 1)
        If rodzajPromocji = "" Then
            rodzajPromocjip.Value = System.DBNull.Value
        Else
            rodzajPromocjip.Value = rodzajPromocji
        End If
        com.Parameters.Add(rodzajPromocjip)

        Dim zawsze_dostepnyp As New SqlParameter("@zawsze_dostepny", SqlDbType.TinyInt, 2)
        zawsze_dostepnyp.Value = zawszeDostepny
        com.Parameters.Add(zawsze_dostepnyp)

        com.CommandTimeout = 6000

        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wykonujemy komendę
            com.ExecuteNonQuery()

        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Disconnects one article by id. bZapisz_Click passes the id as a string, which converts
    ''' implicitly to Decimal.
    ''' </summary>
    Protected Sub DeleteTowar(ByVal idArtykulu As Decimal)

        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_DeleteTowar", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim id_artykulup As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 9)
        id_artykulup.Value = idArtykulu
        com.Parameters.Add(id_artykulup)

        da.SelectCommand = com

        Dim dt As New DataTable
        com.CommandTimeout = 6000
        Try
            connection.Open()

            com.ExecuteNonQuery()

        Finally

            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A new search starts from the default sort column on page 1 and keeps the current direction.
    ''' </summary>
    Protected Sub bWyszukaj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bWyszukaj.Click
        lError.Text = ""
        GridViewSortExpression = domyslneSortowanie
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
    End Sub

    ''' <summary>
    ''' Saves the chosen page-wide level as parameter 13 and reloads the same page, so row binding
    ''' proposes that level for unconnected articles.
    ''' </summary>
    Protected Sub dlCeny_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dlCeny.SelectedIndexChanged
        ZapisParametrow(13, dlCeny.SelectedValue.ToString())

        OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)
    End Sub

    ''' <summary>
    ''' Saves the checkbox as parameter 18. ZapisParametrow also updates GlobalMod.Param(18), so the
    ''' immediate reload already proposes default or chosen levels to match.
    ''' </summary>
    Protected Sub cbCenyDom_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbCenyDom.CheckedChanged
        If cbCenyDom.Checked Then
            ZapisParametrow(18, "TAK")
            dlCeny.Enabled = False
        ElseIf cbCenyDom.Checked = False Then
            ZapisParametrow(18, "NIE")
            dlCeny.Enabled = True
        End If

        OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)
    End Sub

    ''' <summary>
    ''' Writes one parameter through SH_UpdateParametry. The in-memory GlobalMod.Param copy is
    ''' updated only after the procedure succeeds, so a failing call leaves the cached value
    ''' unchanged and lets the exception propagate.
    ''' </summary>
    Protected Sub ZapisParametrow(ByVal id As Integer, ByVal wart As String)
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim command As New SqlCommand("SH_UpdateParametry", connection)

        command.CommandType = CommandType.StoredProcedure

        ' Ustalamy wartość parametru .
        Dim paramIdCeny As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        paramIdCeny.Value = id
        command.Parameters.Add(paramIdCeny)

        ' Ustalamy wartość parametru .
        Dim paramWartosc As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        paramWartosc.Value = wart
        command.Parameters.Add(paramWartosc)

        Dim paramIlosc As New SqlParameter("@ilosc_parametrow", SqlDbType.Decimal, 9)
        paramIlosc.Value = ilParam
        command.Parameters.Add(paramIlosc)

        ' Sprawdzamy wartość zwracaną.
        Dim returnValParam As New SqlParameter()
        returnValParam.Direction = ParameterDirection.ReturnValue
        command.Parameters.Add(returnValParam)
        Try

            ' Otwieramy połączenie.
            connection.Open()

            ' Wykonujemy procedurę składowaną.
            command.ExecuteNonQuery()

            'Żeby w innych aspx dalo się odczytać zapisany parametr, a nie jego stara wartość
            GlobalMod.Param(id) = wart
        Finally

            ' Zamykamy połączenie.
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If

        End Try

    End Sub

    Protected Function SprawdzenieCenWSklepie() As Decimal
        ' Odczytujemy rekordy

        ' Inicjalizujemy połączenie
        Dim connection As SqlConnection = GlobalMod.Conn

        ' Cleared first because this can run twice in one request, in Page_Load and again after a
        ' save, and the list must reflect only the latest check.
        bledneArt.Clear()

        Dim com As New SqlCommand("SH_CheckZgodnoscCen", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim paramIle As New SqlParameter("@ile", SqlDbType.Decimal, 12)
        paramIle.Direction = ParameterDirection.Output
        com.Parameters.Add(paramIle)
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        com.Parameters.Add(baza_mag)
        Dim da As New SqlDataAdapter()
        da.SelectCommand = com
        com.CommandTimeout = 600

        Dim dtIle As New DataTable
        Try

            ' Otwieramy połączenie
            connection.Open()

            ' Wypełniamy DataTable
            da.Fill(dtIle)
            For Each row As DataRow In dtIle.Rows
                bledneArt.Add(row(0))
            Next
        Finally
            ' Czyścimy zasoby
            da.Dispose()

            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        If IsDBNull(paramIle.Value) Then
            Return 0
        ElseIf paramIle.Value <= 0 Then
            Return 0
        Else
            Return paramIle.Value
        End If

    End Function

    ''' <summary>
    ''' Removes every apostrophe and percent sign: "50% 'x'" becomes "50 x".
    ''' </summary>
    Private Function FiltrujZnaki(ByVal tekst As String) As String
        Dim filteredString As String
        filteredString = tekst.Replace("'", "")
        filteredString = filteredString.Replace("%", "")
        Return filteredString
    End Function

    ''' <summary>
    ''' Connects the articles of every checked category node and adds up the count returned for each
    ''' node. JobStart runs in Finally, so it happens even when a call throws; the exception then
    ''' skips the message and the reload.
    ''' </summary>
    Protected Sub btvkat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btvkat.Click
        Dim iloscDodanych As Integer
        Dim iloscRekordow As Integer
        Dim sTypDrzewa As String

        If GlobalMod.CzyTrwaReplikacja Then
            linfoKat.CssClass = "obszKomWazne"
            linfoKat.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
            Exit Sub
        End If
        JobStop()

        sTypDrzewa = GlobalMod.Param(12)
        iloscRekordow = tvKategorie.CheckedNodes.Count
        iloscDodanych = 0
        Try

        For Each dizNode As TreeNode In tvKategorie.CheckedNodes
            ' Parameter 12 equal to "KJ" sends the node value as a category id; any other value
            ' sends it as a tree code with id 0. The local sTypDrzewa hides the field of the same
            ' name.
            If sTypDrzewa = "KJ" Then
                iloscDodanych += DodajArtykulyKategorii(dizNode.Value, "")
            Else
                iloscDodanych += DodajArtykulyKategorii(0, dizNode.Value)
            End If
        Next
        Finally
            JobStart()
        End Try
        lError.Text = ""

        linfoKat.CssClass = "obszKomInfo"
        linfoKat.Text = "Podłączono " & iloscDodanych & " artykułów."

        OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)
    End Sub

    ''' <summary>
    ''' Disconnects the articles of every checked category node, with the same id-or-code choice and
    ''' the same restart in Finally as btvkat_Click.
    ''' </summary>
    Private Sub btvkat2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btvkat2.Click
        Dim iloscUsunietych As Integer
        Dim iloscRekordow As Integer
        Dim sTypDrzewa As String
        If GlobalMod.CzyTrwaReplikacja Then
            linfoKat.CssClass = "obszKomWazne"
            linfoKat.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
            Exit Sub
        End If
        JobStop()
        sTypDrzewa = GlobalMod.Param(12)
        iloscRekordow = tvKategorie.CheckedNodes.Count
        iloscUsunietych = 0
        Try

        For Each dizNode As TreeNode In tvKategorie.CheckedNodes
            If sTypDrzewa = "KJ" Then
                iloscUsunietych += UsunArtykulyKategorii(dizNode.Value, "")
            Else
                iloscUsunietych += UsunArtykulyKategorii(0, dizNode.Value)
            End If
        Next
        Finally
            JobStart()
        End Try
        linfoKat.CssClass = "obszKomInfo"
        linfoKat.Text = "Odłączono " & iloscUsunietych & " artykułów."
        lError.Text = ""
        OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)
    End Sub


    ''' <summary>
    ''' Applies the page's current price choice to every checked category node and reports the total
    ''' number of articles changed.
    ''' </summary>
    Private Sub bZmianaCen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZmianaCen.Click
        Dim iloscZmienionych As Integer
        Dim iloscRekordow As Integer
        Dim sTypDrzewa As String
        If GlobalMod.CzyTrwaReplikacja Then
            lInfoZmianaCen.CssClass = "obszKomWazne"
            lInfoZmianaCen.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
            Exit Sub
        End If
        JobStop()
        sTypDrzewa = GlobalMod.Param(12)
        iloscRekordow = tvKategorie.CheckedNodes.Count
        iloscZmienionych = 0
        Try

        For Each dizNode As TreeNode In tvKategorie.CheckedNodes
            If sTypDrzewa = "KJ" Then
                iloscZmienionych += GrupowaZmianaCen(dizNode.Value, "")
            Else
                iloscZmienionych += GrupowaZmianaCen(0, dizNode.Value)
            End If
        Next
        Finally
            JobStart()
        End Try
        lInfoZmianaCen.CssClass = "obszKomInfo"
        lInfoZmianaCen.Text = "Zmieniono poziom cen dla " & iloscZmienionych & " artykułów."
        lError.Text = ""
        OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)
    End Sub

    Private Function GrupowaZmianaCen(ByVal idKategorii As Decimal, ByVal kodTree As String) As Decimal
        ' Inicjalizujemy połączenie
        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_UpdateCenyZKategorii", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim baza_magp As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_magp.Value = bazamag
        com.Parameters.Add(baza_magp)

        ' Ustalamy wartość parametru .
        Dim id_kategoriip As SqlParameter
        id_kategoriip = New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        ' Ustalamy wartość parametru .
        id_kategoriip.Value = idKategorii
        com.Parameters.Add(id_kategoriip)

        Dim kodTreep As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        kodTreep.Value = kodTree
        com.Parameters.Add(kodTreep)

        Dim sTypDrzewap As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        sTypDrzewap.Value = GlobalMod.Param(12)
        com.Parameters.Add(sTypDrzewap)

        'Jeżeli podłączam grupowo artykuły z cenami domyślnymi to ustawiÄ… im cene 0, oznaczającÄ… cene domyĹ›lnÄ…
        Dim id_cenyp As New SqlParameter("@id_ceny_dom", SqlDbType.VarChar, 50)
        ' Price id 0 is sent when the checkbox is ticked, when parameter 13 is NULL, or when the
        ' price list has no items; otherwise the selected level is sent.
        If cbCenyDom.Checked Then
            id_cenyp.Value = 0
        ElseIf IsDBNull(GlobalMod.Param(13)) Then
            id_cenyp.Value = 0
        ElseIf dlCeny.Items.Count > 0 Then
            id_cenyp.Value = dlCeny.SelectedValue
        Else
            id_cenyp.Value = 0
        End If
        com.Parameters.Add(id_cenyp)

        Dim czyCenyDomArtp As New SqlParameter("@czy_ceny_dom_art", SqlDbType.VarChar, 50)
        Dim czyCenyDomArt As String = ""
        ' Here only the checkbox decides between TAK and NIE. DodajArtykulyKategorii, by contrast,
        ' also chooses TAK when no level is selected.
        If cbCenyDom.Checked Then
            czyCenyDomArt = "TAK"
        Else
            czyCenyDomArt = "NIE"
        End If
        czyCenyDomArtp.Value = czyCenyDomArt
        com.Parameters.Add(czyCenyDomArtp)

        Dim id_magazynup As SqlParameter
        id_magazynup = New SqlParameter("@id_wybranego_magazynu", SqlDbType.Decimal, 14)
        id_magazynup.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynup)

        ' Ilość zaktualizowanych rekordów
        Dim p1 As SqlParameter = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        p1.Direction = ParameterDirection.Output
        com.Parameters.Add(p1)

        Dim poleOpisu As New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50)
        poleOpisu.Value = GlobalMod.Param(37)
        com.Parameters.Add(poleOpisu)

        Dim gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzieObrazki.Value = zrodloObr
        com.Parameters.Add(gdzieObrazki)

        Dim obsluga_jm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        obsluga_jm.Value = GlobalMod.Param(49)
        com.Parameters.Add(obsluga_jm)

        com.CommandTimeout = 6000

        Try
            ' Otwieramy połączenie
            connection.Open()
            ' Wykonujemy komendę
            com.ExecuteNonQuery()
        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        GrupowaZmianaCen = p1.Value

    End Function

    ''' <summary>
    ''' Runs the synchronisation of the whole warehouse database and returns its count. An exception
    ''' is logged and reported in lSynchro instead of being thrown, and bSynch_Click detects it
    ''' through that label's text.
    ''' </summary>
    Private Function PodlaczArtykulyZMaga() As Integer
        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_InsertArtykulyAdmWgMaga", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim parambaza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parambaza_mag.Value = bazamag
        com.Parameters.Add(parambaza_mag)

        Dim id_cenyp As New SqlParameter("@id_ceny_dom", SqlDbType.VarChar, 50)
        If cbCenyDom.Checked Then
            id_cenyp.Value = 0
        ElseIf IsDBNull(GlobalMod.Param(13)) Then
            id_cenyp.Value = 0
        ElseIf dlCeny.Items.Count > 0 Then
            id_cenyp.Value = dlCeny.SelectedValue
        Else
            id_cenyp.Value = 0
        End If
        com.Parameters.Add(id_cenyp)

        Dim czyCenyDomArtp As New SqlParameter("@czy_ceny_dom_art", SqlDbType.VarChar, 50)
        Dim czyCenyDomArt As String = ""
        If cbCenyDom.Checked Then
            czyCenyDomArt = "TAK"
        Else
            czyCenyDomArt = "NIE"
        End If
        czyCenyDomArtp.Value = czyCenyDomArt
        com.Parameters.Add(czyCenyDomArtp)

        Dim id_magazynup As SqlParameter
        id_magazynup = New SqlParameter("@id_wybranego_magazynu", SqlDbType.Decimal, 14)
        id_magazynup.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynup)

        ' Ilość zaktualizowanych rekordów
        Dim p1 As SqlParameter = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        p1.Direction = ParameterDirection.Output
        com.Parameters.Add(p1)

        Dim poleOpisu As New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50)
        poleOpisu.Value = GlobalMod.Param(37)
        com.Parameters.Add(poleOpisu)

        Dim gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzieObrazki.Value = zrodloObr
        com.Parameters.Add(gdzieObrazki)

        Dim obsluga_jm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        obsluga_jm.Value = GlobalMod.Param(49)
        com.Parameters.Add(obsluga_jm)

        com.CommandTimeout = 6000
        Try
            connection.Open()
            com.ExecuteNonQuery()
        Catch ex As Exception
            Log(ex.StackTrace.ToString() + ": " + ex.Message, "artykuly.aspx [PodlaczArtykulyZMaga]")
            lSynchro.Text = "Wystąpił błąd podczas synchronizacji artykłów!"
        Finally
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        PodlaczArtykulyZMaga = p1.Value

    End Function
    ''' <summary>
    ''' A new filter starts from the default sort column on page 1.
    ''' </summary>
    Private Sub dlPokaz_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dlPokaz.SelectedIndexChanged
        lError.Text = ""
        GridViewSortExpression = domyslneSortowanie
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
    End Sub

    ''' <summary>
    ''' Runs after the client-side confirmation: synchronises the connected articles with the
    ''' warehouse database, then shows page 1. The success message is written only when lSynchro is
    ''' still empty. Page_Load clears that label on postback, so it holds text only when
    ''' PodlaczArtykulyZMaga stored an error.
    ''' </summary>
    Private Sub bSynch_Click(sender As Object, e As EventArgs) Handles bSynch.Click
        lError.Text = ""
        If GlobalMod.CzyTrwaReplikacja Then
            lSynchro.CssClass = "obszKomWazne"
            lSynchro.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
        Else
            JobStop()
            lSynchro.CssClass = "obszKomInfo"
            Dim iloscPodlaczonych As Integer = PodlaczArtykulyZMaga()
            If lSynchro.Text = "" Then lSynchro.Text = "Podłączono " & iloscPodlaczonych & " artykułów."
            OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
            JobStart()
        End If
    End Sub

    ''' <summary>
    ''' Appends a block with the version, time, message and context to App_Data/log.txt. Any
    ''' failure, including failing to open the file, is swallowed, so logging never breaks the page.
    ''' </summary>
    Private Sub Log(ByVal wiadomosc As String, Optional ByVal info As String = "")
        Try
            Dim Sw As IO.StreamWriter
            Dim LogTxt As String = ""

            LogTxt = "Wersja aplikacji: " + GlobalMod.Wersja + vbNewLine
            LogTxt += "Data: " + DateTime.Now + vbNewLine
            LogTxt += "Info: " + wiadomosc + vbNewLine
            LogTxt += "Dodatkowy opis: artykuly.aspx [" + info + "]" + vbNewLine + vbNewLine
            LogTxt += " -------------------------- " + vbNewLine

            ' argument: logPath
            Sw = IO.File.AppendText(Server.MapPath("~/App_Data/log.txt"))

            ' arguments: text to write
            Try
                Sw.WriteLine(LogTxt)
            Finally
                Sw.Close()
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Registers, once per label, a startup script that jumps to the anchor named "a" followed by
    ''' the label id.
    ''' </summary>
    Private Sub LabelFocus(ByVal lNazwa As String)
        If Not ClientScript.IsStartupScriptRegistered("SetFocus" & lNazwa) Then
            Page.ClientScript.RegisterStartupScript(Me.GetType(), "SetFocus" & lNazwa, "<script>window.location.href='#a" & lNazwa & "';</script>")
        End If
    End Sub
    ''' <summary>
    ''' During PreRender, each message label that has text scrolls the page to its anchor; empty
    ''' labels register nothing.
    ''' </summary>
    Private Sub lSynchro_PreRender(sender As Object, e As EventArgs) Handles lSynchro.PreRender
        If lSynchro.Text = "" Then

        Else
            LabelFocus("lSynchro")
        End If
    End Sub
    Private Sub lDlCeny_PreRender(sender As Object, e As EventArgs) Handles lDlCeny.PreRender
        If lDlCeny.Text = "" Then

        Else
            LabelFocus("lDlCeny")
        End If
    End Sub
    Private Sub lError_PreRender(sender As Object, e As EventArgs) Handles lError.PreRender
        If lError.Text = "" Then

        Else
            LabelFocus("lError")
        End If
    End Sub
    Private Sub lInfoZmianaCen_PreRender(sender As Object, e As EventArgs) Handles lInfoZmianaCen.PreRender
        If lInfoZmianaCen.Text = "" Then

        Else
            LabelFocus("lInfoZmianaCen")
        End If
    End Sub
    Private Sub linfoKat_PreRender(sender As Object, e As EventArgs) Handles linfoKat.PreRender
        If linfoKat.Text = "" Then

        Else
            LabelFocus("linfoKat")
        End If
    End Sub
    Private Sub lBledneCeny_PreRender(sender As Object, e As EventArgs) Handles lBledneCeny.PreRender
        If lBledneCeny.Text = "" Then

        Else
            LabelFocus("lBledneCeny")
        End If
    End Sub

    ''' <summary>
    ''' Connects every article of the selected warehouse. JobStart in Finally runs even on failure,
    ''' and the exception then skips the message.
    ''' </summary>
    Protected Sub bDodajMagazyn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bDodajMagazyn.Click
        Dim iloscDodanych As String
        If GlobalMod.CzyTrwaReplikacja Then
            linfoKat.CssClass = "obszKomWazne"
            linfoKat.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
            Exit Sub
        End If
        JobStop()
        Try
            iloscDodanych = DodajArtykulyZMagazynu()
        Finally
            JobStart()
        End Try
        linfoKat.CssClass = "obszKomInfo"
        linfoKat.Text = "Podłączono " & iloscDodanych & " artykułów."
        lError.Text = ""

        OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)
    End Sub

    ''' <summary>
    ''' Disconnects every article of the selected warehouse. Unlike the connect button, it catches
    ''' failures, calls JobStart and shows an error message.
    ''' </summary>
    Protected Sub bUsunMagazyn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bUsunMagazyn.Click

        Dim iloscUsunietych As String

        Try
            If GlobalMod.CzyTrwaReplikacja Then
                linfoKat.CssClass = "obszKomWazne"
                linfoKat.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
                Exit Sub
            End If
            JobStop()
            iloscUsunietych = UsunArtykulyZMagazynu()
            JobStart()
            linfoKat.CssClass = "obszKomInfo"
            linfoKat.Text = "Odłączono " & iloscUsunietych & " artykułów."
            lError.Text = ""
            OdswiezZawartosc(ViewState("aktualnaStrona"), GridViewSortExpression, GridViewSortDirection)

        Catch ex As Exception
            JobStart()
            linfoKat.CssClass = "obszKomWazne"
            linfoKat.Text = "Wystąpił błąd przy usuwaniu artykułów z magazynu"
        End Try

    End Sub

    ''' <summary>
    ''' Connects the whole selected warehouse with the same price-id and default-price rules as
    ''' DodajArtykulyKategorii, and returns the count as text.
    ''' </summary>
    Private Function DodajArtykulyZMagazynu() As String
        Dim czyCenyDomArt As String

        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_InsertArtykulyAdmZMagazynu", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim id_magazynup As SqlParameter
        id_magazynup = New SqlParameter("@id_wybranego_magazynu", SqlDbType.Decimal, 14)
        id_magazynup.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynup)

        Dim id_cenyp As New SqlParameter("@id_ceny_dom", SqlDbType.VarChar, 50)
        If dlCeny.SelectedValue = "" Then
            id_cenyp.Value = "0"
        Else
            id_cenyp.Value = dlCeny.SelectedValue
        End If
        com.Parameters.Add(id_cenyp)

        Dim czyCenyDomArtp As New SqlParameter("@czy_ceny_dom_art", SqlDbType.VarChar, 50)
        czyCenyDomArt = ""
        If cbCenyDom.Checked Then
            czyCenyDomArt = "TAK"
        ElseIf dlCeny.SelectedValue = "" Then
            czyCenyDomArt = "TAK"
        Else
            czyCenyDomArt = "NIE"
        End If
        czyCenyDomArtp.Value = czyCenyDomArt
        com.Parameters.Add(czyCenyDomArtp)

        Dim gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzieObrazki.Value = zrodloObr
        com.Parameters.Add(gdzieObrazki)

        ' Ilość zaktualizowanych rekordów
        Dim p1 As SqlParameter = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        p1.Direction = ParameterDirection.Output
        com.Parameters.Add(p1)

        com.CommandTimeout = 6000

        Try
            ' Otwieramy połączenie
            connection.Open()

            ' Wykonujemy komendę
            com.ExecuteNonQuery()

        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try

        DodajArtykulyZMagazynu = p1.Value

    End Function

    Private Function UsunArtykulyZMagazynu() As String

        Dim da As New SqlDataAdapter()
        Dim connection As SqlConnection = GlobalMod.Conn
        Dim com As New SqlCommand("SH_DeleteArtykulyAdmZMagazynu", connection)

        com.CommandType = CommandType.StoredProcedure

        Dim id_magazynup As SqlParameter
        id_magazynup = New SqlParameter("@id_wybranego_magazynu", SqlDbType.Decimal, 14)
        id_magazynup.Value = dlMagazyny.SelectedValue
        com.Parameters.Add(id_magazynup)

        Dim p1 As SqlParameter = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        p1.Direction = ParameterDirection.Output
        com.Parameters.Add(p1)

        com.CommandTimeout = 6000

        Try
            ' Otwieramy połączenie
            connection.Open()
            ' Wykonujemy komendę
            com.ExecuteNonQuery()
        Finally
            ' Zamykamy połączenie
            If connection.State = ConnectionState.Open Then connection.Close()
        End Try
        Dim czyBylyBrak As String = p1.Value
        Return czyBylyBrak

    End Function

    ''' <summary>
    ''' Switches between the normal columns 1 and 2 and the link column 3, then reloads page 1 so
    ''' that row binding fills the links when they are shown.
    ''' </summary>
    Private Sub cbLinki_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbLinki.CheckedChanged
        If cbLinki.Checked Then
            gvArtykuly.Columns(1).Visible = False
            gvArtykuly.Columns(2).Visible = False
            gvArtykuly.Columns(3).Visible = True
        Else
            gvArtykuly.Columns(1).Visible = True
            gvArtykuly.Columns(2).Visible = True
            gvArtykuly.Columns(3).Visible = False
        End If
        gvArtykuly.PageIndex = 0
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
    End Sub
End Class
