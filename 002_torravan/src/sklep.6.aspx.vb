' Part of the sklep page: reads units, messages, search fields and categories through stored
' procedures on the shared GlobalMod.Conn, builds the category tree, keeps sorting state in
' ViewState and picks which article reader fills the grid. Each data method opens the connection,
' fills a table or runs the command, and closes it in Finally, so no call leaves it open for the
' next. Behaviour is steered by session keys (idKoszyka, CzyMagazyny, CzyStany, rodzKat) and by
' numbered GlobalMod.Param settings. The category tree must hold a selected node before
' OdczytArtykulow or UstawlWybKatText runs, because both read tvKategorie.SelectedNode.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class sklep
    Inherits System.Web.UI.Page


#Region "JEDNOSTKI"

    Private Function OdczytJednostkiPodstawowej(ByVal idArtykulu As Integer) As String

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectJednostkiDlaArtykulu", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim paramBaza_Mag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBaza_Mag.Value = GlobalMod.Bazamag
        cmd.Parameters.Add(paramBaza_Mag)

        Dim paramidArtykulu As SqlParameter = New SqlParameter("@id_artykulu", SqlDbType.Decimal, 18)
        paramidArtykulu.Value = idArtykulu
        cmd.Parameters.Add(paramidArtykulu)

        Dim paramNazwa_Jedn_Podst As SqlParameter = New SqlParameter("@nazwa_jedn_podst", SqlDbType.VarChar, 20)
        paramNazwa_Jedn_Podst.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramNazwa_Jedn_Podst)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        ' Output parameters are filled when the command completes, so this read must come after
        ' ExecuteNonQuery and not inside the setup above.
        Dim podst As String = CStr(paramNazwa_Jedn_Podst.Value)

        Return podst

    End Function


#End Region

