' Code-behind for a shop page that lists articles as a grid or as cards and manages the user's
' basket and warehouse choice. FillPager builds a pager of twelve link buttons (previous block,
' ten page numbers, next block) in blocks of ten and stores page numbers in their CommandArgument
' values. LinkButton_Command converts a command argument to Decimal and rebinds gvArtykuly or
' dlistArtykuly through one of three read functions, chosen by Param(60) and the active filter
' view. The handlers share state through Session keys such as fKat, Magazyn, idKoszyka and
' idUzytkownika. The remaining helpers run stored procedures on the connection from GlobalMod.Conn
' and always close it in a Finally block.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl

Imports System.Web.UI.HtmlControls
Imports System.Drawing.Color
Imports System.Xml.XPath
Imports System.Math
Imports System.Net.Mail

Partial Public Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ilStron is the total page count and nrStrony the current page. With fewer than two pages the
    ''' whole pager is hidden; otherwise the ten-page block holding nrStrony is shown. Example:
    ''' ilStron=23, nrStrony=14 gives buttons 11..20 with lb4 highlighted, lb0 pointing to page 1
    ''' and lb11 to page 21.
    ''' </summary>
    Private Sub FillPager(ByVal ilStron As Integer, ByVal nrStrony As Integer)

        ' Only the lb buttons are hidden here; the lab/Lab labels keep whatever visibility they
        ' already had.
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

            Dim ostatniaStrona As Integer
            Dim ostatniaNaStronie As Integer
            ' Last page number of the current block: nrStrony=14 gives Ceiling(1.4)*10 = 20, and
            ' nrStrony=20 gives 20.
            ostatniaStrona = Ceiling(nrStrony / 10) * 10
            ' Position of the current page inside its block, 1..10; a multiple of ten gives 0,
            ' which is mapped to 10 on the next line.
            ostatniaNaStronie = nrStrony Mod 10
            If ostatniaNaStronie = 0 Then ostatniaNaStronie = 10

            ' I=0 is the previous-block button, I=1..10 are the page buttons and I=11 is the
            ' next-block button.
            For I = 0 To 11
                ' The current block is also the last block. Example: nrStrony=22, ilStron=23 gives
                ' 3 = 3.
                If Ceiling(nrStrony / 10) = Ceiling(ilStron / 10) Then

                    ' There is no later block, so next is hidden; previous is shown unless this is
                    ' also the first block.
                    lb11.Visible = False
                    If Ceiling(ilStron / 10) = 1 Then
                        lb0.Visible = False
                    Else
                        lb0.Visible = True
                    End If

                    ' Hides buttons after the current page's position. The show step below runs
                    ' later in the same iteration and makes a button visible again if its page
                    ' still exists. So with nrStrony=22 and ilStron=23, lb3 (page 23) comes back
                    ' and lb4..lb10 stay hidden.
                    If I > ostatniaNaStronie Then
                        Select Case I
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
                    ' The current block is the first block, but more blocks follow.
                    If ostatniaStrona = 10 Then
                        lb0.Visible = False
                        ' This holds whenever this branch is reached, because nrStrony is not in
                        ' the last block. So next is shown here.
                        If ilStron > 10 Then
                            lb11.Visible = True
                        End If


                        ' In this branch every page of the block exists, so each button hidden
                        ' here is made visible again by the show step below.
                        If I > ostatniaNaStronie Then
                            Select Case I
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
                        ' This is a middle block, so both previous and next links are shown.
                        lb0.Visible = True
                        lb11.Visible = True
                    End If
                End If

                ' The page this slot stands for, ostatniaStrona-10+I, must not exceed ilStron. For
                ' I=11 this means a next block exists, and for I=0 the check always passes when
                ' ilStron is at least 1.
                If ostatniaStrona - 10 + I < ilStron + 1 Then
                    Select Case I
                        Case 0
                            lb0.CssClass = "pager"
                            ' First page of the previous block: ostatniaStrona=20 gives 1. In the
                            ' first block this gives -9, but lb0 is hidden there.
                            lb0.CommandArgument = ostatniaStrona - 19
                        Case 1
                            lb1.CssClass = "pager"
                            lb1.Visible = True
                            ' The text and the command argument both carry the absolute page
                            ' number, e.g. 11 for lb1 when ostatniaStrona=20.
                            lb1.Text = ostatniaStrona - 9
                            lb1.CommandArgument = ostatniaStrona - 9
                            lab1.Visible = True
                        Case 2
                            lb2.CssClass = "pager"
                            lb2.Visible = True
                            lb2.Text = ostatniaStrona - 8
                            lb2.CommandArgument = ostatniaStrona - 8
                            Lab2.Visible = True
                        Case 3
                            lb3.CssClass = "pager"
                            lb3.Visible = True
                            lb3.Text = ostatniaStrona - 7
                            lb3.CommandArgument = ostatniaStrona - 7
                            Lab3.Visible = True
                        Case 4
                            lb4.CssClass = "pager"
                            lb4.Visible = True
                            lb4.Text = ostatniaStrona - 6
                            lb4.CommandArgument = ostatniaStrona - 6
                            Lab4.Visible = True
                        Case 5
                            lb5.CssClass = "pager"
                            lb5.Visible = True
                            lb5.Text = ostatniaStrona - 5
                            lb5.CommandArgument = ostatniaStrona - 5
                            Lab5.Visible = True
                        Case 6
                            lb6.CssClass = "pager"
                            lb6.Visible = True
                            lb6.Text = ostatniaStrona - 4
                            lb6.CommandArgument = ostatniaStrona - 4
                            Lab6.Visible = True
                        Case 7
                            lb7.CssClass = "pager"
                            lb7.Visible = True
                            lb7.Text = ostatniaStrona - 3
                            lb7.CommandArgument = ostatniaStrona - 3
                            Lab7.Visible = True
                        Case 8
                            lb8.CssClass = "pager"
                            lb8.Visible = True
                            lb8.Text = ostatniaStrona - 2
                            lb8.CommandArgument = ostatniaStrona - 2
                            Lab8.Visible = True
                        Case 9
                            lb9.CssClass = "pager"
                            lb9.Visible = True
                            lb9.Text = ostatniaStrona - 1
                            lb9.CommandArgument = ostatniaStrona - 1
                            Lab9.Visible = True
                        Case 10
                            lb10.CssClass = "pager"
                            lb10.Visible = True
                            lb10.Text = ostatniaStrona
                            lb10.CommandArgument = ostatniaStrona
                            Lab10.Visible = True
                        Case 11
                            lb11.CssClass = "pager"
                            ' First page of the next block: ostatniaStrona=20 gives 21.
                            lb11.CommandArgument = ostatniaStrona + 1
                    End Select
                    ' Marks the current page's button with the stronaWyb style. Its text is set to
                    ' nrStrony, which equals the number written just above.
                    If ostatniaNaStronie = I Then

                        Select Case I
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
    ''' Has no Handles clause, so it runs only where it is attached as a Command handler. The
    ''' argument is converted with CDec, so a non-numeric CommandArgument throws.
    ''' </summary>
    Private Sub LinkButton_Command(ByVal sender As Object, ByVal e As CommandEventArgs)

        ' With no category filter (fKat "0" or empty), the root node of the category tree is
        ' selected first.
        If System.Web.HttpContext.Current.Session("fKat") = "0" Or System.Web.HttpContext.Current.Session("fKat") = "" Then
            tvKategorie.Nodes(0).Select()
        End If

        ' Param(60) = "LISTA" means grid mode, with a page size taken from Data.ilWierszyListaUsr;
        ' any other value binds the card DataList with no page size set. View 1 reads
        ' replacements, view 2 reads related articles, and any other view reads the ordinary
        ' article list.
        If Param(60) = "LISTA" Then
            If mvFiltry.ActiveViewIndex = 1 Then
                gvArtykuly.DataSource = OdczytZamiennikow(CDec(e.CommandArgument), GridViewSortExpression, GridViewSortDirection, System.Web.HttpContext.Current.Session("zamiennik"))
                gvArtykuly.PageSize = Data.ilWierszyListaUsr
                gvArtykuly.DataBind()

            ElseIf mvFiltry.ActiveViewIndex = 2 Then
                gvArtykuly.DataSource = OdczytArtPowiazanych(CDec(e.CommandArgument), GridViewSortExpression, GridViewSortDirection, System.Web.HttpContext.Current.Session("zamiennik"))
                gvArtykuly.PageSize = Data.ilWierszyListaUsr
                gvArtykuly.DataBind()

            Else
                gvArtykuly.DataSource = OdczytArtykulow(CDec(e.CommandArgument), GridViewSortExpression, GridViewSortDirection)
                gvArtykuly.PageSize = Data.ilWierszyListaUsr
                gvArtykuly.DataBind()
            End If


        Else

            If mvFiltry.ActiveViewIndex = 1 Then
                dlistArtykuly.DataSource = OdczytZamiennikow(CDec(e.CommandArgument), GridViewSortExpression, GridViewSortDirection, System.Web.HttpContext.Current.Session("zamiennik"))
                dlistArtykuly.DataBind()

            ElseIf mvFiltry.ActiveViewIndex = 2 Then
                dlistArtykuly.DataSource = OdczytArtPowiazanych(CDec(e.CommandArgument), GridViewSortExpression, GridViewSortDirection, System.Web.HttpContext.Current.Session("zamiennik"))
                dlistArtykuly.DataBind()
            Else
                dlistArtykuly.DataSource = OdczytArtykulow(CDec(e.CommandArgument), GridViewSortExpression, GridViewSortDirection)
                dlistArtykuly.DataBind()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Changing the warehouse rebuilds the category tree: the multi-level tree with the main branch
    ''' and selected node expanded when rodzKat is "KW", otherwise the flat tree. The tree is
    ''' rebuilt before Session("Magazyn") is updated.
    ''' </summary>
    Protected Sub dlMagazyny_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dlMagazyny.SelectedIndexChanged

        If System.Web.HttpContext.Current.Session("rodzKat") = "KW" Then
            WypelnijDrzewoWielopoziomowe()
            RozwinGalazGlowna()
            tvKategorie.SelectedNode.Expand()
        Else
            WypelnijDrzewo()
        End If

        tbWyszukaj.Text = ""
        Session("Magazyn") = dlMagazyny.SelectedValue

        ' An id above zero means an unconfirmed basket was found for the user. It is bound to the
        ' current session id, stored in Session("idKoszyka"), its prices are updated, and the user
        ' is sent to the basket page with k=9.
        Dim idKosz As Decimal = OdczytIdNiepotwKoszyka2(Session("idUzytkownika"))
        If idKosz > 0 Then
            UpdateKoszykIdSesji(idKosz, Session("idSesji"))
            Session.Add("idKoszyka", idKosz)
            AktualizacjaCenWKoszyku()
            ' Redirect with False does not end the response, so Exit Sub is what keeps
            ' OdswiezZawartosc from also running.
            HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx?k=9", False)
            Exit Sub
        End If
        OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)


    End Sub
    ''' <summary>
    ''' Deletes the basket through SH_DeleteKoszyk. The connection is closed in Finally even if the
    ''' command throws, and the exception still reaches the caller.
    ''' </summary>
    Private Sub OproznijKoszyk(ByVal idKoszyka As Decimal)
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Dcmd As New SqlCommand("SH_DeleteKoszyk", Conn)
        Dcmd.CommandType = CommandType.StoredProcedure
        Dim pi As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9) : pi.Value = idKoszyka : Dcmd.Parameters.Add(pi)
        Try
            Conn.Open()
            Dcmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' This handler and lbDodajWypelnione2_Click do the same thing: clear the error label, add the
    ''' filled-in quantities to the basket, then reset the warehouse list.
    ''' </summary>
    Protected Sub lbDodajWypelnione_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbDodajWypelnione.Click
        lError.Text = ""
        DodajDoKoszykaWypelnione()
        UstawDlMagazyny()
    End Sub

    Protected Sub lbDodajWypelnione2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbDodajWypelnione2.Click
        lError.Text = ""
        DodajDoKoszykaWypelnione()
        UstawDlMagazyny()

    End Sub

    ''' <summary>
    ''' Depth-first search in pre-order: root itself is checked first, then each child subtree in
    ''' order. The first control whose ID matches exactly is returned, or Nothing if none does.
    ''' </summary>
    Protected Function FindControlRecursive(ByVal root As Control, ByVal id As String) As Control
        If root.ID = id Then
            Return root
        End If

        For Each ctl As Control In root.Controls
            Dim foundCtl As Control = FindControlRecursive(ctl, id)
            If foundCtl IsNot Nothing Then
                Return foundCtl
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Looks up lText anywhere in the master page and sets its style and text from Komunikaty. If
    ''' no such control exists, lEror is Nothing and setting CssClass throws.
    ''' </summary>
    Private Sub ZaladujKomunikat(ByVal idKomunikatu As Decimal)

        Dim lEror As Label = FindControlRecursive(Master, "lText")
        lEror.CssClass = Komunikaty.Styl(idKomunikatu)
        lEror.Text = Komunikaty.Odczytaj(CInt(idKomunikatu))
    End Sub

    ''' <summary>
    ''' Redirect with False lets the rest of the page lifecycle finish before the browser follows
    ''' the redirect.
    ''' </summary>
    Protected Sub lbRealizuj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbRealizuj.Click
        HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx", False)
    End Sub

    Protected Sub lbRealizuj2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbRealizuj2.Click
        HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx", False)
    End Sub


    ''' <summary>
    ''' Empties the basket. The stored procedure must run before Session.Remove, because it reads
    ''' the id from Session("idKoszyka"). lbOproznij2_Click repeats these steps, so any change has
    ''' to be made in both handlers.
    ''' </summary>
    Protected Sub lbOproznij_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbOproznij.Click
        DodajZdarzenie(4)

        OproznijKoszyk(System.Web.HttpContext.Current.Session("idKoszyka"))
        System.Web.HttpContext.Current.Session.Remove("idKoszyka")


        lTowary.Text = 0
        lCena.Text = 0

        ' Clears quantities the user typed into the grid. Each row is expected to contain a
        ' TextBox named tbIlosc.
        For Each t As GridViewRow In gvArtykuly.Rows
            Dim tb As TextBox = DirectCast(t.FindControl("tbIlosc"), TextBox)
            If tb.Text <> "" Then
                tb.Text = ""
            End If
        Next

        ' The warehouse list is re-enabled only if it is visible and the CzyMagazyny session flag
        ' is "TAK".
        If dlMagazyny.Visible = True AndAlso Session("CzyMagazyny") = "TAK" Then
            dlMagazyny.Enabled = True
        End If


        ' Reloads the basket summary after emptying. The per-warehouse baskets are shown only when
        ' idUzytkownika is greater than 1.
        OdczytInfoKoszyk()
        If Session("idUzytkownika") > 1 Then
            PokazKoszykiwMagazynach()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as lbOproznij_Click, in the same order.
    ''' </summary>
    Protected Sub lbOproznij2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbOproznij2.Click
        DodajZdarzenie(4)

        OproznijKoszyk(System.Web.HttpContext.Current.Session("idKoszyka"))
        System.Web.HttpContext.Current.Session.Remove("idKoszyka")


        lTowary.Text = 0
        lCena.Text = 0

        For Each t As GridViewRow In gvArtykuly.Rows
            Dim tb As TextBox = DirectCast(t.FindControl("tbIlosc"), TextBox)
            If tb.Text <> "" Then
                tb.Text = ""
            End If
        Next

        If dlMagazyny.Visible = True AndAlso Session("CzyMagazyny") = "TAK" Then
            dlMagazyny.Enabled = True
        End If

        OdczytInfoKoszyk()
        If Session("idUzytkownika") > 1 Then
            PokazKoszykiwMagazynach()
        End If
    End Sub

    ''' <summary>
    ''' Search always restarts at page 1, in grid or card mode according to Param(60). After that
    ''' the category label is updated and the filter settings are saved and then shown.
    ''' </summary>
    Protected Sub bWyszukaj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bWyszukaj.Click

        If System.Web.HttpContext.Current.Session("fKat") = "0" Or System.Web.HttpContext.Current.Session("fKat") = "" Then
            tvKategorie.Nodes(0).Select()
        End If

        If Param(60) = "LISTA" Then
            OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
        Else
            OdswiezZawartoscKarty(1, GridViewSortExpression, GridViewSortDirection)
        End If
        UstawlWybKatText()
        ZapiszUstawieniaFiltrow()
        WyswietlUstawieniaFiltrow()

    End Sub

    ''' <summary>
    ''' Removes every apostrophe and percent sign, e.g. "50% o'neil" becomes "50 oneil". All other
    ''' characters are kept.
    ''' </summary>
    Private Function FiltrujZnaki(ByVal tekst As String) As String
        Dim wynik As String
        Dim tekst2 As String = tekst.Replace("'", "").Replace("%", "")
        wynik = tekst2
        Return wynik
    End Function

    ''' <summary>
    ''' Runs SH_SelectOpisDlaArtykulu for one catalogue index in one warehouse, with the
    ''' loyalty-program flag fixed to "NIE". The table comes back empty if the procedure returns no
    ''' rows; the connection is closed and the adapter disposed in every case.
    ''' </summary>
    Private Function OdczytajOpis(ByVal indArt As String, ByVal idMagaz As Decimal) As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        Dim Dcmd As New SqlCommand("SH_SelectOpisDlaArtykulu", Conn)
        Dcmd.CommandType = CommandType.StoredProcedure
        Dim piMagaz As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 14) : piMagaz.Value = idMagaz : Dcmd.Parameters.Add(piMagaz)
        Dim piInd As New SqlParameter("@indeks_katalogowy", SqlDbType.VarChar, 20) : piInd.Value = indArt : Dcmd.Parameters.Add(piInd)
        Dim piLojal As New SqlParameter("@czy_program_lojal", SqlDbType.VarChar, 50) : piLojal.Value = "NIE" : Dcmd.Parameters.Add(piLojal)
        da.SelectCommand = Dcmd
        Try
            Conn.Open()
            da.Fill(dt)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
            da.Dispose()
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Replaces each Environment.NewLine (CR LF on Windows) with &lt;br/&gt;, so "a" CR LF "b"
    ''' becomes "a&lt;br/&gt;b". A lone LF or CR is left as it is.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim wynik As String
        Dim cr As String = Environment.NewLine
        Dim tekst2 As String = tekst.Replace(cr, "<br/>")
        wynik = tekst2
        Return wynik
    End Function

    ''' <summary>
    ''' Reads prices for one article in one unit through SH_SelectCenaDlaJednostki. The promotion,
    ''' client and price-group parameters come from Session values.
    ''' </summary>
    Private Function OdczytajCenyDlaJedn(ByVal idArtykulu As Decimal, ByVal idJedn As Decimal) As DataTable

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        Dim Dcmd As New SqlCommand("SH_SelectCenaDlaJednostki", Conn)
        Dcmd.CommandType = CommandType.StoredProcedure

        Dim pibaza As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50) : pibaza.Value = Bazamag : Dcmd.Parameters.Add(pibaza)
        Dim piidArtykulu As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 14) : piidArtykulu.Value = idArtykulu : Dcmd.Parameters.Add(piidArtykulu)
        ' A missing CzyPromo session value is passed as an empty string.
        Dim piCzyPromo As New SqlParameter("@czy_promo", SqlDbType.Char, 3) : piCzyPromo.Value = IIf(System.Web.HttpContext.Current.Session("CzyPromo") = Nothing, "", System.Web.HttpContext.Current.Session("CzyPromo")) : Dcmd.Parameters.Add(piCzyPromo)
        Dim piIdKlienta As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A missing IdKlienta compares as not different from 0 and so is sent as 0; any non-zero
        ' value is passed through.
        If System.Web.HttpContext.Current.Session("IdKlienta") <> 0 Then : piIdKlienta.Value = System.Web.HttpContext.Current.Session("IdKlienta") : Else : piIdKlienta.Value = 0 : End If : Dcmd.Parameters.Add(piIdKlienta)
        Dim piGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)
        ' Any CzyGrupyCen value other than "TAK", including a missing one, is sent as "NIE".
        If System.Web.HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then : piGrupyCen.Value = "TAK" : Else : piGrupyCen.Value = "NIE" : End If : Dcmd.Parameters.Add(piGrupyCen)

        Dim piIdJednostki As New SqlParameter("@id_jednostki", SqlDbType.Decimal, 14)
        piIdJednostki.Value = idJedn
        Dcmd.Parameters.Add(piIdJednostki)


        da.SelectCommand = Dcmd
        Try
            Conn.Open()
            da.Fill(dt)
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
            da.Dispose()
        End Try
        Return dt

    End Function

End Class
