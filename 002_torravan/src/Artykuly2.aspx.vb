' Shows a paged, sortable grid of warehouse articles and lets the user attach the selected article
' to categories by ticking nodes in a category tree. On the first request Page_Load fills the
' warehouse list, builds the tree from three-character-per-level KOD_TREE codes, fills the
' search-by list and binds page 1. Every refresh goes through OdczytArtykulow, which pages and
' sorts in a stored procedure, reads the total row count and redraws the twelve pager buttons via
' FillPager. Sort column, direction and current page are kept in ViewState. Clicking an article
' name highlights its row Goldenrod and ticks its categories; on a later postback, tree check
' changes raised before Load link or unlink the highlighted article, while the page's own tick
' changes after Load are ignored.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Collections
Imports System.Drawing




''' <summary>
''' Code-behind for the article grid, category tree and pager controls declared in the page markup.
''' </summary>
Public Class Artykuly2
    Inherits System.Web.UI.Page

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "sklepuser"
    Dim haslo As String = "<HASLO>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ''' <summary>
    ''' "KW" selects the multi-level tree built from KOD_TREE codes; any other value switches
    ''' loading and filtering to the flat WypelnijDrzewo tree keyed by numeric category id.
    ''' </summary>
    Dim sTypDrzewa As String = "KW"
    ''' <summary>
    ''' Evaluated while the page object is constructed, so Param(43) is read on every request,
    ''' before Init.
    ''' </summary>
    Dim domyslneSortowanie As String = UstawDomyslneSortowanie()
    ''' <summary>
    ''' Text for the root node of the flat tree; when it is empty, WypelnijDrzewo uses "Wszystkie".
    ''' </summary>
    Dim param62 As String = Param(62)
    ''' <summary>
    ''' Mono's TreeView raises TreeNodeCheckChanged also when the page itself sets a node's Checked.
    ''' The boxes the user ticked or unticked are raised while the post data is read, before Load.
    ''' </summary>
    Dim poZaladowaniu As Boolean = False


    ''' <summary>
    ''' The pager LinkButtons get their Command handler in Init, so the handler is attached before
    ''' postback events are raised and a click on a page number reaches LinkButton_Command.
    ''' </summary>
    Private Sub Artykuly_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        AddHandler lb0.Command, AddressOf LinkButton_Command
        AddHandler lb1.Command, AddressOf LinkButton_Command
        AddHandler lb2.Command, AddressOf LinkButton_Command
        AddHandler lb3.Command, AddressOf LinkButton_Command
        AddHandler lb4.Command, AddressOf LinkButton_Command
        AddHandler lb5.Command, AddressOf LinkButton_Command
        AddHandler lb6.Command, AddressOf LinkButton_Command
        AddHandler lb7.Command, AddressOf LinkButton_Command
        AddHandler lb8.Command, AddressOf LinkButton_Command
        AddHandler lb9.Command, AddressOf LinkButton_Command
        AddHandler lb10.Command, AddressOf LinkButton_Command
        AddHandler lb11.Command, AddressOf LinkButton_Command
    End Sub

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set first so that any check-change event raised from here on, including the unticking
        ' done by RowCommand and the reset loops, is ignored by tvKategorie_onTreeNodeCheckChanged
        ' and never links or unlinks an article.
        poZaladowaniu = True
        ' Controls are filled only on the first request; on postbacks their contents come back
        ' from view state and only the message labels are cleared.
        If Not Page.IsPostBack Then

            ViewState("aktualnaStrona") = 1

            ' Adds a client-side click hook on the tree for its checkboxes; the script function is
            ' defined outside this class.
            Me.tvKategorie.Attributes.Add("onclick", "CheckboxClicked(event);")

            ' With Param(47) = "NIE", the tree runs without client script, so expanding and
            ' collapsing nodes take a round trip to the server.
            If Param(47) = "NIE" Then
                Me.tvKategorie.EnableClientScript = False
            Else
                Me.tvKategorie.EnableClientScript = True
            End If

            ' The warehouse list must be filled first, because both the tree query and the article
            ' query read dlMagazyny.SelectedValue.
            WypelnijMagazyny()

            If sTypDrzewa = "KW" Then
                WypelnijDrzewoWielopoziomowe()
                ' The first root node stands for the whole tree, so it gets no checkbox; the
                ' builder leaves the tree collapsed, so it is expanded here.
                Me.tvKategorie.Nodes(0).ShowCheckBox = False
                Me.tvKategorie.ExpandAll()
            End If

            WypelnijDlSzukajPo()

            ' Sort state starts as ascending on the default column; later refreshes read it back
            ' from ViewState.
            GridViewSortDirection = "ASC"
            GridViewSortExpression = domyslneSortowanie

            ' OdczytArtykulow also sets lCount and the pager as side effects, so it runs before
            ' DataBind.
            gvArtykuly.DataSource = OdczytArtykulow(1, GridViewSortExpression, GridViewSortDirection)
            gvArtykuly.PageSize = ilWierszyListaAdm
            gvArtykuly.DataBind()

        Else
            linfoKat.Text = ""
            Me.lError.Text = ""
        End If
    End Sub

    Private Sub WypelnijDlSzukajPo()
        dlSzukajPo.Items.Add("Nazwa artykułu")
        dlSzukajPo.Items.Add("Nazwa cd. artykułu")
        dlSzukajPo.Items.Add("Indeks katalogowy")
        dlSzukajPo.Items.Add("Indeks handlowy")
        dlSzukajPo.DataBind()
        dlSzukajPo.SelectedValue = "Nazwa artykułu"

    End Sub

    ''' <summary>
    ''' Current sort direction, "ASC" or "DESC", kept in ViewState; it reads as "ASC" when nothing
    ''' has been stored yet.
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
    ''' Column key of the current sort, kept in ViewState; an empty value makes OdczytArtykulow fall
    ''' back to domyslneSortowanie.
    ''' </summary>
    Private Property GridViewSortExpression() As String
        Get
            Return IIf(ViewState("SortExpression") = Nothing, String.Empty, ViewState("SortExpression"))
        End Get
        Set(ByVal value As String)
            ViewState("SortExpression") = value
        End Set
    End Property

    ''' <summary>
    ''' Flips the stored direction and returns the new value, so the stored state and the query stay
    ''' in step: "ASC" becomes "DESC" and the reverse.
    ''' </summary>
    Private Function GetSortDirection() As String

        ' Determine the next sort direction based on the value of
        ' GridViewSortDirection.

        Select Case GridViewSortDirection
            Case "ASC"
                GridViewSortDirection = "DESC"

            Case "DESC"
                GridViewSortDirection = "ASC"
        End Select

        Return GridViewSortDirection

    End Function

    Private Sub LinkButton_Command(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.CommandEventArgs)

        ' CommandArgument holds the page number set by FillPager, e.g. "21" for the next-block
        ' button; sorting is kept from ViewState.
        gvArtykuly.DataSource = OdczytArtykulow(e.CommandArgument, GridViewSortExpression, GridViewSortDirection)
        gvArtykuly.PageSize = ilWierszyListaAdm
        Dim nodeTvKat As TreeNode
        ' Rebinding drops the highlighted row, so every tree checkbox is shown and unticked; these
        ' changes happen after Load and therefore do not unlink anything.
        For Each nodeTvKat In tvKategorie.Nodes
            UstawPodwezlyTvKat(nodeTvKat.ChildNodes)
            ResetujCheckboxyTvKat(nodeTvKat.ChildNodes)
        Next

        gvArtykuly.DataBind()
    End Sub

    Protected Sub gvArtykuly_Sorting(sender As Object, e As System.Web.UI.WebControls.GridViewSortEventArgs)

        ' Clicking the column already sorted flips the direction; clicking a new column keeps the
        ' current direction and only changes the column. Both restart at page 1.
        If GridViewSortExpression = e.SortExpression Then
            OdswiezZawartosc(1, GridViewSortExpression, GetSortDirection())
        Else
            GridViewSortExpression = e.SortExpression
            OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
        End If
    End Sub

    ''' <summary>
    ''' Page number kept in ViewState, reading as 1 when nothing is stored.
    ''' </summary>
    Private Property PageIndex() As Decimal
        Get
            Return IIf(ViewState("PageIndex") = Nothing, 1, ViewState("PageIndex"))
        End Get
        Set(ByVal value As Decimal)
            ViewState("PageIndex") = value
        End Set
    End Property

    Protected Function OdczytArtykulow(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String) As System.Data.DataTable

        Dim polaczenie As SqlConnection = Conn
        Dim da As New SqlDataAdapter

        Dim cmd As New SqlCommand("SH_SelectArtykulMagAdm2", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmBaza As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBaza.Value = bazamag
        cmd.Parameters.Add(prmBaza)

        Dim prmMag As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        prmMag.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(prmMag)

        Dim prmZrodloObrazkow As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        ' Asks the database where images come from with a separate stored procedure call on every
        ' page fetch.
        prmZrodloObrazkow.Value = ZrodloObrazkow()
        cmd.Parameters.Add(prmZrodloObrazkow)

        Dim prmWyszukajWg As SqlParameter
        Dim wysukajWg As String = ""
        ' When the search-by list is hidden, the search is by name; an unmatched selection leaves
        ' the key empty.
        If Not dlSzukajPo.Visible Then
            wysukajWg = "NAZWA"
        ElseIf dlSzukajPo.SelectedValue = "Nazwa artykułu" Then
            wysukajWg = "NAZWA"
        ElseIf dlSzukajPo.SelectedValue = "Indeks katalogowy" Then
            wysukajWg = "INDEKS_KATALOGOWY"
        ElseIf dlSzukajPo.SelectedValue = "Indeks handlowy" Then
            wysukajWg = "INDEKS_HANDLOWY"
        ElseIf dlSzukajPo.SelectedValue = "Nazwa cd. artykułu" Then
            wysukajWg = "NAZWA2"
        End If
        prmWyszukajWg = New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        prmWyszukajWg.Value = wysukajWg
        cmd.Parameters.Add(prmWyszukajWg)

        Dim prmString As New SqlParameter("@string", SqlDbType.VarChar, 20)
        ' Apostrophes and percent signs are removed from the search text before it is sent.
        prmString.Value = FiltrujZnaki(tbWyszukaj.Text)
        cmd.Parameters.Add(prmString)

        Dim prmTypDrzewa As New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        prmTypDrzewa.Value = sTypDrzewa
        cmd.Parameters.Add(prmTypDrzewa)

        Dim id_kategorii As Decimal
        Dim kody_tree As String

        ' For the multi-level tree, the selected node's full KOD_TREE code is the filter and the
        ' id is 0; the root node passes its empty code. For the flat tree, the node value is the
        ' numeric category id. A node must be selected here.
        If sTypDrzewa = "KW" Then
            id_kategorii = 0
            kody_tree = tvKategorie.SelectedNode.Value
        Else
            id_kategorii = tvKategorie.SelectedNode.Value
            kody_tree = ""
        End If

        Dim prmIdKategorii As New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        prmIdKategorii.Value = id_kategorii
        cmd.Parameters.Add(prmIdKategorii)

        Dim prmKodTree As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        prmKodTree.Value = kody_tree
        cmd.Parameters.Add(prmKodTree)

        ' The page size is also used below to turn the total count into a page count.
        Dim prmIloscWierszy As New SqlParameter("@ilosc_wierszy_tabel", SqlDbType.VarChar, 30)
        prmIloscWierszy.Value = ilWierszyListaAdm
        cmd.Parameters.Add(prmIloscWierszy)

        Dim prmNumerStrony As New SqlParameter("@nr_strony", SqlDbType.Decimal, 12)
        prmNumerStrony.Value = nrStrony
        cmd.Parameters.Add(prmNumerStrony)

        Dim prmSortujPo As New SqlParameter("@sortuj_po", SqlDbType.VarChar, 20)

        ' An empty sort key, as set by the tree and warehouse handlers, becomes the configured
        ' default column.
        If sortujPo = "" Then
            prmSortujPo.Value = domyslneSortowanie
        Else
            prmSortujPo.Value = sortujPo
        End If
        cmd.Parameters.Add(prmSortujPo)

        Dim prmSortujKier As New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        prmSortujKier.Value = sortujKier
        cmd.Parameters.Add(prmSortujKier)


        ' The "show" drop-down's value goes through unchanged as a three-character flag.
        Dim prmWyswietlicTylkoZaznaczonePo As New SqlParameter("@tylko_nie_zaznaczone", SqlDbType.Char, 3)
        prmWyswietlicTylkoZaznaczonePo.Value = dlPokaz.SelectedValue
        cmd.Parameters.Add(prmWyswietlicTylkoZaznaczonePo)

        ' Output parameter; its value is only available after Fill has finished reading the
        ' results.
        Dim prmIloscRaportow As New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 10)
        prmIloscRaportow.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmIloscRaportow)

        da.SelectCommand = cmd
        Dim dt As New DataTable

        ' Allows up to 600 seconds for the query.
        cmd.CommandTimeout = 600

        Try
            polaczenie.Open()
            da.Fill(dt)

        Finally
            da.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        ' Remembers the page now shown.
        ViewState("aktualnaStrona") = nrStrony

        Me.lCount.Text = prmIloscRaportow.Value

        ' Page count is the total divided by page size, rounded up. For example, 45 rows at 20 per
        ' page gives 3 pages, and the pager marks the current one.
        FillPager(Math.Ceiling(prmIloscRaportow.Value / ilWierszyListaAdm), Convert.ToInt32(nrStrony))

        Return dt
    End Function

    ''' <summary>
    ''' Returns the one-character image source setting for the company given by Param(11), or
    ''' Nothing when the procedure outputs NULL.
    ''' </summary>
    Protected Function ZrodloObrazkow() As Char
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_GdzieObrazki", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmBaza As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBaza.Value = bazamag
        cmd.Parameters.Add(prmBaza)

        Dim prmIdFirmy As New SqlParameter("@id_firmy", SqlDbType.Decimal, 12)
        prmIdFirmy.Value = Param(11)
        cmd.Parameters.Add(prmIdFirmy)

        Dim prmZrodloObrazkow As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        prmZrodloObrazkow.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmZrodloObrazkow)

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        If IsDBNull(prmZrodloObrazkow.Value) Then Return Nothing
        Return prmZrodloObrazkow.Value

    End Function
    ''' <summary>
    ''' Example: "O'Brien 10%" becomes "OBrien 10".
    ''' </summary>
    Private Function FiltrujZnaki(ByVal tekst As String) As String
        Dim sTekst As String
        sTekst = tekst.Replace("'", "").Replace("%", "")
        Return sTekst
    End Function

    ''' <summary>
    ''' Maps the label from Param(43) to a column key understood by the stored procedure, e.g.
    ''' "Indeks handlowy" becomes "INDEKS_HANDLOWY".
    ''' </summary>
    Private Function UstawDomyslneSortowanie() As String
        Dim sortuj_po As String = Param(43)
        If sortuj_po = "Nazwa" Then
            sortuj_po = "NAZWA"
        ElseIf sortuj_po = "Indeks katalogowy" Then
            sortuj_po = "INDEKS_KATALOGOWY"
        ElseIf sortuj_po = "Indeks handlowy" Then
            sortuj_po = "INDEKS_HANDLOWY"
        Else
            ' Any other label, including an empty one, falls back to this value.
            sortuj_po = "Nazwa"
        End If
        Return sortuj_po
    End Function

    ''' <summary>
    ''' Lays out pages in blocks of ten. lb1 to lb10 show the pages of the current block, lb0 jumps
    ''' to the first page of the previous block, and lb11 jumps to the first page of the next block.
    ''' Separator labels lab1 to Lab10 follow their buttons. Because visibility persists across
    ''' postbacks, each call must hide slots that are no longer valid as well as show the valid
    ''' ones.
    ''' </summary>
    Private Sub FillPager(ByVal ilStron As Integer, ByVal nrStrony As Integer)

        ' With zero or one page there is nothing to navigate, so every button is hidden.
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
            Exit Sub
        End If
        ' strona is the last page number of the block that holds the current page, e.g. page 14
        ' gives 20.
        Dim strona As Integer = Math.Ceiling(nrStrony / 10) * 10
        ' suwakPozycja is the current page's slot in its block, 1 to 10; a page that is a multiple
        ' of ten, such as 20, gets slot 10 rather than 0.
        Dim suwakPozycja As Integer = nrStrony Mod 10
        If suwakPozycja = 0 Then
            suwakPozycja = 10
        End If

        For i = 0 To 11
            ' The current page is in the last block: there is no next block, a previous block
            ' exists only when there are more than ten pages, and slots after the current one are
            ' hidden first. The check further down then shows again only those that hold real
            ' pages.
            If Math.Ceiling(nrStrony / 10) = Math.Ceiling(ilStron / 10) Then
                lb11.Visible = False
                If Math.Ceiling(ilStron / 10) = 1 Then
                    lb0.Visible = False
                Else
                    lb0.Visible = True
                End If
                If i > suwakPozycja Then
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

            ElseIf strona = 10 Then
                ' First block of several: there is no previous block, and the next button is shown
                ' only when there are more than ten pages.
                lb0.Visible = False
                If ilStron > 10 Then
                    lb11.Visible = True
                End If
                If i > suwakPozycja Then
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
                ' A middle block has both a previous and a next block.
                lb0.Visible = True
                lb11.Visible = True
            End If

            ' A slot is filled only when its page exists. Example: 23 pages, current page 22, so
            ' strona = 30; only i up to 3 qualifies, lb1 to lb3 become 21, 22 and 23, and lb4 to
            ' lb10 stay hidden.
            If strona - 10 + i < ilStron + 1 Then
                Select Case i
                    Case 0
                        lb0.CssClass = "pager"
                        ' Example: strona = 20 gives 1, the first page of the previous block.
                        lb0.CommandArgument = strona - 19

                    Case 1
                        lb1.CssClass = "pager"
                        lb1.Visible = True
                        lb1.Text = strona - 9
                        lb1.CommandArgument = strona - 9
                        lab1.Visible = True
                    Case 2
                        lb2.CssClass = "pager"
                        lb2.Visible = True
                        lb2.Text = strona - 8
                        lb2.CommandArgument = strona - 8
                        Lab2.Visible = True
                    Case 3
                        lb3.CssClass = "pager"
                        lb3.Visible = True
                        lb3.Text = strona - 7
                        lb3.CommandArgument = strona - 7
                        Lab3.Visible = True
                    Case 4
                        lb4.CssClass = "pager"
                        lb4.Visible = True
                        lb4.Text = strona - 6
                        lb4.CommandArgument = strona - 6
                        Lab4.Visible = True
                    Case 5
                        lb5.CssClass = "pager"
                        lb5.Visible = True
                        lb5.Text = strona - 5
                        lb5.CommandArgument = strona - 5
                        Lab5.Visible = True
                    Case 6
                        lb6.CssClass = "pager"
                        lb6.Visible = True
                        lb6.Text = strona - 4
                        lb6.CommandArgument = strona - 4
                        Lab6.Visible = True
                    Case 7
                        lb7.CssClass = "pager"
                        lb7.Visible = True
                        lb7.Text = strona - 3
                        lb7.CommandArgument = strona - 3
                        Lab7.Visible = True
                    Case 8
                        lb8.CssClass = "pager"
                        lb8.Visible = True
                        lb8.Text = strona - 2
                        lb8.CommandArgument = strona - 2
                        Lab8.Visible = True
                    Case 9
                        lb9.CssClass = "pager"
                        lb9.Visible = True
                        lb9.Text = strona - 1
                        lb9.CommandArgument = strona - 1
                        Lab9.Visible = True
                    Case 10
                        lb10.CssClass = "pager"
                        lb10.Visible = True
                        lb10.Text = strona
                        lb10.CommandArgument = strona
                        Lab10.Visible = True
                    Case 11
                        lb11.CssClass = "pager"

                        ' The first page of the next block; this case is reached only when that
                        ' page exists.
                        lb11.CommandArgument = strona + 1

                End Select
                ' The current page's slot gets the selected style. Example: 23 pages, page 14: lb1
                ' to lb10 show 11 to 20, lb4 is highlighted, lb0 leads to 1 and lb11 to 21.
                If suwakPozycja = i Then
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
    End Sub

    ''' <summary>
    ''' Builds a flat, two-level tree: one root with value 0 and one child per category of the
    ''' selected warehouse, valued by its numeric id. It serves tree types other than "KW".
    ''' </summary>
    Protected Sub WypelnijDrzewo()

        Dim da As New SqlDataAdapter
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectKategoriaMagazynMag", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmBaza As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBaza.Value = bazamag
        cmd.Parameters.Add(prmBaza)

        Dim prmMagazyn As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        prmMagazyn.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(prmMagazyn)

        da.SelectCommand = cmd

        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If

        Dim dt As New DataTable

        Try
            polaczenie.Open()
            da.Fill(dt)

            Dim i As Integer

            Dim nodeRezerwa As TreeNode

            ' The root's text comes from Param(62) when set.
            If param62 <> "" Then
                nodeRezerwa = New TreeNode(param62)
            Else
                nodeRezerwa = New TreeNode("Wszystkie")
            End If
            nodeRezerwa.Value = 0
            tvKategorie.Nodes.Add(nodeRezerwa)
            ' Selecting the root makes the first article query cover the whole warehouse.
            nodeRezerwa.Select()

            For i = 0 To dt.Rows.Count - 1
                nodeRezerwa = New TreeNode(dt.Rows(i)("nazwa").ToString)
                nodeRezerwa.Value = CInt(dt.Rows(i)("id_kategorii"))
                tvKategorie.Nodes(0).ChildNodes.Add(nodeRezerwa)
            Next


            tvKategorie.DataBind()


        Finally
            da.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Fills the warehouse list for the company given by Param(11) and then preselects the
    ''' warehouse given by Param(16).
    ''' </summary>
    Protected Sub WypelnijMagazyny()

        Dim da As New SqlDataAdapter
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectMagazynMag", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmBaza As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBaza.Value = bazamag
        cmd.Parameters.Add(prmBaza)

        Dim prmParamNrFirmy As New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 50)
        prmParamNrFirmy.Value = Param(11)
        cmd.Parameters.Add(prmParamNrFirmy)

        da.SelectCommand = cmd

        Dim dt As New DataTable

        Try
            polaczenie.Open()
            da.Fill(dt)

            dlMagazyny.DataSource = dt

            dlMagazyny.DataValueField = "ID_MAGAZYNU"
            dlMagazyny.DataTextField = "NAZWA"
            dlMagazyny.DataBind()

        Finally
            da.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
            ' The default warehouse is set in Finally, so the selection is attempted even when the
            ' query failed.
            dlMagazyny.SelectedValue = Param(16)
        End Try

    End Sub

    ''' <summary>
    ''' Leaves only the selected node expanded; after WypelnijDrzewoWielopoziomowe that is the last
    ''' root node added.
    ''' </summary>
    Private Sub RozwinGalazGlowna()
        tvKategorie.CollapseAll()
        tvKategorie.SelectedNode.Expand()
    End Sub

    ''' <summary>
    ''' Reads one numbered setting through a stored procedure; a NULL value comes back as an empty
    ''' string.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String

        Dim polaczenie As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_SelectParametr", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdParametru As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        prmIdParametru.Value = parametr
        cmd.Parameters.Add(prmIdParametru)

        Dim prmWartoscParametru As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        prmWartoscParametru.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmWartoscParametru)

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        If IsDBNull(prmWartoscParametru.Value) Then Return ""
        Return prmWartoscParametru.Value

    End Function

    ''' <summary>
    ''' Rebinds the grid. The "no articles" message is set when the page is empty and cleared only
    ''' when it is that message, so link and unlink results in lError survive a refresh.
    ''' </summary>
    Protected Sub OdswiezZawartosc(ByVal nrStrony As Decimal, ByVal sortujPo As String, ByVal sortujKier As String)

        gvArtykuly.DataSource = OdczytArtykulow(nrStrony, sortujPo, sortujKier)

        gvArtykuly.DataBind()

        If gvArtykuly.Rows.Count < 1 Then
            lError.Text = "Brak artykułów spełniających wybrane kryteria"
        ElseIf lError.Text = "Brak artykułów spełniających wybrane kryteria" Then
            lError.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Choosing a category starts again from page 1 with the default sort column, keeping the
    ''' current direction.
    ''' </summary>
    Protected Sub tvKategorie_SelectedNodeChanged(sender As Object, e As System.EventArgs) Handles tvKategorie.SelectedNodeChanged
        ' An empty key is replaced by domyslneSortowanie inside OdczytArtykulow.
        GridViewSortExpression = ""
        gvArtykuly.PageIndex = 0
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
        Dim nodeTvKat As TreeNode
        For Each nodeTvKat In tvKategorie.Nodes
            UstawPodwezlyTvKat(nodeTvKat.ChildNodes)
            ResetujCheckboxyTvKat(nodeTvKat.ChildNodes)
        Next

    End Sub

    ''' <summary>
    ''' Rows with an empty KOD_TREE become root nodes; all deeper rows are attached under them by
    ''' DodajPodwezly, matching each code to its parent prefix.
    ''' </summary>
    Protected Sub WypelnijDrzewoWielopoziomowe()

        Dim da As New SqlDataAdapter
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectKategoriaTreeMag", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmBaza As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBaza.Value = bazamag
        cmd.Parameters.Add(prmBaza)

        Dim prmMagazyn As New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        prmMagazyn.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(prmMagazyn)

        da.SelectCommand = cmd

        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If

        Dim dt As New DataTable

        Try
            polaczenie.Open()
            da.Fill(dt)
            Dim i As Integer
            Dim nodeTvKat As TreeNode
            Dim wartoscKoduTree As String
            For i = 0 To dt.Rows.Count - 1             'Petla po wszystkich kategoriach
                wartoscKoduTree = dt.Rows(i)("KOD_TREE").ToString.Trim
                If wartoscKoduTree = "" Then           'Pierwszy poziom zawiera kody tree puste
                    nodeTvKat = New TreeNode(dt.Rows(i)("nazwa").ToString)
                    nodeTvKat.Value = wartoscKoduTree
                    tvKategorie.Nodes.Add(nodeTvKat)
                    ' Each root is selected as it is added, so the last root stays selected and
                    ' drives the first article query.
                    nodeTvKat.Select()
                    DodajPodwezly(nodeTvKat, "", dt)
                End If
            Next

        Finally
            ' Runs even when the query fails; Page_Load expands the tree again afterwards, and the
            ' warehouse handler opens only the selected branch.
            tvKategorie.CollapseAll()
            da.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub 'Koniec subroutine WypelnijDrzewoWielopoziomowe

    'Sub-Routina, która dla węzła powinna ustawić wszystkie węzły podrzędne na podstawie kodów 
    'Tree, uruchamiana rekurencyjnie.
    Protected Sub DodajPodwezly(ByVal node As TreeNode, ByVal kodTree As String, ByVal dtKategorieTree As DataTable)
        ' Every call scans the whole table, so building the tree costs one full pass per node.
        ' Each non-empty code needs at least three characters for Remove to work.
        Dim i As Integer              'Licznik
        For i = 0 To dtKategorieTree.Rows.Count - 1              'Petla po wszystkich kategoriach
            Dim wartoscKoduTree As String
            wartoscKoduTree = dtKategorieTree.Rows(i)("kod_tree").ToString.Trim
            If wartoscKoduTree = "" Then Continue For       'Pierwszy poziom zawiera kody tree puste, dlatego pomijamy bo już był pokazany

            ' Example: "001002" minus its last three characters is "001", so it goes under the
            ' node whose code is "001", while "001" itself goes under a root, whose code is "".
            If wartoscKoduTree.Remove(wartoscKoduTree.Length - 3, 3) = kodTree Then      'Sprawdzamy, które kategorie powinny się dodać do aktualnie sprawdzanego węzła

                Dim nodeTvKat As New TreeNode(dtKategorieTree.Rows(i)("nazwa").ToString.Trim)
                nodeTvKat.Value = wartoscKoduTree
                node.ChildNodes.Add(nodeTvKat)
                DodajPodwezly(nodeTvKat, wartoscKoduTree, dtKategorieTree)    'Rekurencja do sprawdzenia wszystkich poziomów
            End If
        Next
    End Sub

    ''' <summary>
    ''' The tree depends on the warehouse, so it is rebuilt, the main branch is opened and page 1 is
    ''' reloaded with the default sort.
    ''' </summary>
    Protected Sub dlMagazyny_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlMagazyny.SelectedIndexChanged

        If sTypDrzewa = "KW" Then
            WypelnijDrzewoWielopoziomowe()
            Me.tvKategorie.Nodes(0).ShowCheckBox = False
            RozwinGalazGlowna()
        Else
            WypelnijDrzewo()
            Me.tvKategorie.Nodes(0).ShowCheckBox = False
        End If

        GridViewSortExpression = ""
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)

    End Sub

    ''' <summary>
    ''' Handles a click on an article name. It resets the tree, repaints row colours, marks the
    ''' clicked row Goldenrod and ticks every category the article belongs to. The Goldenrod colour
    ''' is how the check-change handler later finds which article to link or unlink.
    ''' </summary>
    Private Sub gvArtykuly_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvArtykuly.RowCommand
        ' Only the "Zaznacz" command is handled; RowCreated stores the row index in the command
        ' argument.
        If e.CommandName <> "Zaznacz" Then Exit Sub
        Dim wiersz As Integer = Convert.ToInt32(e.CommandArgument)
        Dim idArt As Integer = Convert.ToInt32(gvArtykuly.DataKeys(wiersz).Value)
        Dim nodetvKat As TreeNode
        For Each nodetvKat In tvKategorie.Nodes
            UstawPodwezlyTvKat(nodetvKat.ChildNodes)
            ResetujCheckboxyTvKat(nodetvKat.ChildNodes)
        Next
        ' Restores the alternating white and gainsboro colours, so only one row stays highlighted.
        Dim row As GridViewRow
        For Each row In gvArtykuly.Rows
            If (row.RowIndex Mod 2) = 0 Then
                row.BackColor = Color.White
            Else
                row.BackColor = Color.Gainsboro
            End If
        Next
        gvArtykuly.Rows(wiersz).BackColor = System.Drawing.Color.Goldenrod
        ' Checked nodes are copied first, so the loop that unticks them does not run over
        ' CheckedNodes while it changes.
        Dim lista As New ArrayList
        For Each nodeTv As TreeNode In tvKategorie.CheckedNodes
            lista.Add(nodeTv)
        Next

        If lista.Count > 0 Then
            For i = 0 To lista.Count - 1
                CType(lista(i), TreeNode).Checked = False
            Next
        End If


        ' The grid's DataKeys must carry ID_ARTYKULU and KOD_TREE. Each returned row's first
        ' column is a category code linked to the article.
        Dim dtKomp As DataTable = OdczytGaleziDlaArt(gvArtykuly.DataKeys(wiersz).Item("ID_ARTYKULU"))
        If Not dtKomp Is Nothing Then
            For Each rowKomp As DataRow In dtKomp.Rows
                Dim kodTree As String = ""
                If rowKomp(0).ToString.Trim.Length > 0 Then
                    ' Builds the node's value path from the code's three-character prefixes,
                    ' starting after the root's empty value. Example: "001002" gives
                    ' "/001/001002", which FindNode resolves to that node.
                    For i As Integer = 0 To rowKomp(0).ToString.Trim.Length / 3 - 1
                        kodTree = kodTree & "/" & rowKomp(0).ToString.Trim.Substring(0, i * 3 + 3)
                    Next
                    tvKategorie.FindNode(kodTree).Checked = True
                    ' The category matching the article's own KOD_TREE loses its checkbox, so it
                    ' cannot be unticked from here.
                    If gvArtykuly.DataKeys(wiersz).Item("KOD_TREE").ToString.Trim = rowKomp(0).ToString.Trim Then
                        tvKategorie.FindNode(kodTree).ShowCheckBox = False
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows a checkbox on every node in the collection and on all of its descendants; RowCommand
    ''' may have hidden one.
    ''' </summary>
    Private Sub UstawPodwezlyTvKat(ByVal nodes As TreeNodeCollection)
        For Each node As TreeNode In nodes
            node.ShowCheckBox = True
            If node.ChildNodes.Count > 0 Then
                UstawPodwezlyTvKat(node.ChildNodes)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unticks every node in the collection and all of its descendants. Callers pass the roots'
    ''' children, so root nodes keep their state.
    ''' </summary>
    Private Sub ResetujCheckboxyTvKat(ByVal nodes As TreeNodeCollection)
        For Each node As TreeNode In nodes
            If node.Checked Then
                node.Checked = False
            End If



            If node.ChildNodes.Count > 0 Then

                ResetujCheckboxyTvKat(node.ChildNodes)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Stores each data row's index in its lbNazwa button, which RowCommand uses to find the row
    ''' and its DataKeys.
    ''' </summary>
    Private Sub gvArtykuly_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvArtykuly.RowCreated
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lb As LinkButton
            lb = CType(e.Row.FindControl("lbNazwa"), LinkButton)
            lb.CommandArgument = e.Row.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Links one article to the category with the given tree code. A failure is logged and reported
    ''' in lError rather than thrown.
    ''' </summary>
    Private Function PodlaczArtykulyDoKategorii(ByVal idArt As Decimal, ByVal kodTree As String) As Integer
        Dim polaczenie As SqlConnection = Conn

        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_PodlaczArtDoKatTree", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdArtykulu As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 14)
        prmIdArtykulu.Value = idArt
        cmd.Parameters.Add(prmIdArtykulu)

        Dim prmKodTree As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        prmKodTree.Value = kodTree
        cmd.Parameters.Add(prmKodTree)

        ' Allows up to 6000 seconds for the command.
        cmd.CommandTimeout = 6000

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
            lError.Text = "Podłączono artykuł do kategorii"
        Catch ex As Exception
            Log(ex.Message, "[PodlaczArtykulDoKategorii]")
            lError.Text = "Błąd. NIE podłączono artykułu do kategorii"
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns the categories the article is linked to, one per row with the tree code in the first
    ''' column, as read by RowCommand.
    ''' </summary>
    Protected Function OdczytGaleziDlaArt(ByVal idArt As Decimal) As DataTable

        Dim da As New SqlDataAdapter
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectKatTreeDlaArtykulu", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdArt As New SqlParameter("@id_artykulu", SqlDbType.VarChar, 14)
        prmIdArt.Value = idArt
        cmd.Parameters.Add(prmIdArt)

        da.SelectCommand = cmd
        Dim dt As New DataTable

        Try
            polaczenie.Open()
            da.Fill(dt)

        Finally
            da.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Acts only on check changes from the posted form. Ticking a node links each
    ''' Goldenrod-highlighted article to that node's tree code, and unticking unlinks it.
    ''' </summary>
    Public Sub tvKategorie_onTreeNodeCheckChanged(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.TreeNodeEventArgs)
        ' Changes made by this page's own code after Load are ignored here, so resetting or
        ' re-ticking the tree never changes the database.
        If poZaladowaniu Then Exit Sub

        ' e.Node.Value is the node's full KOD_TREE code, the same value the link and unlink
        ' procedures take as @kod_tree.
        If Not e.Node.Checked Then

            For Each rowConn As GridViewRow In gvArtykuly.Rows
                If rowConn.BackColor = Color.Goldenrod Then
                    OdlaczArtykulOdKategorii(gvArtykuly.DataKeys(rowConn.RowIndex).Item("ID_ARTYKULU"), e.Node.Value)
                End If
            Next
        Else
            For Each rowConn As GridViewRow In gvArtykuly.Rows
                If rowConn.BackColor = Color.Goldenrod Then
                    PodlaczArtykulyDoKategorii(gvArtykuly.DataKeys(rowConn.RowIndex).Item("ID_ARTYKULU"), e.Node.Value)
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Appends an entry with version, time, message and caller tag to App_Data/log.txt. Any
    ''' exception while building or writing it is swallowed, so logging cannot break the request.
    ''' </summary>
    Private Sub Log(ByVal wiadomosc As String, Optional ByVal info As String = "")

        Try
            Dim tresc As String = ""
            tresc &= "Wersja aplikacji: " & Wersja & vbCrLf
            tresc &= "Data: " & DateTime.Now & vbCrLf
            tresc &= "Info: " & wiadomosc & vbCrLf
            tresc &= "Dodatkowy opis: artykuly2.aspx [" & info & "]" & vbCrLf & vbCrLf
            tresc &= " -------------------------- " & vbCrLf

            ' The StreamWriter is closed in Finally even when WriteLine fails.
            Dim sFile As String = Server.MapPath("~/App_Data/log.txt")
            Dim sw As IO.StreamWriter = IO.File.AppendText(sFile)
            Try
                sw.WriteLine(tresc)
            Finally
                sw.Close()
            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Removes the article's link to the category with the given tree code. A failure is logged and
    ''' reported in lError.
    ''' </summary>
    Private Function OdlaczArtykulOdKategorii(ByVal idArt As Decimal, ByVal kodTree As String) As Integer

        Dim da As New SqlDataAdapter
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_OdlaczArtOdKatTree", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdArtykulu As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 14)
        prmIdArtykulu.Value = idArt
        cmd.Parameters.Add(prmIdArtykulu)

        Dim prmKodTree As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        prmKodTree.Value = kodTree
        cmd.Parameters.Add(prmKodTree)

        cmd.CommandTimeout = 6000

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
            lError.Text = "Odłączono artykuł od kategorii"
        Catch ex As Exception
            Log(ex.Message, "[OdlaczArtykulOdKategorii]")
            lError.Text = "Błąd. NIE odłączono artykułu od kategorii"
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' A new search returns to page 1 with the default sort column, keeping the current direction.
    ''' </summary>
    Private Sub bWyszukaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWyszukaj.Click
        lError.Text = ""
        GridViewSortExpression = domyslneSortowanie
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
    End Sub

    ''' <summary>
    ''' Changing the display filter reloads from page 1 with the default sort column, just like a
    ''' search.
    ''' </summary>
    Private Sub dlPokaz_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlPokaz.SelectedIndexChanged
        lError.Text = ""
        GridViewSortExpression = domyslneSortowanie
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
    End Sub
End Class