#Region "KOMUNIKATY"

    ''' <summary>
    ''' Loads one message by id and shows it in the master page's lText label with the neutral CSS
    ''' class. The procedure is expected to return at least one row, and only the first column of
    ''' the first row is used.
    ''' </summary>
    Protected Sub OdczytajInformacje(ByVal idKomunikatu As Decimal)

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim adapter As SqlDataAdapter = New SqlDataAdapter()

        Dim cmd As SqlCommand = New SqlCommand("RT_SelectKomunikaty", conn)
        cmd.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = cmd

        Dim paramidKomunikatu As SqlParameter = New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        paramidKomunikatu.Value = idKomunikatu
        cmd.Parameters.Add(paramidKomunikatu)

        Dim tabelaKiku As DataTable = New DataTable()

        Try
            conn.Open()
            adapter.Fill(tabelaKiku)

        Finally
            adapter.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        ' lText sits on the master page, possibly inside nested containers, so a recursive search
        ' is used instead of a direct FindControl.
        Dim lText As Label = DirectCast(FindControlRecursive(Me.Master, "lText"), Label)

        lText.CssClass = "obszKomNeutral"

        lText.Text = tabelaKiku.Rows.Item(0).Item(0).ToString()

    End Sub


#End Region


    ''' <summary>
    ''' Together with LoadViewState, this detects a browser refresh that resubmits an old postback.
    ''' The current flag goes into Session and its negation into ViewState. Example: a request with
    ''' flag R saves Session=R and ViewState=not R. A normal postback loads not R, finds not R
    ''' differs from R, so _isRefresh is False, and then saves Session=not R. Resubmitting that same
    ''' old form loads not R again, now equal to Session, so _isRefresh is True.
    ''' </summary>
    Protected Overrides Function SaveViewState() As Object
        HttpContext.Current.Session("__ISREFRESH") = _refreshState
        Dim viewState(2) As Object
        viewState(0) = MyBase.SaveViewState()
        viewState(1) = Not _refreshState

        Return viewState

    End Function


    ''' <summary>
    ''' Expects the array built by SaveViewState: element 0 holds the base view state and element 1
    ''' holds the negated refresh flag.
    ''' </summary>
    Protected Overrides Sub LoadViewState(ByVal savedState As Object)
        Dim viewState() As Object = CType(savedState, Object())

        MyBase.LoadViewState(viewState(0))

        _refreshState = Boolean.Parse(CStr(viewState(1)))

        ' The comparison is against the value the previous SaveViewState put in Session, so it
        ' must run before this request's SaveViewState overwrites it.
        _isRefresh = (_refreshState = HttpContext.Current.Session("__ISREFRESH"))

    End Sub

    ''' <summary>
    ''' Only changes the warehouse list while it is enabled. A cart id other than 0 disables it, and
    ''' once disabled this method never enables it again. The update panel is refreshed so the
    ''' change reaches the browser on an async postback.
    ''' </summary>
    Private Sub UstawDlMagazyny()
        If dlMagazyny.Enabled = True Then
            If HttpContext.Current.Session("idKoszyka") <> 0 Then
                dlMagazyny.Enabled = False
                upMagazyny.Update()
            Else
                dlMagazyny.Enabled = True
                upMagazyny.Update()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the search-field dropdown: each item's value is NAZWA_POLA_MAG and its text is
    ''' NAZWA_POLA_TORRAVAN.
    ''' </summary>
    Private Sub WypelnijDlSzukajPo()

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim adapter As SqlDataAdapter = New SqlDataAdapter()

        Dim cmd As SqlCommand = New SqlCommand("SH_SelectPolaWyszukiwaniaDostepne", conn)
        cmd.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = cmd


        Dim tabela As DataTable = New DataTable()

        Try
            conn.Open()
            adapter.Fill(tabela)

        Finally
            adapter.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            ' Binding happens inside Finally, after the connection is closed. With an empty
            ' result, or if Fill failed, the dropdown keeps whatever items it already had.
            If tabela.Rows.Count > 0 Then
                dlSzukajPo.DataSource = tabela
                dlSzukajPo.DataValueField = "NAZWA_POLA_MAG"
                dlSzukajPo.DataTextField = "NAZWA_POLA_TORRAVAN"
                dlSzukajPo.DataBind()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sets what this user may see from session and Param settings. Users with idUzytkownika above
    ''' 1 see cbDostepne when Param(14) is TAK and either their CzyStany or Param(33) is TAK. Others
    ''' need both Param(14) and Param(33) set to TAK, and also get a message: ZaladujKomunikat(3)
    ''' when a cart exists, otherwise message 2.
    ''' </summary>
    Private Sub ZaladujUstawieniaUzytkownika()

        If HttpContext.Current.Session("idUzytkownika") > 1 Then
            If GlobalMod.Param(14) = "TAK" Then

                If HttpContext.Current.Session("CzyStany") = "TAK" Then
                    cbDostepne.Visible = True
                Else


                    If GlobalMod.Param(33) = "TAK" Then

                        cbDostepne.Visible = True
                    Else
                        cbDostepne.Visible = False
                    End If
                End If
            Else
                cbDostepne.Visible = False
            End If

        Else

            If GlobalMod.Param(14) = "TAK" Then


                If GlobalMod.Param(33) = "TAK" Then

                    cbDostepne.Visible = True
                Else
                    cbDostepne.Visible = False
                End If
            Else
                cbDostepne.Visible = False
            End If

            If HttpContext.Current.Session("idKoszyka") > 0 Then
                ZaladujKomunikat(3)

            Else

                OdczytajInformacje(2)

            End If

        End If

        ' The warehouse list is filled and shown only when warehouses are on. It can be changed
        ' only while no cart exists, so the warehouse cannot change under a cart.
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            dlMagazyny.Visible = True
            lMagazyny.Visible = True
            WypelnijMagazyny()
            If HttpContext.Current.Session("idKoszyka") <> 0 Then
                dlMagazyny.Enabled = False
            Else
                dlMagazyny.Enabled = True

            End If

        Else
            dlMagazyny.Visible = False
            lMagazyny.Visible = False

        End If
        ' Only in LISTA mode is the stock display chosen among grid columns 8, 9 and 10 by
        ' Param(31): "0" shows 8, "1" shows 9, "2" shows 10, and any other value hides all three.
        ' Without CzyStany all three are hidden; outside LISTA mode the columns are left as they
        ' are.
        If HttpContext.Current.Session("CzyStany") = "TAK" Then

            If GlobalMod.Param(60) = "LISTA" Then


                If GlobalMod.Param(31) = "1" Then

                    gvArtykuly.Columns(8).Visible = False
                    gvArtykuly.Columns(9).Visible = True
                    gvArtykuly.Columns(10).Visible = False

                ElseIf GlobalMod.Param(31) = "2" Then

                    gvArtykuly.Columns(8).Visible = False
                    gvArtykuly.Columns(9).Visible = False
                    gvArtykuly.Columns(10).Visible = True


                ElseIf GlobalMod.Param(31) = "0" Then
                    gvArtykuly.Columns(8).Visible = True
                    gvArtykuly.Columns(9).Visible = False
                    gvArtykuly.Columns(10).Visible = False
                Else
                    gvArtykuly.Columns(8).Visible = False
                    gvArtykuly.Columns(9).Visible = False
                    gvArtykuly.Columns(10).Visible = False

                End If
            End If

        Else
            If GlobalMod.Param(60) = "LISTA" Then
                gvArtykuly.Columns(8).Visible = False
                gvArtykuly.Columns(9).Visible = False
                gvArtykuly.Columns(10).Visible = False
            End If


        End If

    End Sub

#Region "WYNIKI WYSZUKIWANIA"

#Region "SORTOWANIE "

    ''' <summary>
    ''' Sort direction kept across postbacks in ViewState; reads as "ASC" until a value is stored.
    ''' </summary>
    Private Property GridViewSortDirection() As String
        Get
            Dim sortDirection As String = IIf(ViewState("SortDirection") = Nothing, "ASC", ViewState("SortDirection"))
            Return sortDirection
        End Get
        Set(ByVal value As String)
            ViewState("SortDirection") = value
        End Set
    End Property


    ''' <summary>
    ''' Article table for the given page: the copy held in ViewState("Dlist"), or otherwise the
    ''' result of OdczytArtykulow with the current sort expression and direction.
    ''' </summary>
    Private Property Dlist(ByVal nrStrony As Integer) As DataTable
        Get
            Dim tabela As DataTable = IIf(ViewState("Dlist") = Nothing, OdczytArtykulow(nrStrony, GridViewSortExpression, GridViewSortDirection), ViewState("Dlist"))
            Return tabela
        End Get
        Set(ByVal value As DataTable)
            ViewState("Dlist") = value
        End Set
    End Property

    Private Property GridViewSortExpression() As String
        Get
            ' Falls back to GlobalMod.DomyslneSortowanie() until a sort column has been chosen.
            Dim sortExpression As String = IIf(ViewState("SortExpression") = Nothing, GlobalMod.DomyslneSortowanie(), ViewState("SortExpression"))
            Return sortExpression
        End Get
        Set(ByVal Value As String)
            ViewState("SortExpression") = Value
        End Set
    End Property

    ''' <summary>
    ''' Page number in ViewState, read as 1 when nothing is stored.
    ''' </summary>
    Private Property PageIndex() As Decimal
        Get
            Dim indeks As Decimal = IIf(ViewState("PageIndex") = Nothing, 1, ViewState("PageIndex"))
            Return indeks
        End Get
        Set(ByVal Value As Decimal)
            ViewState("PageIndex") = Value
        End Set
    End Property

    ''' <summary>
    ''' Flips the stored direction and returns the new value, so calling it changes state. Example:
    ''' stored "ASC" (or nothing stored, which reads as ASC) becomes and returns "DESC". A value
    ''' other than ASC or DESC is left as it is and returned unchanged.
    ''' </summary>
    Private Function GetSortDirection() As String
        Dim nowyKier As String
        Select Case GridViewSortDirection

            Case "ASC"
                GridViewSortDirection = "DESC"
            Case "DESC"
                GridViewSortDirection = "ASC"
        End Select

        nowyKier = GridViewSortDirection

        Return nowyKier

    End Function
    ''' <summary>
    ''' Clicking the column already sorted on flips the direction through GetSortDirection. Clicking
    ''' another column stores it as the new expression and keeps the current direction. Either way
    ''' the data is reloaded from page 1. Filter view 1 shows substitutes for Session("zamiennik"),
    ''' view 2 shows related articles for Session("powiazane"), and any other view refreshes the
    ''' normal list and saves and shows the filters.
    ''' </summary>
    Protected Sub gvArtykuly_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs)

        If GridViewSortExpression = e.SortExpression Then

            If mvFiltry.ActiveViewIndex = 1 Then

                gvArtykuly.DataSource = OdczytZamiennikow(1, GridViewSortExpression, GetSortDirection(), HttpContext.Current.Session("zamiennik"))
                gvArtykuly.PageSize = CInt(Data.ilWierszyListaUsr)
                gvArtykuly.DataBind()

                ' With no rows, both add-filled buttons are hidden and the empty-result text is
                ' shown in lError.
                If gvArtykuly.Rows.Count < 1 Then
                    lbDodajWypelnione.Visible = False
                    lbDodajWypelnione2.Visible = False
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                Else
                    lbDodajWypelnione.Visible = True
                    lbDodajWypelnione2.Visible = True
                End If

            ElseIf mvFiltry.ActiveViewIndex = 2 Then

                gvArtykuly.DataSource = OdczytArtPowiazanych(1, GridViewSortExpression, GetSortDirection(), HttpContext.Current.Session("powiazane"))
                gvArtykuly.PageSize = CInt(Data.ilWierszyListaUsr)
                gvArtykuly.DataBind()

                If gvArtykuly.Rows.Count < 1 Then
                    lbDodajWypelnione.Visible = False
                    lbDodajWypelnione2.Visible = False
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                Else
                    lbDodajWypelnione.Visible = True
                    lbDodajWypelnione2.Visible = True
                End If

            Else

                OdswiezZawartosc(1, GridViewSortExpression, GetSortDirection())
                ZapiszUstawieniaFiltrow()
                WyswietlUstawieniaFiltrow()

            End If

        Else

            GridViewSortExpression = e.SortExpression

            If mvFiltry.ActiveViewIndex = 1 Then

                gvArtykuly.DataSource = OdczytZamiennikow(1, GridViewSortExpression, GridViewSortDirection, HttpContext.Current.Session("zamiennik"))
                gvArtykuly.PageSize = CInt(Data.ilWierszyListaUsr)
                gvArtykuly.DataBind()

                If gvArtykuly.Rows.Count < 1 Then
                    lbDodajWypelnione.Visible = False
                    lbDodajWypelnione2.Visible = False
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                Else
                    lbDodajWypelnione.Visible = True
                    lbDodajWypelnione2.Visible = True
                End If

            ElseIf mvFiltry.ActiveViewIndex = 2 Then

                gvArtykuly.DataSource = OdczytArtPowiazanych(1, GridViewSortExpression, GridViewSortDirection, HttpContext.Current.Session("powiazane"))
                gvArtykuly.PageSize = CInt(Data.ilWierszyListaUsr)
                gvArtykuly.DataBind()

                If gvArtykuly.Rows.Count < 1 Then
                    lbDodajWypelnione.Visible = False
                    lbDodajWypelnione2.Visible = False
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                Else
                    lbDodajWypelnione.Visible = True
                    lbDodajWypelnione2.Visible = True
                End If

            Else
                OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
                ZapiszUstawieniaFiltrow()
                WyswietlUstawieniaFiltrow()

            End If

        End If

    End Sub


#End Region

#End Region

#Region "FILTROWANIE OPERACJE NA PLIKACH"

#Region "WYPELNIANIE DRZEW"

    ''' <summary>
    ''' Builds a flat, one-level category tree. The root node's text is Param(62), or "Wszystkie"
    ''' when that is empty. The root has value 0 and is selected, and each category becomes a child
    ''' whose value is id_kategorii. OdczytArtykulow treats a selected value of 0 as "no category"
    ''' in this mode.
    ''' </summary>
    Protected Sub WypelnijDrzewo()
        Dim conn As SqlConnection = GlobalMod.Conn

        Dim adapter As SqlDataAdapter = New SqlDataAdapter()
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectDistinctKategoria", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim paramBaza As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBaza.Value = GlobalMod.Bazamag
        cmd.Parameters.Add(paramBaza)

        Dim paramMag As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)

        ' Uses the warehouse chosen in the dropdown only when warehouses are on and the list has
        ' items; otherwise it uses the default from Param(16).
        If dlMagazyny.Items.Count > 0 Then
            If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                paramMag.Value = dlMagazyny.SelectedValue
            Else
                paramMag.Value = GlobalMod.Param(16)
            End If
        Else
            paramMag.Value = GlobalMod.Param(16)
        End If
        cmd.Parameters.Add(paramMag)

        adapter.SelectCommand = cmd

        ' Cleared before loading so a repeated call does not duplicate nodes.
        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If


        Dim Tabela As DataTable = New DataTable()

        Try
            conn.Open()
            adapter.Fill(Tabela)

            Dim node As TreeNode

            If GlobalMod.Param(62) <> "" Then


                node = New TreeNode(GlobalMod.Param(62))
            Else

                node = New TreeNode("Wszystkie")


            End If


            node.Value = 0


            tvKategorie.Nodes.Add(node)
            node.Select()

            For i As Integer = 0 To Tabela.Rows.Count - 1
                node = New TreeNode(Tabela.Rows(i).Item("nazwa").ToString)
                node.Value = CInt(Tabela.Rows(i).Item("id_kategorii"))
                tvKategorie.Nodes(0).ChildNodes.Add(node)
            Next

            tvKategorie.DataBind()


        Finally
            adapter.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns the category rows for one tree code, using the same warehouse choice as the tree
    ''' builders: the dropdown value when warehouses are on and the list has items, else Param(16).
    ''' </summary>
    Protected Function OdczytDrzewaWielopoziomowego(ByVal kod As String) As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn

        Dim adapter As SqlDataAdapter = New SqlDataAdapter()
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectKategoriaTreeMag", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim paramBaza_Mag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBaza_Mag.Value = GlobalMod.Bazamag
        cmd.Parameters.Add(paramBaza_Mag)

        Dim paramid_Magazynu As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count > 0 Then
                paramid_Magazynu.Value = dlMagazyny.SelectedValue
            Else
                paramid_Magazynu.Value = GlobalMod.Param(16)
            End If
        Else
            paramid_Magazynu.Value = GlobalMod.Param(16)
        End If
        cmd.Parameters.Add(paramid_Magazynu)

        Dim paramKodTree As SqlParameter = New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        paramKodTree.Value = kod
        cmd.Parameters.Add(paramKodTree)


        adapter.SelectCommand = cmd

        Dim tabela As DataTable

        tabela = New DataTable

        Try
            conn.Open()
            adapter.Fill(tabela)

        Finally

            adapter.Dispose()

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        End Try

        Return tabela

    End Function

    ''' <summary>
    ''' Builds the multi-level category tree from one result set. Each row with an empty KOD_TREE
    ''' becomes a top-level node with value "", and DodajPodwezly attaches its descendants. Every
    ''' top-level node calls Select, so the last one added stays selected. The tree is collapsed in
    ''' Finally, even if loading fails.
    ''' </summary>
    Protected Sub WypelnijDrzewoWielopoziomowe()

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim adapter As SqlDataAdapter = New SqlDataAdapter()
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectKategoriaTreeMag", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim paramBaza As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBaza.Value = GlobalMod.Bazamag
        cmd.Parameters.Add(paramBaza)

        Dim paramMag As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count > 0 Then
                paramMag.Value = dlMagazyny.SelectedValue
            Else
                paramMag.Value = GlobalMod.Param(16)
            End If
        Else
            paramMag.Value = GlobalMod.Param(16)
        End If

        cmd.Parameters.Add(paramMag)

        adapter.SelectCommand = cmd

        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If


        Dim Tabela As DataTable = New DataTable()

        Try
            conn.Open()
            adapter.Fill(Tabela)

            Dim node As TreeNode

            For i As Integer = 0 To Tabela.Rows.Count - 1

                Dim kod As String = Tabela.Rows(i).Item("KOD_TREE").ToString.Trim
                If kod = "" Then
                    node = New TreeNode(Tabela.Rows(i).Item("nazwa").ToString)
                    node.Value = kod


                    tvKategorie.Nodes.Add(node)
                    node.Select()
                    DodajPodwezly(node, "", Tabela)

                End If

            Next

        Finally
            tvKategorie.CollapseAll()
            adapter.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Leaves only the selected node's branch open. It needs a selected node, which both tree
    ''' builders set.
    ''' </summary>
    Private Sub RozwinGalazGlowna()


        tvKategorie.CollapseAll()
        tvKategorie.SelectedNode.Expand()

    End Sub

    ''' <summary>
    ''' Adds under node every row whose code, minus its last three characters, equals kodTree, then
    ''' recurses with that row's code. Each tree level therefore adds three characters to the code.
    ''' Example: "001" has parent "" and hangs under a root, and "001004" has parent "001". Empty
    ''' codes are skipped because they are the roots handled by the caller.
    ''' </summary>
    Protected Sub DodajPodwezly(ByVal node As TreeNode, ByVal kodTree As String, ByVal dtKategorieTree As DataTable)

        For i As Integer = 0 To dtKategorieTree.Rows.Count - 1

            Dim poziom As String = dtKategorieTree.Rows(i).Item("kod_tree").ToString.Trim

            If poziom <> "" Then

                If poziom.Remove(poziom.Length - 3, 3) = kodTree Then

                    Dim childNode As New TreeNode(dtKategorieTree.Rows(i).Item("nazwa").ToString)
                    childNode.Value = poziom
                    node.ChildNodes.Add(childNode)
                    DodajPodwezly(childNode, poziom, dtKategorieTree)


                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds a breadcrumb text for a tree code from the SH_SelectPathTree rows, in the order
    ''' returned. " &gt; " is placed before every row whose POZIOM is not "0". Example: rows
    ''' (0,"A"), (1,"B"), (2,"C") give "A &gt; B &gt; C". An empty result gives "".
    ''' </summary>
    Private Function OdczytGaleziDrzewa(ByVal kodTree As String)

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim adapter As SqlDataAdapter = New SqlDataAdapter

        Dim cmd As SqlCommand = New SqlCommand("SH_SelectPathTree", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim paramBaza_Mag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBaza_Mag.Value = GlobalMod.Bazamag
        cmd.Parameters.Add(paramBaza_Mag)

        Dim paramid_Magazynu As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count > 0 Then
                paramid_Magazynu.Value = dlMagazyny.SelectedValue
            Else
                paramid_Magazynu.Value = GlobalMod.Param(16)
            End If
        Else
            paramid_Magazynu.Value = GlobalMod.Param(16)
        End If

        Dim paramKodTree As SqlParameter = New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        paramKodTree.Value = kodTree
        cmd.Parameters.Add(paramKodTree)

        ' Parameters are passed by name to the stored procedure, so adding this one after
        ' @kod_tree does not matter.
        cmd.Parameters.Add(paramid_Magazynu)

        adapter.SelectCommand = cmd

        Dim path As String = ""

        Dim Tabela As DataTable = New DataTable()

        Try
            conn.Open()
            adapter.Fill(Tabela)
            If Tabela.Rows.Count > 0 Then

                For Each row As DataRow In Tabela.Rows
                    If row("POZIOM").ToString <> "0" Then

                        path += " > "


                    End If
                    path += row("NAZWA").ToString

                Next
            End If


        Finally

            adapter.Dispose()

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        End Try

        Return path


    End Function

    Protected Sub tvKategorie_SelectedNodeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvKategorie.SelectedNodeChanged
        ' Mono's TreeView raises this also when the first load selects a node itself; the filters
        ' saved here then would keep the start filters (SH_SelectKonfigurator) from being applied.
        If Not IsPostBack Then Exit Sub

        ' LISTA mode refreshes the grid list; any other value refreshes the card view. Both start
        ' at page 1 with the current sort and then update the category caption.
        If GlobalMod.Param(60) = "LISTA" Then
            OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
            UstawlWybKatText()
        Else

            OdswiezZawartoscKarty(1, GridViewSortExpression, GridViewSortDirection)
            UstawlWybKatText()


        End If
        ZapiszUstawieniaFiltrow()
        WyswietlUstawieniaFiltrow()

    End Sub

    ''' <summary>
    ''' In KW mode the caption is the full path of the selected node, except when the node's text is
    ''' "Wszystko", which is shown as is. In other modes only the node text is shown.
    ''' </summary>
    Protected Sub UstawlWybKatText()
        If HttpContext.Current.Session("rodzKat") = "KW" Then

            If tvKategorie.SelectedNode.Text <> "Wszystko" Then
                lWybKat.Text = OdczytGaleziDrzewa(tvKategorie.SelectedNode.Value)
            Else
                lWybKat.Text = tvKategorie.SelectedNode.Text

            End If
        Else
            lWybKat.Text = tvKategorie.SelectedNode.Text
        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Picks one of three article readers. The search field comes from dlSzukajPo when it is
    ''' visible and is "NAZWA" otherwise; an empty field value means searching all fields. The start
    ''' reader is used only when no category is chosen and the filtered search text is empty. In KW
    ''' mode "no category" is the value "", the root value of the multi-level tree, and an empty
    ''' field wins before the category check. In other modes it is 0, the root of the flat tree, and
    ''' the category check comes first.
    ''' </summary>
    Protected Function OdczytArtykulow(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String) As DataTable

        Dim szukajPoleTorravan As String

        If dlSzukajPo.Visible = True Then

            szukajPoleTorravan = dlSzukajPo.SelectedValue
        Else
            szukajPoleTorravan = "NAZWA"
        End If

        If HttpContext.Current.Session("rodzKat") = "KW" Then

            If szukajPoleTorravan = "" Then
                Return OdczytArtykulowPrzeszukajWszystkiePola(nrStrony, sortujPo, sortujKier)
            Else
                If tvKategorie.SelectedNode.Value = "" And FiltrujZnaki(tbWyszukaj.Text) = "" Then

                    Return OdczytArtykulowStartowy(nrStrony, sortujPo, sortujKier)

                Else

                    Return OdczytArtykulowNormal(nrStrony, sortujPo, sortujKier)

                End If
            End If
        Else


            ' Uses And rather than AndAlso, so FiltrujZnaki always runs. The numeric comparison
            ' expects node values from the flat tree built by WypelnijDrzewo.
            If tvKategorie.SelectedNode.Value = 0 And FiltrujZnaki(tbWyszukaj.Text) = "" Then

                Return OdczytArtykulowStartowy(nrStrony, sortujPo, sortujKier)

            Else
                If szukajPoleTorravan = "" Then
                    Return OdczytArtykulowPrzeszukajWszystkiePola(nrStrony, sortujPo, sortujKier)
                Else

                    Return OdczytArtykulowNormal(nrStrony, sortujPo, sortujKier)
                End If
            End If
        End If

    End Function

End Class
