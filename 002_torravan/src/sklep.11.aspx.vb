' Handles per-row behaviour and several toolbar actions for a shop page that shows articles either
' as a grid (gvArtykuly) or as cards (dlistArtykuly), with Param(60) choosing the layout. When
' grid rows are bound, each row gets a click script and, if multi-unit support is on, a unit
' drop-down. Each item value in that drop-down packs five fields separated by semicolons: a value
' used for the price lookup, the unit code, the conversion factor, the row index and a decimal
' flag. The two SelectedIndexChanged handlers split that string to find their row again, reload
' price and stock for the chosen unit, and refresh that row's cells, tooltips and order controls.
' The other handlers reset filters, switch between two kinds of category tree, and read parameter
' and column lists through stored procedures on the shared Conn connection.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class sklep
    Inherits System.Web.UI.Page

    'zm używane do przechowywania jednostki podstawowej wyświetlanego produktu

    Private Sub gvArtykuly_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvArtykuly.RowDataBound
        ' Header, footer and pager rows are skipped, because only data rows carry the keys and
        ' controls used below.
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim idArtykulu As String = Klucze(gvArtykuly, e.Row).Values("ID_ARTYKULU").ToString
            ' The name panel must be the second control of cell 4, so changing the column layout
            ' breaks this cast. Clicking the panel calls the client functions move and PanelClick
            ' with the update panel's client id and the row's catalog index.
            Dim pNazwa As Panel = CType(e.Row.Cells(4).Controls(1), Panel)
            pNazwa.Attributes.Add("onClick", "move();PanelClick('" + upArtykul.ClientID + "','" + Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString() + "');")

            'obsługa listy rozwijalnej jednostek
            If GlobalMod.Param(49) = "W" Then 'sprawdzanie czy włączona obsługa wielu jednostek
                ' Columns of each unit row are read by position: 0 is later passed to
                ' OdczytajCenyDlaJedn, 1 is the code compared with the base unit, 2 is the display
                ' text, 3 is the conversion factor and 4 is the decimal flag.
                Dim dtJednostki As System.Data.DataTable = OdczytajJednostki(CInt(idArtykulu))
                Dim ddlJedn As DropDownList = CType(e.Row.FindControl("dlJednostka"), DropDownList)
                Dim li As ListItem
                Dim obj() As String
                If dtJednostki.Rows.Count Then
                    Dim dr As DataRow
                    Dim jedSelect As String = ""
                    For Each dr In dtJednostki.Rows
                        ' Example: unit row (7, "op", "opak.", 12, 0) on grid row 3 gives the text
                        ' "opak." and the value "7;op;12;3;0". Both handlers split on ';' and read
                        ' fields by these positions, so the order must stay fixed and no field may
                        ' contain ';'.
                        li = New ListItem(dr(2).ToString, dr(0).ToString & ";" & dr(1).ToString & ";" & dr(3).ToString & ";" & CStr(e.Row.RowIndex) & ";" & dr(4).ToString)
                        ' The preselected unit is the one whose display text equals the row's JM
                        ' key. If several units match, the last one wins.
                        If Klucze(gvArtykuly, e.Row).Values("JM").ToString = dr(2).ToString Then
                            jedSelect = li.Value
                        End If

                        ddlJedn.Items.Add(li)
                    Next
                    ddlJedn.SelectedValue = jedSelect
                    ' obj(1) holds the preselected unit's code and obj(2) its factor.
                    obj = (ddlJedn.SelectedValue.ToString.Split(CChar(";")))
                    ' The base unit needs no conversion hint. Any other unit gets a help cursor
                    ' and a tooltip such as '1 op = 12 x ' followed by jednPodstawowa.
                    If jednPodstawowa = obj(1) Then
                        ddlJedn.CssClass = "cursorDefault"
                    Else
                        ddlJedn.CssClass = "cursorHelp"
                        ddlJedn.Attributes.Add("onmouseover", "tooltip('1 " & obj(1) & " = " & obj(2) & " x " & jednPodstawowa & "');")
                        ddlJedn.Attributes.Add("onmouseout", "exit();")
                    End If

                    ' With a single unit there is nothing to choose, so the list is disabled but
                    ' still shows that unit.
                    If ddlJedn.Items.Count = 1 Then
                        ddlJedn.Enabled = False
                    End If

                End If
            End If

            ' When Param(67) is TAK and the session holds a positive article id equal to this
            ' row's key, the row's name label gets the ab class. Param(34) and Param(17) decide
            ' which of four name labels is used.
            If GlobalMod.Param(67) = "TAK" AndAlso HttpContext.Current.Session("powiazane") > 0 AndAlso HttpContext.Current.Session("powiazane") = Klucze(gvArtykuly, e.Row)("ID_ARTYKULU") Then
                Dim lNazwaPow As New Label
                If (Param(34) = "TAK") Then
                    If Param(17) = "TAK" Then
                        lNazwaPow = CType(e.Row.FindControl("lNazwaDluga"), Label)
                    Else
                        lNazwaPow = CType(e.Row.FindControl("lNazwa"), Label)
                    End If
                Else
                    If Param(17) = "TAK" Then
                        lNazwaPow = CType(e.Row.FindControl("lNazwa1"), Label)
                    Else
                        lNazwaPow = CType(e.Row.FindControl("lNazwa2"), Label)
                    End If
                End If
                ' The label id chosen above must exist in the row template for the current
                ' Param(34) and Param(17) combination.
                lNazwaPow.CssClass = "ab"
            End If
            ' Same marking as above, but driven by Param(58) and the session's zamiennik id.
            If GlobalMod.Param(58) = "TAK" AndAlso HttpContext.Current.Session("zamiennik") > 0 AndAlso HttpContext.Current.Session("zamiennik") = Klucze(gvArtykuly, e.Row)("ID_ARTYKULU") Then
                Dim lNazwaPow As New Label
                If (Param(34) = "TAK") Then
                    If Param(17) = "TAK" Then
                        lNazwaPow = CType(e.Row.FindControl("lNazwaDluga"), Label)
                    Else
                        lNazwaPow = CType(e.Row.FindControl("lNazwa"), Label)
                    End If
                Else
                    If Param(17) = "TAK" Then
                        lNazwaPow = CType(e.Row.FindControl("lNazwa1"), Label)
                    Else
                        lNazwaPow = CType(e.Row.FindControl("lNazwa2"), Label)
                    End If
                End If
                lNazwaPow.CssClass = "ab"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles a unit change in a grid row. It finds the row only through the index packed into the
    ''' selected value, then updates the quantity filter, unit tooltip, prices, promotion tooltip,
    ''' order controls and stock for that row.
    ''' </summary>
    Protected Sub ddl_SelectedIndexChanged(
             ByVal sender As Object,
             ByVal e As EventArgs)

        Dim ddl As DropDownList = DirectCast(sender, DropDownList)
        Dim jednSelect As String = ddl.SelectedValue.ToString
        Dim jednPrzelicz As Integer
        Dim jed As String
        Dim ilosc As Integer
        Dim rowIdx As Integer
        Dim dostepneMiary As Byte
        Dim cenyJednostek As DataTable
        Dim jednPodst As String
        Dim obj() As String
        Dim ftbEBr As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ftbENetto As AjaxControlToolkit.FilteredTextBoxExtender

        ' Example: "7;op;12;3;0" gives jednPrzelicz 7, jed "op", ilosc 12, rowIdx 3 and
        ' dostepneMiary 0. A value with fewer than five fields or non-numeric numbers throws here.
        obj = (jednSelect.Split(CChar(";")))
        dostepneMiary = CByte(obj(4))
        rowIdx = CInt(obj(3))
        ilosc = CInt(obj(2))
        jed = obj(1)
        jednPrzelicz = CInt(obj(0))

        'obsługa wyświetlania ceny jednostkowej
        jednPodst = OdczytJednostkiPodstawowej(CInt(gvArtykuly.DataKeys(rowIdx).Value))

        'określamy czy może być część dziesiętna dla wybranej jednostki
        If dostepneMiary = 0 Then
            ' A zero flag clears the quantity filter's extra valid characters, so no decimal comma
            ' can be typed. Any other flag allows ','. Both branches change the same ftbE
            ' extender.
            ftbEBr = CType(gvArtykuly.Rows(rowIdx).FindControl("ftbE"), AjaxControlToolkit.FilteredTextBoxExtender)
            ftbEBr.ValidChars = ""
        Else
            ftbENetto = CType(gvArtykuly.Rows(rowIdx).FindControl("ftbE"), AjaxControlToolkit.FilteredTextBoxExtender)
            ftbENetto.ValidChars = ","
        End If


        ' Handlers left by the previous selection are removed in both branches, so switching back
        ' to the base unit drops the tooltip.
        If jednPodst = jed Then
            ddl.CssClass = "cursorDefault"
            ddl.Attributes.Remove("onmouseover")
            ddl.Attributes.Remove("onmouseout")
        Else
            ddl.Attributes.Remove("onmouseover")
            ddl.Attributes.Remove("onmouseout")
            ddl.CssClass = "cursorHelp"
            ddl.Attributes.Add("onmouseover", "tooltip('1 " & jed & " = " & CStr(ilosc) & " x " & jednPodst & "');")
            ddl.Attributes.Add("onmouseout", "exit();")
        End If


        ' Price and stock for the chosen unit come from the first result row. An empty result
        ' makes Rows(0) throw.
        cenyJednostek = OdczytajCenyDlaJedn(CDec(gvArtykuly.DataKeys(rowIdx)("ID_ARTYKULU")), jednPrzelicz)
        ' Net and gross price are written as plain cell text, so columns 14 and 15 must stay at
        ' these positions.
        gvArtykuly.Rows(rowIdx).Cells(14).Text = CStr(cenyJednostek.Rows(0)("CENA_NETTO"))
        gvArtykuly.Rows(rowIdx).Cells(15).Text = CStr(cenyJednostek.Rows(0)("CENA_BRUTTO"))
        Dim iFoto As Image = CType(gvArtykuly.Rows(rowIdx).FindControl("iFoto"), Image)

        ' CZY_PROMO of "1" replaces the photo tooltip. Type P shows the end date from the
        ' PROMOCJA_DO key, and any other type shows a sale heading. Rows that are not on promotion
        ' keep whatever tooltip the image already had.
        If cenyJednostek.Rows(0)("CZY_PROMO").ToString = "1" Then
            If cenyJednostek.Rows(0)("RODZAJ_PROMOCJI").ToString = "P" Then
                iFoto.Attributes.Remove("onmouseover")
                iFoto.Attributes.Remove("onmouseout")
                iFoto.Attributes.Add("onmouseover", "tooltip('<b>Cena promocyjna</b><BR> do " & gvArtykuly.DataKeys(rowIdx).Values("PROMOCJA_DO").ToString & "<br>netto: " & cenyJednostek.Rows(0)("CENA_PROMOCJI_N").ToString & "<br>brutto: " & cenyJednostek.Rows(0)("CENA_PROMOCJI_B").ToString & "');")
                iFoto.Attributes.Add("onmouseout", "exit();")
            Else
                iFoto.Attributes.Remove("onmouseover")
                iFoto.Attributes.Remove("onmouseout")
                iFoto.Attributes.Add("onmouseover", "tooltip('<b>Cena wyprzedaży</b><br>netto: " & cenyJednostek.Rows(0)("CENA_PROMOCJI_N").ToString & "<br>brutto: " & cenyJednostek.Rows(0)("CENA_PROMOCJI_B").ToString & "');")
                iFoto.Attributes.Add("onmouseout", "exit();")
            End If
        End If

        If GlobalMod.Param(68) = "TAK" Then 'sprawdzamy czy moduł zamówień jest aktywny
            Dim ibDodaj As ImageButton = CType(gvArtykuly.Rows(rowIdx).FindControl("bDodaj"), ImageButton)
            Dim tbIlosc As TextBox = CType(gvArtykuly.Rows(rowIdx).FindControl("tbIlosc"), TextBox)
            Dim imgGBlokada As Image = CType(gvArtykuly.Rows(rowIdx).FindControl("imgZabron"), Image)
            ' A zero available quantity hides the add button, shows the block image and empties
            ' and disables the quantity box. Otherwise the add button and the input are restored.
            If CInt(cenyJednostek.Rows(0).Item("DOSTEPNE")) = 0 Then
                ibDodaj.Visible = False
                imgGBlokada.Visible = True
                tbIlosc.Text = ""
                tbIlosc.Enabled = False
            Else
                ibDodaj.Visible = True
                imgGBlokada.Visible = False
                tbIlosc.Enabled = True
            End If
        End If

        'pokazywanie dostępnych ilości
        If HttpContext.Current.Session("CzyStany") = "TAK" Then
            ' Param(31) picks one of three stock forms, each written to its own cell: 8 raw, 9
            ' masked, 10 from DOSTEPNE_TN. Any other value leaves all three cells unchanged.
            If GlobalMod.Param(31) = "0" Then
                gvArtykuly.Rows(rowIdx).Cells(8).Text = cenyJednostek.Rows(0).Item("DOSTEPNE").ToString
            ElseIf GlobalMod.Param(31) = "1" Then
                gvArtykuly.Rows(rowIdx).Cells(9).Text = cenyJednostek.Rows(0).Item("DOSTEPNE_MASK").ToString
            ElseIf GlobalMod.Param(31) = "2" Then
                gvArtykuly.Rows(rowIdx).Cells(10).Text = cenyJednostek.Rows(0).Item("DOSTEPNE_TN").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Card-view twin of ddl_SelectedIndexChanged with the same value format and steps. It targets
    ''' dlistArtykuly items, whose DataKeys hold the article id directly, and it updates price
    ''' labels instead of cells or tooltips.
    ''' </summary>
    Protected Sub ddl_SelectedIndexChangedP(
             ByVal sender As Object,
             ByVal e As EventArgs)

        Dim dtPodn As DataTable = CType(ViewState("dtArtykulyLista"), DataTable)
        Dim ddl As DropDownList = DirectCast(sender, DropDownList)
        Dim jednSelect As String = ddl.SelectedValue.ToString
        Dim jednPrzelicz As Integer
        Dim jed As String
        Dim ilosc As Integer
        Dim rowIdx As Integer
        Dim dostepneMiary As Byte
        Dim cenyJednostek As DataTable
        Dim jednPodst As String
        Dim obj() As String
        Dim lCenaBruttoP As Label
        Dim ibDodaj As ImageButton
        Dim tbIlosc As TextBox
        Dim lCenaPromoP As Label
        Dim imgGBlokada As Image
        Dim ftbEBr As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ftbENetto As AjaxControlToolkit.FilteredTextBoxExtender
        Dim ddlJmStd As Label

        obj = (jednSelect.Split(CChar(";")))
        dostepneMiary = CByte(obj(4))
        rowIdx = CInt(obj(3))
        ilosc = CInt(obj(2))
        jed = obj(1)
        jednPrzelicz = CInt(obj(0))

        'obsługa wyświetlania ceny jednostkowej
        jednPodst = OdczytJednostkiPodstawowej(CInt(dlistArtykuly.DataKeys(rowIdx)))

        'określamy czy może być część dziesiętna dla wybranej jednostki
        If dostepneMiary = 0 Then
            ftbEBr = CType(dlistArtykuly.Items(rowIdx).FindControl("ftbEP"), AjaxControlToolkit.FilteredTextBoxExtender)
            ftbEBr.ValidChars = ""
        Else
            ftbENetto = CType(dlistArtykuly.Items(rowIdx).FindControl("ftbEP"), AjaxControlToolkit.FilteredTextBoxExtender)
            ftbENetto.ValidChars = ","
        End If


        If jednPodst = jed Then
            ddl.CssClass = "cursorDefault"
            ddl.Attributes.Remove("onmouseover")
            ddl.Attributes.Remove("onmouseout")
        Else
            ddl.Attributes.Remove("onmouseover")
            ddl.Attributes.Remove("onmouseout")
            ddl.CssClass = "cursorHelp"
            ddl.Attributes.Add("onmouseover", "tooltip('1 " & jed & " = " & CStr(ilosc) & " x " & jednPodst & "');")
            ddl.Attributes.Add("onmouseout", "exit();")
        End If


        ' The card key serves both as the id for the base unit lookup and as the price lookup's
        ' article id.
        cenyJednostek = OdczytajCenyDlaJedn(CDec(dlistArtykuly.DataKeys(rowIdx)), jednPrzelicz)
        lCenaBruttoP = CType(dlistArtykuly.Items(rowIdx).FindControl("lCenaBruttoP"), Label)
        lCenaBruttoP.Text = CStr(cenyJednostek.Rows(0)("CENA_BRUTTO"))
        ' The promotional gross label is only written when CZY_PROMO is "1".
        If cenyJednostek.Rows(0)("CZY_PROMO").ToString = "1" Then
            lCenaPromoP = CType(dlistArtykuly.Items(rowIdx).FindControl("lCenaPromoP"), Label)
            lCenaPromoP.Text = cenyJednostek.Rows(0)("CENA_PROMOCJI_B").ToString
        End If


        If GlobalMod.Param(68) = "TAK" Then 'sprawdzamy czy moduł zamówień jest aktywny
            ibDodaj = CType(dlistArtykuly.Items(rowIdx).FindControl("ibDodajP"), ImageButton)
            tbIlosc = CType(dlistArtykuly.Items(rowIdx).FindControl("tbIloscP"), TextBox)
            imgGBlokada = CType(dlistArtykuly.Items(rowIdx).FindControl("imgZabron22"), Image)
            If CInt(cenyJednostek.Rows(0).Item("DOSTEPNE")) = 0 Then
                ibDodaj.Visible = False
                imgGBlokada.Visible = True
                tbIlosc.Text = ""
                tbIlosc.Enabled = False
            Else
                ibDodaj.Visible = True
                imgGBlokada.Visible = False
                tbIlosc.Enabled = True
            End If
        End If
        'pokazywanie dostępnych ilości
        If HttpContext.Current.Session("CzyStany") = "TAK" Then
            ' Unlike the grid, all three stock forms go to the single lDostepne label.
            ddlJmStd = CType(dlistArtykuly.Items(rowIdx).FindControl("lDostepne"), Label)
            If GlobalMod.Param(31) = "0" Then
                ddlJmStd.Text = cenyJednostek.Rows(0).Item("DOSTEPNE").ToString
            ElseIf GlobalMod.Param(31) = "1" Then
                ddlJmStd.Text = cenyJednostek.Rows(0).Item("DOSTEPNE_MASK").ToString
            ElseIf GlobalMod.Param(31) = "2" Then
                ddlJmStd.Text = cenyJednostek.Rows(0).Item("DOSTEPNE_TN").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears only the filter controls that are visible. Then it reloads page 1 with the current
    ''' sort in the active layout and shows the filter summary again.
    ''' </summary>
    Private Sub bResetuj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bResetuj.Click
        ' The tree's first node is selected only when fKat is "0" or empty; a stored category
        ' keeps its tree selection.
        If HttpContext.Current.Session("fKat") = "0" Or HttpContext.Current.Session("fKat") = "" Then
            tvKategorie.Nodes(0).Select()
        End If
        If cbDostepne.Visible Then cbDostepne.Checked = False
        ' cbWyprz is reset and re-enabled together with cbPromo, under cbPromo's visibility check.
        If cbPromo.Visible Then
            cbPromo.Checked = False
            cbPromo.Enabled = True
            cbWyprz.Checked = False
            cbWyprz.Enabled = True
        End If
        If cbRabaty.Visible Then cbRabaty.Checked = False
        If cbTylkoNowosci.Visible Then cbTylkoNowosci.Checked = False
        If cbTylkoPunkty.Visible Then cbTylkoPunkty.Checked = False
        If tbIlDniHist.Visible Then tbIlDniHist.Text = ""
        tbWyszukaj.Text = ""
        ' Search-by returns to the session default fSzukajPoDef.
        If dlSzukajPo.Visible Then dlSzukajPo.SelectedValue = CStr(HttpContext.Current.Session("fSzukajPoDef"))
        ResetujFiltry()

        ' LISTA selects the grid layout; any other value uses cards.
        If GlobalMod.Param(60) = "LISTA" Then
            OdswiezZawartosc(1, GridViewSortExpression, GridViewSortDirection)
        Else
            OdswiezZawartoscKarty(1, GridViewSortExpression, GridViewSortDirection)
        End If

        WyswietlUstawieniaFiltrow()
    End Sub

    ''' <summary>
    ''' Reads every row of SH_SelectParametry into a two-column web Table, with the id in the first
    ''' cell and the value in the second. An empty result gives an empty table.
    ''' </summary>
    Protected Function OdczytParametrow() As Table
        Dim cn As SqlConnection = Conn
        Dim cm As New SqlCommand("SH_SelectParametry", cn)
        cm.CommandType = CommandType.StoredProcedure
        Dim t As New Table
        Dim dr As SqlDataReader = Nothing
        Dim _typ As Integer
        Dim _wartosc As String
        Dim tr As TableRow
        Dim tc1 As TableCell
        Dim tc2 As TableCell

        ' There is no Catch, so a database error reaches the caller, but Finally still closes the
        ' reader and the connection.
        Try
            cn.Open()
            dr = cm.ExecuteReader()
            While dr.Read
                _typ = CInt(dr("id_parametru"))
                _wartosc = dr("wartosc_parametru").ToString

                tr = New TableRow
                tc1 = New TableCell
                tc2 = New TableCell
                tc1.Text = CStr(_typ)
                tc2.Text = _wartosc
                tr.Cells.Add(tc1)
                tr.Cells.Add(tc2)
                t.Rows.Add(tr)
            End While
        Finally
            If dr IsNot Nothing AndAlso dr.IsClosed = False Then dr.Close()
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        OdczytParametrow = t
    End Function

    Private Sub dlSzukajPo_DataBound(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlSzukajPo.DataBound
        For Each l As ListItem In dlSzukajPo.Items
            ' Decoding turns entity text such as &amp; into the character it encodes before the
            ' items are shown.
            l.Text = Server.HtmlDecode(l.Text)
        Next
    End Sub

    ''' <summary>
    ''' Fills a DataTable with the rows of SH_SelectPolaListyArtkulow. The adapter is disposed and
    ''' the connection closed even when Fill throws.
    ''' </summary>
    Private Function OdczytPolListy() As System.Data.DataTable
        Dim cn As SqlConnection = Conn
        Dim cm As New SqlCommand("SH_SelectPolaListyArtkulow", cn)
        Dim da As SqlDataAdapter
        Dim ds As DataTable
        cm.CommandType = CommandType.StoredProcedure
        da = New SqlDataAdapter
        da.SelectCommand = cm
        ds = New DataTable
        Try
            cn.Open()
            da.Fill(ds)
        Finally
            da.Dispose()
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        OdczytPolListy = ds
    End Function

    Private Sub bLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bLista.Click
        mvFiltry.SetActiveView(v1)
        UpdatePanel5.Update()
        ' Redirect(url) ends processing of this request and sends the browser to load the shop
        ' page anew.
        HttpContext.Current.Response.Redirect("~/sklep.aspx")

    End Sub

    ''' <summary>
    ''' Switches the category tree kind stored in Session("rodzKat"). KW becomes KJ and the tree is
    ''' filled by WypelnijDrzewo. Any other value, including none, becomes KW, filled by
    ''' WypelnijDrzewoWielopoziomowe and expanded by RozwinGalazGlowna.
    ''' </summary>
    Private Sub ibZmiana_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibZmiana.Click
        ' Old nodes are cleared first so both fill methods start from an empty tree.
        tvKategorie.Nodes.Clear()
        If HttpContext.Current.Session("rodzKat") = "KW" Then
            HttpContext.Current.Session.Remove("rodzKat")
            HttpContext.Current.Session.Add("rodzKat", "KJ")
            lKategorie.Text = GlobalMod.Param(64)
            lWybKatTxt.Text = GlobalMod.Param(64) & ": "
            ' Labels take the new kind's name from Param(64) or Param(65), and the tooltip names
            ' the other kind.
            ibZmiana.ToolTip = "Przełącz na " & GlobalMod.Param(65)
            WypelnijDrzewo()
            HttpContext.Current.Session.Remove("fKat")
            ' The fill must leave a node selected. Its ValuePath becomes the new fKat filter, and
            ' its text is shown in lWybKat.
            HttpContext.Current.Session.Add("fKat", tvKategorie.SelectedNode.ValuePath)
        Else
            HttpContext.Current.Session.Remove("rodzKat")
            HttpContext.Current.Session.Add("rodzKat", "KW")
            lKategorie.Text = GlobalMod.Param(65)
            lWybKatTxt.Text = GlobalMod.Param(65) & ": "
            ibZmiana.ToolTip = "Przełącz na " & GlobalMod.Param(64)
            WypelnijDrzewoWielopoziomowe()
            RozwinGalazGlowna()
            HttpContext.Current.Session.Remove("fKat")
            HttpContext.Current.Session.Add("fKat", tvKategorie.SelectedNode.ValuePath)
        End If
        lWybKat.Text = tvKategorie.SelectedNode.Text

        ' The article list is rebound at page 1 with the current sort in the active layout. An
        ' empty result shows a message and, in the grid, also hides both bulk-add links.
        If GlobalMod.Param(60) = "LISTA" Then
            gvArtykuly.DataSource = OdczytArtykulow(1, GridViewSortExpression, GridViewSortDirection)
            ' Grid page size comes from ilWierszyListaUsr before binding.
            gvArtykuly.PageSize = CInt(ilWierszyListaUsr)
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
            dlistArtykuly.DataSource = OdczytArtykulow(1, GridViewSortExpression, GridViewSortDirection)
            dlistArtykuly.DataBind()
            If dlistArtykuly.Items.Count < 1 Then
                lError.Text = "Brak artykułów spełniających wybrane kryteria"
            End If
        End If
        ' UpdatePanel3 is refreshed explicitly so the rebound list is rendered.
        UpdatePanel3.Update()
    End Sub

    ''' <summary>
    ''' Same as bLista_Click, for the second list button.
    ''' </summary>
    Private Sub bLista2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bLista2.Click
        mvFiltry.SetActiveView(v1)
        UpdatePanel5.Update()
        HttpContext.Current.Response.Redirect("~/sklep.aspx")
    End Sub
End Class
