' Fills the administration settings form on its first load, reading from SQL Server into the form
' controls: delivery and supplier data, user and customer groups, category trees for search
' filters and category maintenance, warehouses, stored texts and meta tags. The methods here call
' stored procedures on the connection from GlobalMod.Conn, and each opens it and closes it again
' in a Finally block. Category trees are built from rows whose KOD_TREE code grows by three
' characters per level, using recursive helpers that attach children to a parent node. The
' warehouse list must be bound before the maintenance tree is built, because that tree is queried
' for the selected warehouse.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Collections
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports System.Web.Security.AntiXss

Partial Public Class Definicje
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Everything is initialised only on the first request. On a postback only the info, error and
    ''' delivery message labels are blanked, so messages from the previous request do not linger.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not (Page.IsPostBack) Then
            'dodanie okna potwierdzania do przycisku resetujaccego domyslne nazwy
            bResetNazw.Attributes.Add("onclick", "javascript:return confirm('Czy na pewno przywrócić domyślne nazwy wszystkim gałęziom drzewa ?');")

            ' tu wypełnianie pól formularzy domyślnymi wartościami
            ' "Dostawcy" - najpierw ID z definicji usługi komunikacyjnej
            '          potem wystąpienie tego ID w kartotece dostawcy
            ' "Punkty odbioru" status odbioru osobistego wziety z kartoteki dostawcy
            ' "Ustawienia ogólne" - sekcja do pokazu sposobu dostawy
            OdczytajSposobDostawy()

            'sprawdzic ile wierszy ma kartoteka dostawcy
            Dim kartotekaDostawcyAL As ArrayList = SQLOdczytajKartotekeDostawy()

            ' A single element in the supplier list is shown as a highlighted message. Otherwise
            ' elements 0 and 1 go into the service number and name boxes, and the message label is
            ' emptied.
            If kartotekaDostawcyAL.Count = 1 Then
                lUslugaKom.CssClass = "obszKomWazne"
                lUslugaKom.Text = kartotekaDostawcyAL(0).ToString
            Else
                tbNrUslugi.Text = kartotekaDostawcyAL(0).ToString
                tbNazwaUslugi.Text = kartotekaDostawcyAL(1).ToString
                lUslugaKom.Text = ""
            End If

            ' "Ustawienia grup" - pobrac he grupy z bazowej tabeli typow uzytkownikow
            OdczytajGrupyUzytk()
            ' When at least one user group exists, the settings of the selected group are loaded.
            ' Every permission drop-down and the group name box then start disabled, with the name
            ' box showing the selected group's text.
            If dlGrupa.Items.Count > 0 Then
                ZaladujUstawieniaGrupy()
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
                tbGrupy.Text = dlGrupa.SelectedItem.Text
            End If
            ' "Ustawienia grup klientów" - pobrac he grupy z bazowej tabeli definicje grupy
            OdczytajGrupyKlientow()
            ' Customer groups follow the same pattern: the selected group's settings are loaded
            ' and its fields start disabled.
            If dlGrupyKlientow.Items.Count > 0 Then
                ZaladujUstawieniaGrupyKlientow()
                tbGrupyKlientow.Text = dlGrupyKlientow.SelectedItem.Text
                tbGrupyKlientow.Enabled = False
                dlCzyRabaty.Enabled = False
                dlPokazRabaty.Enabled = False
                dlCzyGrupyCen.Enabled = False
                dlBlokadaSprzedazy.Enabled = False
                tbTerminRealizacji.Enabled = False
            End If
            ' With EnableClientScript off, expanding or collapsing tree nodes posts back to the
            ' server instead of being handled in the browser. Any value other than "NIE" keeps
            ' client script on.
            If Param(47) = "NIE" Then
                tvKategorie.EnableClientScript = False
            Else
                tvKategorie.EnableClientScript = True
            End If
            ' "Prezentacja - Ustawienia filtrow wyboru - nowe Katalogi
            OdczytajPolaWyszukiwania()
            ' The filter tree is built only when a default warehouse is set. The type "KW" gives
            ' the multi-level tree; any other value gives a flat list under a "Wszystkie" root. In
            ' both cases the root's checkbox is hidden, and the filter settings are loaded only
            ' after the nodes exist.
            If domyslnyMagazyn <> "" Then
                If sTypDrzewa = "KW" Then
                    WypelnijDrzewoWielopoziomowe()
                    If tvKategorie.Nodes.Count > 0 Then
                        tvKategorie.Nodes(0).ShowCheckBox = False
                        RozwinGalazGlowna()
                    End If
                Else
                    WypelnijDrzewo()
                    tvKategorie.Nodes(0).ShowCheckBox = False
                End If
                ZaladujUstawieniaFiltrow()
            End If
            If Param(45) = "TAK" Then
                cbTylkoNowosci.Visible = True
            Else
                cbTylkoNowosci.Visible = False
            End If

            If Param(69) = "TAK" Then
                ' The points-only checkbox needs all three conditions: Param(69) is "TAK", the
                ' session marks the loyalty programme as "TAK", and the programme kind is the
                ' exact text "Punkty za artykuły".
                If (HttpContext.Current.Session("CzyProgLojal") = "TAK" And HttpContext.Current.Session("RodzProgLojal") = "Punkty za artykuły") Then
                    cbTylkoPunkty.Visible = True
                Else
                    cbTylkoPunkty.Visible = False
                End If
            Else
                    cbTylkoPunkty.Visible = False
            End If
            gvWyszukiwanie.DataSource = OdczytPol()
            gvWyszukiwanie.DataBind()

            If Param(47) = "NIE" Then
                tvKategorie.EnableClientScript = False
            Else
                tvKategorie.EnableClientScript = True
            End If

            ' Order matters here: WypelnijDrzewoWielopoziomoweObslugiKat queries the categories
            ' using dlMagazyny.SelectedValue, so the warehouse list must already be bound and
            ' preselected.
            WypelnijMagazyny()

            WypelnijDrzewoWielopoziomoweObslugiKat()
            tvKategorieObslugaDrzewa.ExpandAll()

            tbNaglowek.Text = OdczytajNaglowek()
            tbTech.Text = OdczytajKomunikatTech()
            ' Each text box receives the information text stored under its own number (1 to 7,
            ' then 9).
            tbInformacje.Text = OdczytajInformacje(1)
            tbKontoInfo.Text = OdczytajInformacje(4)
            tbZamInfo.Text = OdczytajInformacje(3)
            tbKomPowitalny.Text = OdczytajInformacje(2)
            tbZalogowany.Text = OdczytajInformacje(5)
            tbB2B.Text = OdczytajInformacje(6)
            tbBlokadaSprzedazy.Text = OdczytajInformacje(7)
            tbPotwierdzenieZamowienia.Text = OdczytajInformacje(9)

            ' The B2B and header boxes are editable only when their parameter is exactly "TAK".
            ' Any other value, including empty, disables them.
            If Param(8) = "TAK" Then
                tbB2B.Enabled = True
            Else
                tbB2B.Enabled = False
            End If
            If Param(57) = "TAK" Then
                tbNaglowek.Enabled = True
            Else
                tbNaglowek.Enabled = False
            End If

            WypelnijPolaDost()
            ' The delivery fields are filled first and then shown disabled.
            tbDostawa.Enabled = False
            tbKosztDost.Enabled = False
            tbMinWartZw.Enabled = False
            tbMetaOpis.Text = Metatag(1)
            tbMetaSlowa.Text = Metatag(2)
            lInfo.Text = ""
            lInfo2.Text = ""
            lBlad.Text = ""
        Else
            lInfo.Text = ""
            lInfo2.Text = ""
            lBlad.Text = ""
            lInfoDostawy.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Loads the warehouses for bazamag and the company id in Param(11) into dlMagazyny, using
    ''' ID_MAGAZYNU as the value and NAZWA as the displayed text.
    ''' </summary>
    Protected Sub WypelnijMagazyny()

        Dim sqlMagazynyDA As New SqlDataAdapter
        Dim selCMD As SqlCommand

        Dim Conn As SqlConnection = GlobalMod.Conn
        selCMD = New SqlCommand("SH_SelectMagazynMag", Conn)
        selCMD.CommandType = CommandType.StoredProcedure

        Dim paramBazaMag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaMag.Value = bazamag
        selCMD.Parameters.Add(paramBazaMag)

        Dim paramIdFirmyMag As SqlParameter = New SqlParameter("@id_firmy_mag", SqlDbType.VarChar, 50)
        paramIdFirmyMag.Value = Param(11)
        selCMD.Parameters.Add(paramIdFirmyMag)

        sqlMagazynyDA.SelectCommand = selCMD
        Dim sqlMagazyny As New DataTable

        Try
            Conn.Open()
            sqlMagazynyDA.Fill(sqlMagazyny)
            dlMagazyny.DataSource = sqlMagazyny
            dlMagazyny.DataValueField = "ID_MAGAZYNU"
            dlMagazyny.DataTextField = "NAZWA"
            dlMagazyny.DataBind()
        Finally
            sqlMagazynyDA.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
            ' The preselected warehouse comes from Param(16). It is set after DataBind so that it
            ' can match a bound item.
            dlMagazyny.SelectedValue = Param(16)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the category-maintenance tree for the warehouse selected in dlMagazyny. Each child
    ''' node gets an icon showing whether its category is connected or disconnected.
    ''' </summary>
    Protected Sub WypelnijDrzewoWielopoziomoweObslugiKat()
        Dim sqlKategorieDA As New SqlDataAdapter
        Dim selCMD As SqlCommand
        Dim Conn As SqlConnection = GlobalMod.Conn

        selCMD = New SqlCommand("SH_SelectKatTreeAdm", Conn)
        selCMD.CommandType = CommandType.StoredProcedure

        Dim paramMag As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        paramMag.Value = dlMagazyny.SelectedValue
        selCMD.Parameters.Add(paramMag)

        sqlKategorieDA.SelectCommand = selCMD
        ' Clearing the tree first keeps a repeated call from adding a second copy of every node.
        If tvKategorieObslugaDrzewa.Nodes.Count > 0 Then
            tvKategorieObslugaDrzewa.Nodes.Clear()
        End If

        Dim sqlKategorie As New DataTable
        Dim rootNode As TreeNode
        Try
            Conn.Open()
            sqlKategorieDA.Fill(sqlKategorie)
            For i As Integer = 0 To sqlKategorie.Rows.Count - 1
                Dim kodTree As String = sqlKategorie.Rows(i).Item("KOD_TREE").ToString.Trim
                ' A row with an empty KOD_TREE is a root. Its subtree is found by passing "" as
                ' the parent code, which matches every three-character code.
                If kodTree = "" Then
                    rootNode = New TreeNode(sqlKategorie.Rows(i).Item("nazwa").ToString)
                    rootNode.Value = kodTree
                    rootNode.ImageToolTip = "Podłączona"
                    tvKategorieObslugaDrzewa.Nodes.Add(rootNode)
                    rootNode.ShowCheckBox = False
                    ' Selecting the root here is what makes SelectedNode non-null in the Finally
                    ' block below; when several roots exist, the last one added stays selected.
                    rootNode.Select()
                    DodajPodwezlyObslugaKat(rootNode, "", sqlKategorie)
                End If
            Next
        Finally
            ' When the tree has nodes, the branch-name box shows the selected root's name. The
            ' connected checkbox is ticked and locked, matching the root's "Podłączona" tooltip.
            If tvKategorieObslugaDrzewa.Nodes.Count > 0 Then
                tbNazwaGalezi.Text = tvKategorieObslugaDrzewa.SelectedNode.Text
                cbCzyPodl.Checked = True
                cbCzyPodl.Enabled = False
            End If
            sqlKategorieDA.Dispose()
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the multi-level filter tree from the categories of bazamag and the default warehouse.
    ''' No status icons are added to its nodes.
    ''' </summary>
    Protected Sub WypelnijDrzewoWielopoziomowe()
        Dim sqlKategorieDA As New SqlDataAdapter
        Dim selCMD As SqlCommand
        Dim Conn As SqlConnection = GlobalMod.Conn

        selCMD = New SqlCommand("SH_SelectKategoriaTreeMag", Conn)
        selCMD.CommandType = CommandType.StoredProcedure

        Dim paramBazaMag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaMag.Value = bazamag
        selCMD.Parameters.Add(paramBazaMag)

        Dim paramMagazyn As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        paramMagazyn.Value = domyslnyMagazyn
        selCMD.Parameters.Add(paramMagazyn)

        sqlKategorieDA.SelectCommand = selCMD
        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If

        Dim sqlKategorie As New DataTable
        Dim rootnode As TreeNode
        Try
            Conn.Open()
            sqlKategorieDA.Fill(sqlKategorie)

            For i As Integer = 0 To sqlKategorie.Rows.Count - 1
                Dim sTree As String = sqlKategorie.Rows(i).Item("KOD_TREE").ToString.Trim
                If sTree = "" Then
                    rootnode = New TreeNode(sqlKategorie.Rows(i).Item("nazwa").ToString)
                    rootnode.Value = sTree
                    tvKategorie.Nodes.Add(rootnode)
                    rootnode.Select()

                    DodajPodwezly(rootnode, "", sqlKategorie)
                End If
            Next i

        Finally
            ' The tree is left fully collapsed. RozwinGalazGlowna later reopens the selected root.
            tvKategorie.CollapseAll()
            sqlKategorieDA.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds a one-level filter tree: a "Wszystkie" root with every category of the default
    ''' warehouse as a direct child.
    ''' </summary>
    Protected Sub WypelnijDrzewo()
        Dim sqlKategorieDA As New SqlDataAdapter
        Dim selCMD As SqlCommand

        Dim Conn As SqlConnection = GlobalMod.Conn
        selCMD = New SqlCommand("SH_SelectKategoriaMagazynMag", Conn)
        selCMD.CommandType = CommandType.StoredProcedure

        Dim paramBazaMag As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaMag.Value = bazamag
        selCMD.Parameters.Add(paramBazaMag)

        Dim paramMagazyn As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        paramMagazyn.Value = domyslnyMagazyn
        selCMD.Parameters.Add(paramMagazyn)

        sqlKategorieDA.SelectCommand = selCMD
        If tvKategorie.Nodes.Count > 0 Then
            tvKategorie.Nodes.Clear()
        End If


        Dim sqlKategorie As New DataTable
        Try
            Conn.Open()
            sqlKategorieDA.Fill(sqlKategorie)
            ' The root's value is 0. Each child's value is its id_kategorii converted to Integer,
            ' not a KOD_TREE code.
            Dim rootnode As TreeNode = New TreeNode("Wszystkie")
            rootnode.Value = 0
            tvKategorie.Nodes.Add(rootnode)
            rootnode.Select()

            For i As Integer = 0 To sqlKategorie.Rows.Count - 1
                rootnode = New TreeNode(sqlKategorie.Rows(i).Item("nazwa").ToString)
                rootnode.Value = CInt(sqlKategorie.Rows(i).Item("id_kategorii"))
                tvKategorie.Nodes(0).ChildNodes.Add(rootnode)
            Next i
            tvKategorie.DataBind()
        Finally
            sqlKategorieDA.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Recursively attaches every row whose code, minus its last three characters, equals kodTree.
    ''' Example: with kodTree "" the codes "001" and "002" match; then, under "001", the code
    ''' "001005" matches because removing "005" leaves "001". Rows with an empty code are skipped,
    ''' so roots are not re-added as children. Each call scans the whole table, so the work grows
    ''' with the number of rows times the number of nodes.
    ''' </summary>
    Protected Sub DodajPodwezly(ByVal node As TreeNode, ByVal kodTree As String, ByVal dtKategorieTree As DataTable)
        For wiersz As Integer = 0 To dtKategorieTree.Rows.Count - 1
            Dim kod As String = dtKategorieTree.Rows(wiersz).Item("kod_tree").ToString.Trim
            If kod = "" Then Continue For

            If kod.Remove(kod.Length - 3, 3) = kodTree Then
                Dim podwezel As TreeNode = New TreeNode(dtKategorieTree.Rows(wiersz)("nazwa").ToString.Trim)
                podwezel.Value = kod
                node.ChildNodes.Add(podwezel)
                DodajPodwezly(podwezel, kod, dtKategorieTree)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same parent-code matching as DodajPodwezly and also reads WYLACZONE. Only the exact
    ''' text "0" marks a category as connected (ok.gif); any other value, including empty, marks it
    ''' disconnected (usun.gif).
    ''' </summary>
    Protected Sub DodajPodwezlyObslugaKat(ByVal node As TreeNode, ByVal kodTree As String, ByVal dtKategorieTree As DataTable)
        For wiersz As Integer = 0 To dtKategorieTree.Rows.Count - 1
            Dim kod As String = dtKategorieTree.Rows(wiersz).Item("kod_tree").ToString.Trim
            If kod = "" Then Continue For

            If kod.Remove(kod.Length - 3, 3) = kodTree Then
                Dim podwezel As TreeNode = New TreeNode(dtKategorieTree.Rows(wiersz)("nazwa").ToString.Trim)
                podwezel.Value = kod
                If dtKategorieTree.Rows(wiersz).Item("WYLACZONE").ToString.Trim = "0" Then
                    podwezel.ImageToolTip = "Podłączona"
                    podwezel.ImageUrl = "~/Obrazki/ok.gif"
                Else
                    podwezel.ImageToolTip = "Odłączona"
                    podwezel.ImageUrl = "~/Obrazki/usun.gif"
                End If
                node.ChildNodes.Add(podwezel)
                DodajPodwezlyObslugaKat(podwezel, kod, dtKategorieTree)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collapses the whole filter tree and then expands only the selected node, so just its direct
    ''' children are visible. This requires a selected node; the page calls it only after checking
    ''' that the tree has nodes.
    ''' </summary>
    Private Sub RozwinGalazGlowna()
        tvKategorie.CollapseAll()
        tvKategorie.SelectedNode.Expand()
    End Sub
    ''' <summary>
    ''' Does the same for the maintenance tree. It relies on the root selected while that tree was
    ''' filled.
    ''' </summary>
    Private Sub RozwinGalazGlownaObslugaDrzewa()
        tvKategorieObslugaDrzewa.CollapseAll()
        tvKategorieObslugaDrzewa.SelectedNode.Expand()
    End Sub

End Class
