' Drives a shop page's article list and article detail. It hides filter checkboxes when a stored
' procedure reports no matching items. It switches the article grid to substitute or related
' lists, adds the chosen article to a basket, and refreshes prices and stock when the unit
' changes. Handlers share state through Session keys such as "idSesji", "idKoszyka",
' "idUzytkownika", "CzyMagazyny", "CzyCeny" and "CzyStany" rather than through parameters. Adding
' needs a shop session id first and then a basket id, and the add handler creates whichever is
' missing in that order. The unit dropdown's value is a semicolon-separated record that the add
' handler and the unit handler both read by position.
Imports System
Imports System.Security
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Collections.Generic
Imports System.Web.Mail
Imports System.Data
Imports System.Data.SqlClient
Imports AjaxControlToolkit

Partial Public Class sklep
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Runs SH_SelectCzyFiltry with warehouse, customer and price-group inputs and reads four
    ''' output counts. Each count that comes back null or below 1 hides its checkbox
    ''' (cbTylkoNowosci, cbWyprz, cbPromo, cbRabaty). The method only ever sets Visible to False, so
    ''' a checkbox it does not hide keeps whatever visibility it already had.
    ''' </summary>
    Private Sub WylaczNiepotrzebneFiltry()
        ' The connection comes from GlobalMod rather than being created here. It is opened just
        ' before execution and closed in the Finally block.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand
        cmd = New SqlCommand("SH_SelectCzyFiltry", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        ' The warehouse list is used only when multi-warehouse mode is "TAK" and the list has
        ' items. Otherwise it falls back to Param(16).
        Dim magazyny As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)
        If System.Web.HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count = 0 Then
                magazyny.Value = GlobalMod.Param(16)
            Else
                magazyny.Value = dlMagazyny.SelectedValue
            End If
        Else
            magazyny.Value = GlobalMod.Param(16)
        End If
        cmd.Parameters.Add(magazyny)

        Dim promo As SqlParameter
        promo = New SqlParameter("@ilosc_promocji", SqlDbType.Int, 14)
        promo.Direction = ParameterDirection.Output
        cmd.Parameters.Add(promo)

        Dim wyprz As SqlParameter
        wyprz = New SqlParameter("@ilosc_wyprzedazy", SqlDbType.Int, 14)
        wyprz.Direction = ParameterDirection.Output
        cmd.Parameters.Add(wyprz)

        Dim ilosc_nowosci As SqlParameter
        ilosc_nowosci = New SqlParameter("@ilosc_nowosci", SqlDbType.Int, 14)
        ilosc_nowosci.Direction = ParameterDirection.Output
        cmd.Parameters.Add(ilosc_nowosci)

        Dim tempIdKlient As SqlParameter = New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A customer id is sent only when a user is logged in and IdKlienta is positive. For
        ' example, IdUzytkownika 5 with IdKlienta 0 sends DBNull, and so does an anonymous
        ' visitor.
        If System.Web.HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            If System.Web.HttpContext.Current.Session("IdKlienta") > 0 Then
                tempIdKlient.Value = System.Web.HttpContext.Current.Session("IdKlienta")
            Else
                tempIdKlient.Value = DBNull.Value
            End If
        Else
            tempIdKlient.Value = DBNull.Value
        End If
        cmd.Parameters.Add(tempIdKlient)

        ' Any value other than exactly "TAK", including a missing session entry, is sent as "NIE".
        Dim czy_grupy_cen As SqlParameter = New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        If System.Web.HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            czy_grupy_cen.Value = "TAK"
        Else
            czy_grupy_cen.Value = "NIE"
        End If
        cmd.Parameters.Add(czy_grupy_cen)

        Dim rabaty As SqlParameter
        rabaty = New SqlParameter("@ilosc_rabatow", SqlDbType.Int, 14)
        rabaty.Direction = ParameterDirection.Output
        cmd.Parameters.Add(rabaty)

        Try

            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally

            ' Visibility is decided inside Finally, after the connection is closed. Output
            ' parameter values are already filled once ExecuteNonQuery has returned.
            If Conn.State = ConnectionState.Open Then Conn.Close()

            ' A null count and a count below 1 are treated alike. For example, 0 hides the
            ' checkbox, while 3 leaves it as it was.
            If IsDBNull(ilosc_nowosci.Value) Then
                cbTylkoNowosci.Visible = False
            ElseIf ilosc_nowosci.Value < 1 Then
                cbTylkoNowosci.Visible = False
            End If

            If IsDBNull(wyprz.Value) Then
                cbWyprz.Visible = False
            ElseIf wyprz.Value < 1 Then
                cbWyprz.Visible = False
            End If

            If IsDBNull(promo.Value) Then
                cbPromo.Visible = False
            ElseIf promo.Value < 1 Then
                cbPromo.Visible = False
            End If

            If IsDBNull(rabaty.Value) Then
                cbRabaty.Visible = False
            ElseIf rabaty.Value < 1 Then
                cbRabaty.Visible = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Shows the substitute list for the article whose id is the link's CommandArgument. Any
    ''' "powiazane" id is removed from the session and the article id is stored under "zamiennik",
    ''' so the two list modes are not both left set in the session.
    ''' </summary>
    Private Sub lbZamienniki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbZamienniki.Click
        Dim id_art As Integer = Convert.ToInt32(lbZamienniki.CommandArgument)

        If System.Web.HttpContext.Current.Session("powiazane") > 0 Then
            HttpContext.Current.Session.Remove("powiazane")
        End If

        ' An existing positive id is removed and re-added with the new article id, so the key
        ' always ends up holding the article just clicked.
        If System.Web.HttpContext.Current.Session("zamiennik") > 0 Then
            HttpContext.Current.Session.Remove("zamiennik")
            HttpContext.Current.Session.Add("zamiennik", id_art)
        Else
            HttpContext.Current.Session.Add("zamiennik", id_art)
        End If

        lWybKatTxt.Visible = False
        lZamiennik.Visible = True
        lZamiennik.Text = "Lista zamienników dla artykułu: "
        If GlobalMod.Param(17) = "NIE" Then
            lWybKat.Text = lNazwaArt.Text
        Else
            lWybKat.Text = lNazwaArt.Text
        End If
        ' Each click resets sorting to KOLEJNOSC ascending and reads page 1 of the list.
        GridViewSortExpression = "KOLEJNOSC"
        gvArtykuly.DataSource = OdczytZamiennikow(1, GridViewSortExpression, "ASC", id_art)
        gvArtykuly.PageSize = Data.ilWierszyListaUsr
        gvArtykuly.DataBind()
        ' An empty list hides both lbDodajWypelnione buttons and sets the message. A non-empty
        ' list shows the buttons but does not clear lError.
        If gvArtykuly.Rows.Count < 1 Then
            lbDodajWypelnione.Visible = False
            lbDodajWypelnione2.Visible = False
            lError.Text = "Brak artykułów spełniających wybrane kryteria"
        Else
            lbDodajWypelnione.Visible = True
            lbDodajWypelnione2.Visible = True
        End If
        ' Substitutes use view v2 and related articles use v3. UpdatePanel5.Update pushes the
        ' change in a partial postback.
        mvFiltry.SetActiveView(v2)
        UpdatePanel5.Update()
    End Sub

    ''' <summary>
    ''' Mirrors lbZamienniki_Click for related articles: it clears "zamiennik", stores the id under
    ''' "powiazane", reads through OdczytArtPowiazanych and shows view v3.
    ''' </summary>
    Private Sub lbPowiazane_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbPowiazane.Click
        Dim id_art As Integer = Convert.ToInt32(lbPowiazane.CommandArgument)

        If System.Web.HttpContext.Current.Session("zamiennik") > 0 Then
            HttpContext.Current.Session.Remove("zamiennik")
        End If

        If System.Web.HttpContext.Current.Session("powiazane") > 0 Then
            HttpContext.Current.Session.Remove("powiazane")
            HttpContext.Current.Session.Add("powiazane", id_art)
        Else
            HttpContext.Current.Session.Add("powiazane", id_art)
        End If

        lWybKatTxt.Visible = False
        lZamiennik.Visible = True
        lZamiennik.Text = "Lista artykułów powiązanych z "
        If GlobalMod.Param(17) = "NIE" Then
            lWybKat.Text = lNazwaArt.Text
        Else
            lWybKat.Text = lNazwaArt.Text
        End If
        GridViewSortExpression = "KOLEJNOSC"
        gvArtykuly.DataSource = OdczytArtPowiazanych(1, GridViewSortExpression, "ASC", id_art)
        gvArtykuly.PageSize = Data.ilWierszyListaUsr
        gvArtykuly.DataBind()
        If gvArtykuly.Rows.Count < 1 Then
            lbDodajWypelnione.Visible = False
            lbDodajWypelnione2.Visible = False
            lError.Text = "Brak artykułów spełniających wybrane kryteria"
        Else
            lbDodajWypelnione.Visible = True
            lbDodajWypelnione2.Visible = True
        End If
        mvFiltry.SetActiveView(v3)
        UpdatePanel5.Update()
    End Sub
    ''' <summary>
    ''' Adds the tbIlosc quantity of the article in CommandArgument to the basket, along one of
    ''' three paths. If a session and basket exist, only the line is added. If a session exists
    ''' without a basket, a basket is created first. If there is no session, one is created from the
    ''' client IP, then the basket, then the line. Each path then shows the basket links and updates
    ''' the header counters locally.
    ''' </summary>
    Private Sub bDodajArt_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles bDodajArt.Click
        lError.Text = ""
        Dim id_art As Integer = bDodajArt.CommandArgument

        ' A blank quantity defaults to 1. A quantity of zero or less returns before anything is
        ' created or added.
        If tbIlosc.Text.Trim = "" Then
            tbIlosc.Text = "1"
        End If
        Dim wartoscPola As Decimal = tbIlosc.Text

        If wartoscPola <= 0 Then
            Exit Sub
        Else
            ' After the first add the warehouse dropdown is disabled, so the warehouse the basket
            ' was created with cannot be changed from this page.
            If dlMagazyny.Enabled Then
                dlMagazyny.Enabled = False
                upMagazyny.Update()
            End If

            Dim idSesji As String = HttpContext.Current.Session("idSesji")
            Dim idKoszyka As Decimal = System.Web.HttpContext.Current.Session("idKoszyka")
            Dim idUzytkownika As Decimal = HttpContext.Current.Session("idUzytkownika")

            ' value(0) is the unit id, the first field of the dropdown record that
            ' dlJednostka_SelectedIndexChanged splits into five fields.
            Dim temp As String = dlJednostka.SelectedValue.ToString()
            Dim value() As String = temp.Split(CType(";", Char))
            If idSesji <> "" Then
                If idKoszyka = 0 Then
                    If System.Web.HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                        DodajKoszyk(idSesji, dlMagazyny.SelectedValue)
                    Else
                        DodajKoszyk(idSesji, GlobalMod.Param(16))
                    End If
                    ' The new basket id is read back by session id and stored in the session
                    ' before any line is added. Later checks of Session("idKoszyka") depend on it
                    ' being there.
                    idKoszyka = OdczytIdKoszyka(idSesji)
                    HttpContext.Current.Session.Add("idKoszyka", idKoszyka)
                    DodajZdarzenie(3)
                    ' For a logged-in user the basket is attached to the user and the basket
                    ' notice is hidden. Anonymous visitors get message 3 instead.
                    If idUzytkownika > 0 Then
                        AktualizujIdUzytkownikaKoszyk()
                        UkryjInfooKoszykach()
                    Else
                        ZaladujKomunikat(3)
                    End If
                    temp = dlJednostka.SelectedValue.ToString()
                    Dim value4() As String = temp.Split(CType(";", Char))
                    ' With Param(49) = "W", the unit and its divisibility come from the
                    ' dropdown. Otherwise they come from the lJednostka attributes "id" and
                    ' "podzielna".
                    If GlobalMod.Param(49) = "W" Then
                        Dim tempPodzielna As Byte = value4(4)
                        ' For a non-divisible unit (flag 0) the quantity is converted to Integer,
                        ' which rounds a fractional entry to a whole number before the line is
                        ' stored.
                        If tempPodzielna = 0 Then
                            DodajDoKoszyka(idKoszyka, id_art, CType(tbIlosc.Text, Integer), value(0))
                        Else
                            DodajDoKoszyka(idKoszyka, id_art, tbIlosc.Text, value(0))
                        End If
                    Else
                        Dim podzielna As Byte = lJednostka.Attributes("podzielna")
                        If podzielna = 0 Then
                            DodajDoKoszyka(idKoszyka, id_art, CType(tbIlosc.Text, Integer), lJednostka.Attributes("id"))
                        Else
                            DodajDoKoszyka(idKoszyka, id_art, tbIlosc.Text, lJednostka.Attributes("id"))
                        End If
                    End If
                    ' lbKoszyk lives in the master page, so it is found recursively. Its
                    ' visibility and that of the checkout and empty links follow the basket id
                    ' just stored in the session.
                    Dim lbKoszyk As HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                    If System.Web.HttpContext.Current.Session("idKoszyka") = 0 Then
                        lbKoszyk.Visible = False
                        lbRealizuj.Visible = False
                        lbRealizuj2.Visible = False
                        lbOproznij.Visible = False
                        lbOproznij2.Visible = False
                    Else
                        lbKoszyk.Visible = True
                        lbRealizuj.Visible = True
                        lbRealizuj2.Visible = True
                        lbOproznij.Visible = True
                        lbOproznij2.Visible = True
                    End If
                    Dim ilosc As Decimal = tbIlosc.Text
                    Dim cena As Decimal = lBrutto.Text
                    lTowary.Visible = True
                    l1.Visible = True
                    l2.Visible = True
                    If System.Web.HttpContext.Current.Session("CzyCeny") = "NIE" Then
                        lCena.Visible = False
                        l2a.Visible = False
                        l3.Visible = False
                    Else
                        lCena.Visible = True
                        l2a.Visible = True
                        l3.Visible = True
                    End If
                    lInfoKoszyk.Visible = False
                    ' The header item counter rises by one per add, not by quantity. Adding 3
                    ' pieces still raises it by 1.
                    lTowary.Text += 1
                    ' The running total uses the regular gross price in lBrutto, not the
                    ' promotional one. For example, lBrutto 12.50, quantity 2 and lCena 10 give
                    ' 35.
                    lCena.Text = cena * ilosc + CType(lCena.Text, Decimal)
                    OdczytInfoKoszyk()
                    tbIlosc.Text = ""
                    lError.Text = ""
                Else
                    ' With an existing basket only the line and counters change. The header
                    ' labels' visibility is left as earlier requests set it.
                    temp = dlJednostka.SelectedValue.ToString()
                    Dim value4() As String = temp.Split(CType(";", Char))
                    If GlobalMod.Param(49) = "W" Then
                        Dim tempPodzielna As Byte = value4(4)
                        If tempPodzielna = 0 Then
                            DodajDoKoszyka(idKoszyka, id_art, CType(tbIlosc.Text, Integer), value(0))
                        Else
                            DodajDoKoszyka(idKoszyka, id_art, tbIlosc.Text, value(0))
                        End If
                    Else
                        Dim podzielna As Byte = lJednostka.Attributes("podzielna")
                        If podzielna = 0 Then
                            DodajDoKoszyka(idKoszyka, id_art, CType(tbIlosc.Text, Integer), lJednostka.Attributes("id"))
                        Else
                            DodajDoKoszyka(idKoszyka, id_art, tbIlosc.Text, lJednostka.Attributes("id"))
                        End If
                    End If
                    Dim lbKoszyk As HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                    If System.Web.HttpContext.Current.Session("idKoszyka") = 0 Then
                        lbKoszyk.Visible = False
                        lbRealizuj.Visible = False
                        lbRealizuj2.Visible = False
                        lbOproznij.Visible = False
                        lbOproznij2.Visible = False
                    Else
                        lbKoszyk.Visible = True
                        lbRealizuj.Visible = True
                        lbRealizuj2.Visible = True
                        lbOproznij.Visible = True
                        lbOproznij2.Visible = True
                    End If
                    Dim ilosc As Decimal = tbIlosc.Text
                    lTowary.Text += 1
                    Dim cena As Decimal = lBrutto.Text
                    lCena.Text = CType(lCena.Text, Decimal) + cena * ilosc
                    tbIlosc.Text = ""
                    lError.Text = ""

                End If
            Else
                'dodaj sesje
                Dim id_klienta As Decimal = 0
                ' id_klienta stays 0 for an anonymous visitor and otherwise takes the user id,
                ' which ZapiszSesje stores with the new session.
                If idUzytkownika = 0 Then
                Else
                    id_klienta = HttpContext.Current.Session("idUzytkownika")
                End If

                ' The X-Forwarded-For header is preferred. When it is empty, REMOTE_ADDR is used
                ' with colons stripped, so "::1" becomes "1".
                Dim ip As Object = Request.ServerVariables.Item("HTTP_X_FORWARDED_FOR")
                If ip = "" Then
                    ip = Request.ServerVariables.Item("REMOTE_ADDR").Replace(":", "")
                End If

                ' The id returned for the new shop session is stored in the session together with
                ' the IP. The basket is then created under that id.
                idSesji = ZapiszSesje(id_klienta, ip)
                HttpContext.Current.Session.Add("IP", ip)
                HttpContext.Current.Session.Add("idSesji", idSesji)
                If System.Web.HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                    DodajKoszyk(idSesji, dlMagazyny.SelectedValue)
                Else
                    DodajKoszyk(idSesji, GlobalMod.Param(16))
                End If
                idKoszyka = OdczytIdKoszyka(idSesji)
                HttpContext.Current.Session.Add("idKoszyka", idKoszyka)
                If id_klienta > 0 Then
                    AktualizujIdUzytkownikaKoszyk()
                    UkryjInfooKoszykach()
                Else
                    ZaladujKomunikat(3)
                End If
                DodajZdarzenie(3)
                temp = dlJednostka.SelectedValue.ToString()
                Dim value4() As String = temp.Split(CType(";", Char))
                If GlobalMod.Param(49) = "W" Then
                    Dim tempPodzielna As Byte = value4(4)
                    If tempPodzielna = 0 Then
                        ' Here the basket id is read again by session id rather than taken from
                        ' idKoszyka. Both come from the same session id just stored.
                        DodajDoKoszyka(OdczytIdKoszyka(System.Web.HttpContext.Current.Session("idSesji")), id_art, CType(tbIlosc.Text, Integer), value(0))
                    Else
                        DodajDoKoszyka(OdczytIdKoszyka(System.Web.HttpContext.Current.Session("idSesji")), id_art, tbIlosc.Text, value(0))
                    End If
                Else
                    Dim podzielna As Byte = lJednostka.Attributes("podzielna")
                    If podzielna = 0 Then
                        DodajDoKoszyka(OdczytIdKoszyka(System.Web.HttpContext.Current.Session("idSesji")), id_art, CType(tbIlosc.Text, Integer), lJednostka.Attributes("id"))
                    Else
                        DodajDoKoszyka(OdczytIdKoszyka(System.Web.HttpContext.Current.Session("idSesji")), id_art, tbIlosc.Text, lJednostka.Attributes("id"))
                    End If
                End If

                Dim lbKoszyk As HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                If System.Web.HttpContext.Current.Session("idKoszyka") = 0 Then
                    lbKoszyk.Visible = False
                    lbRealizuj.Visible = False
                    lbRealizuj2.Visible = False
                    lbOproznij.Visible = False
                    lbOproznij2.Visible = False
                Else
                    lbKoszyk.Visible = True
                    lbRealizuj.Visible = True
                    lbRealizuj2.Visible = True
                    lbOproznij.Visible = True
                    lbOproznij2.Visible = True
                End If
                Dim ilosc As Decimal = tbIlosc.Text
                Dim cena As Decimal = lBrutto.Text
                lTowary.Visible = True
                l1.Visible = True
                l2.Visible = True
                lInfoKoszyk.Visible = False
                If System.Web.HttpContext.Current.Session("CzyCeny") = "NIE" Then
                    lCena.Visible = False
                    l2a.Visible = False
                    l3.Visible = False
                Else
                    lCena.Visible = True
                    l2a.Visible = True
                    l3.Visible = True
                End If
                lTowary.Text += 1
                lCena.Text = CType(lCena.Text, Decimal) + cena * ilosc
                tbIlosc.Text = ""
                lError.Text = ""
            End If
            ' Reloads the basket summary after every add. The path that creates a basket for an
            ' existing session has already called it once.
            OdczytInfoKoszyk()

        End If
    End Sub

    ''' <summary>
    ''' Splits the selected unit record by position into unit id, name, conversion factor, base-unit
    ''' id and divisible flag. For example, "7;box;12;3;0" gives the tooltip "1 box = 12 x" plus the
    ''' base unit's name, and the quantity box accepts whole numbers only.
    ''' </summary>
    Private Sub dlJednostka_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlJednostka.SelectedIndexChanged
        Dim temp As String = dlJednostka.SelectedValue.ToString()
        Dim value() As String = temp.Split(CType(";", Char))
        Dim id, idJP, ilPrzelicznika As Integer
        Dim nazwa, nazwaJP As String
        Dim podzielna As Byte
        podzielna = value(4)
        idJP = value(3)
        ilPrzelicznika = value(2)
        nazwa = value(1)
        id = value(0)
        nazwaJP = OdczytJednostkiPodstawowej(idJP)
        ' A comma is allowed as an extra quantity character only for divisible units, so decimal
        ' amounts can be typed just for them.
        If podzielna = 0 Then
            ftbE.ValidChars = ""
        Else
            ftbE.ValidChars = ","
        End If
        ' The old mouse handlers are removed in both branches before any are added, so they do not
        ' pile up across postbacks. A unit that matches its base unit gets no tooltip.
        If nazwaJP = nazwa Then
            dlJednostka.CssClass = "cursorDefault"
            dlJednostka.Attributes.Remove("onmouseover")
            dlJednostka.Attributes.Remove("onmouseout")
        Else
            dlJednostka.Attributes.Remove("onmouseover")
            dlJednostka.Attributes.Remove("onmouseout")
            dlJednostka.CssClass = "cursorHelp"
            dlJednostka.Attributes.Add("onmouseover", "tooltip('" & "1 " & nazwa & " = " & ilPrzelicznika & " x " & nazwaJP & "');")
            dlJednostka.Attributes.Add("onmouseout", "exit();")
        End If
        Dim tabela As DataTable = OdczytajCenyDlaJedn(idJP, id)


        ' Prices come from the first row only. The promotional labels are written only when
        ' CZY_PROMO is "1"; otherwise they keep their previous text.
        If tabela.Rows(0).Item("CZY_PROMO").ToString = "1" Then
            lNetto.Text = tabela.Rows(0).Item("CENA_NETTO")
            lBrutto.Text = tabela.Rows(0).Item("CENA_BRUTTO")
            lnettoPromo.Text = tabela.Rows(0).Item("CENA_PROMOCJI_N").ToString
            lbruttoPromo.Text = tabela.Rows(0).Item("CENA_PROMOCJI_B").ToString


        Else
            lNetto.Text = tabela.Rows(0).Item("CENA_NETTO")
            lBrutto.Text = tabela.Rows(0).Item("CENA_BRUTTO")
        End If

        ' With Param(68) = "TAK", zero stock blocks adding: the add button is hidden,
        ' imgZabron is shown and the quantity box is cleared and disabled.
        If GlobalMod.Param(68) = "TAK" Then
            ' CInt rounds DOSTEPNE, so a stock of 0.4 counts as 0 and blocks adding, while 0.6
            ' rounds to 1 and allows it.
            If CInt(tabela.Rows(0).Item("DOSTEPNE")) = 0 Then
                bDodajArt.Visible = False
                imgZabron.Visible = True
                tbIlosc.Text = ""
                tbIlosc.Enabled = False
            Else
                bDodajArt.Visible = True
                imgZabron.Visible = False
                tbIlosc.Enabled = True
            End If
        End If
        If System.Web.HttpContext.Current.Session("CzyStany") = "TAK" Then
            ' Param(31) selects how stock is shown: "0" the plain value, "1" DOSTEPNE_MASK,
            ' "2" DOSTEPNE_TN. Any other value leaves lDostepne unchanged.
            If GlobalMod.Param(31) = "0" Then
                lDostepne.Text = tabela.Rows(0).Item("DOSTEPNE").ToString
            ElseIf GlobalMod.Param(31) = "1" Then
                lDostepne.Text = tabela.Rows(0).Item("DOSTEPNE_MASK").ToString
            ElseIf GlobalMod.Param(31) = "2" Then
                lDostepne.Text = tabela.Rows(0).Item("DOSTEPNE_TN").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Formats a discount value for display in bound markup. A zero or unparsable value gives an
    ''' empty string. With Param(60) = "LISTA" the value is returned as is; otherwise 10 becomes "
    ''' 10%".
    ''' </summary>
    Public Function CzyPokazacRabat(ByVal wart As String) As String
        Try
            If CType(wart, Decimal) <> 0 Then
                If Param(60) = "LISTA" Then
                    Return wart
                Else
                    Return " " & wart & "%"
                End If
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' While cbWyprz is visible, checking cbPromo disables it, so the two filters cannot both be
    ''' selected. Unchecking cbPromo enables it again.
    ''' </summary>
    Private Sub cbPromo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPromo.CheckedChanged
        If cbWyprz.Visible Then
            If cbPromo.Checked Then
                cbWyprz.Enabled = False
            Else
                cbWyprz.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cbPromo_CheckedChanged: while cbPromo is visible, checking cbWyprz disables it and
    ''' unchecking enables it again.
    ''' </summary>
    Private Sub cbWyprz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWyprz.CheckedChanged
        If cbPromo.Visible Then
            If cbWyprz.Checked Then
                cbPromo.Enabled = False
            Else
                cbPromo.Enabled = True
            End If
        End If
    End Sub
End Class
