' Handles the command buttons of the shop's article DataList: adding an article to the cart, and
' switching the list to an article's substitutes or related articles. For an add, the quantity in
' the row's text box is checked first. The session and cart are then created on demand through
' ZapiszSesje, DodajKoszyk and OdczytIdKoszyka, and the item goes in through DodajDoKoszyka. Cart
' links and counters on this page and its master page are then updated in place. Session keys
' idSesji, idKoszyka, idUzytkownika, CzyMagazyny and CzyCeny carry state between requests, and
' ViewState holds the article table that item indexes point into. The two list commands store the
' chosen article id in Session, rebind the list and refresh their UpdatePanels.
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports torravan.Tools
Imports System.Collections.Generic
Partial Public Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' CommandArgument must hold the DataList item index, which selects the data key, the item's
    ''' controls and the ViewState row alike; a non-numeric argument raises a FormatException and
    ''' ends in the invalid-quantity message below.
    ''' </summary>
    Private Sub dlistArtykuly_ItemCommand(ByVal source As Object, ByVal e As DataListCommandEventArgs) Handles dlistArtykuly.ItemCommand
        Try
            ' The table must keep its rows in the same order as the DataList items, because the
            ' row is looked up by item index rather than by the data key.
            Dim dtArtykulyLista As DataTable = ViewState("dtArtykulyLista")
            If e.CommandName = "Dodaj" Then
                lError.Text = ""
                Dim ItemIndex As Integer = Convert.ToInt32(e.CommandArgument)
                Dim ItemID As Integer = Convert.ToInt32(dlistArtykuly.DataKeys(ItemIndex))
                Dim itxtb As TextBox = DirectCast(dlistArtykuly.Items(ItemIndex).FindControl("tbIloscP"), TextBox)
                Dim drArtykul As DataRow = dtArtykulyLista.Rows(ItemIndex)

                ' A blank quantity counts as one, and the filled-in box is what every later step
                ' reads back.
                If itxtb.Text.Trim() = "" Then
                    itxtb.Text = "1"
                End If
                ' The quantity is parsed here, before any session or cart change, so non-numeric
                ' text reaches the handlers below with nothing written; zero or negative amounts
                ' return silently with no message.
                Dim podana_ilosc As Decimal = CDec(itxtb.Text)
                If podana_ilosc <= 0 Then
                    Exit Sub
                End If

                ' After an add the warehouse list is disabled, and its UpdatePanel must be
                ' refreshed for that to reach the browser in a partial postback.
                If dlMagazyny.Enabled = True Then
                    dlMagazyny.Enabled = False
                    upMagazyny.Update()
                End If

                ' Missing Session values convert to an empty string or zero, which the branches
                ' below test: no session id creates a session, and a zero cart id creates a cart.
                Dim idSesji As String = HttpContext.Current.Session("idSesji")
                Dim idKoszyka As Decimal = HttpContext.Current.Session("idKoszyka")
                Dim idUzytkownika As Decimal = HttpContext.Current.Session("idUzytkownika")

                Dim JM As DropDownList = DirectCast(dlistArtykuly.Items(ItemIndex).FindControl("dlJednostkaP"), DropDownList)
                ' The selected unit value is split on semicolons; part 0 goes to DodajDoKoszyka
                ' and part 4 picks the number type, so the value needs at least five parts or the
                ' indexing throws an exception the handlers do not catch.
                Dim wartoscDlJM() As String = JM.SelectedValue.ToString.Split(";"c)

                If idSesji <> "" Then
                    If idKoszyka = 0 Then
                        'pierwszy produkt w koszyku, tworzenie koszyka
                        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                            DodajKoszyk(idSesji, dlMagazyny.SelectedValue)
                        Else
                            DodajKoszyk(idSesji, Param(16))
                        End If
                        ' The new cart's id is read back by session id and kept in Session, so
                        ' later adds take the existing-cart branch.
                        idKoszyka = OdczytIdKoszyka(idSesji)
                        HttpContext.Current.Session.Add("idKoszyka", idKoszyka)

                        DodajZdarzenie(3)
                        Dim _wartoscDlJM() As String = JM.SelectedValue.ToString.Split(";"c)
                        ' A logged-in user gets the cart linked to the account; an anonymous
                        ' visitor gets ZaladujKomunikat(3) instead.
                        If idUzytkownika > 0 Then
                            AktualizujIdUzytkownikaKoszyk()
                        Else
                            ZaladujKomunikat(3)
                        End If


                        ' With Param(49) = "W" the unit list decides divisibility; otherwise the
                        ' row's PODZIELNA column and column 10 do. A value of 0 sends the quantity
                        ' through CInt, which rounds halves to even, e.g. 2.5 becomes 2 and 3.5
                        ' becomes 4; any other value keeps the decimal.
                        If Param(49) = "W" Then
                            Select Case CByte(_wartoscDlJM(4))
                                Case 0
                                    DodajDoKoszyka(idKoszyka, ItemID, CInt(itxtb.Text), wartoscDlJM(0))
                                Case Else
                                    DodajDoKoszyka(idKoszyka, ItemID, CDec(itxtb.Text), wartoscDlJM(0))
                            End Select
                        Else
                            Select Case CByte(drArtykul("PODZIELNA", DataRowVersion.Current))
                                Case 0
                                    DodajDoKoszyka(idKoszyka, ItemID, CInt(itxtb.Text), drArtykul(10))
                                Case Else
                                    DodajDoKoszyka(idKoszyka, ItemID, CDec(itxtb.Text), drArtykul(10))
                            End Select
                        End If

                        ' Cart links on the master and this page are shown only while Session
                        ' holds a non-zero cart id; each add branch repeats this block.
                        Dim lbk As HtmlControls.HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                        If HttpContext.Current.Session("idKoszyka") = 0 Then
                            lbk.Visible = False
                            lbRealizuj.Visible = False
                            lbRealizuj2.Visible = False
                            lbOproznij.Visible = False
                            lbOproznij2.Visible = False
                        Else
                            lbk.Visible = True
                            lbRealizuj.Visible = True
                            lbRealizuj2.Visible = True
                            lbOproznij.Visible = True
                            lbOproznij2.Visible = True
                        End If

                        ' Totals are computed in the page from the row, not read back from the
                        ' cart: column 18 times the quantity is added to lCena, and lTowary rises
                        ' by one per add whatever the quantity. Example: lCena 10, price 4.50 and
                        ' quantity 2 give 19.00, while lTowary goes from 3 to 4.
                        Dim tbIloscP As Decimal = CDec(itxtb.Text)
                        Dim cenaLabelBazowa As Decimal = drArtykul(18)

                        'label Towary
                        lTowary.Visible = True
                        l1.Visible = True
                        l2.Visible = True

                        ' When Session CzyCeny is "NIE" the price label and its captions stay
                        ' hidden, though lCena is still accumulated below.
                        If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                            lCena.Visible = False
                            l2a.Visible = False
                            l3.Visible = False
                        Else
                            lCena.Visible = True
                            l2a.Visible = True
                            l3.Visible = True
                        End If
                        'ukrycie labela zawierającego komunikat o pustym koszyku
                        lInfoKoszyk.Visible = False

                        'licznik towarow w koszyku
                        lTowary.Text = CDbl(lTowary.Text) + 1
                        'koszty łączne
                        lCena.Text = cenaLabelBazowa * tbIloscP + CDec(lCena.Text)

                        ' For a fresh cart OdczytInfoKoszyk runs here and again after the branches
                        ' end.
                        OdczytInfoKoszyk()
                        itxtb.Text = ""
                        lError.Text = ""
                    Else
                        ' An existing cart only receives the new line; label visibility is left as
                        ' it was.
                        Dim _wartoscDlJM() As String = JM.SelectedValue.ToString.Split(";"c)
                        If Param(49) = "W" Then
                            Select Case CByte(_wartoscDlJM(4))
                                Case 0
                                    DodajDoKoszyka(idKoszyka, ItemID, CInt(itxtb.Text), wartoscDlJM(0))
                                Case Else
                                    DodajDoKoszyka(idKoszyka, ItemID, CDec(itxtb.Text), wartoscDlJM(0))
                            End Select
                        Else
                            Select Case CByte(drArtykul("PODZIELNA", DataRowVersion.Current))
                                Case 0
                                    DodajDoKoszyka(idKoszyka, ItemID, CInt(itxtb.Text), drArtykul(10))
                                Case Else
                                    DodajDoKoszyka(idKoszyka, ItemID, CDec(itxtb.Text), drArtykul(10))
                            End Select
                        End If

                        Dim lbk As HtmlControls.HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                        If HttpContext.Current.Session("idKoszyka") = 0 Then
                            lbk.Visible = False
                            lbRealizuj.Visible = False
                            lbRealizuj2.Visible = False
                            lbOproznij.Visible = False
                            lbOproznij2.Visible = False
                        Else
                            lbk.Visible = True
                            lbRealizuj.Visible = True
                            lbRealizuj2.Visible = True
                            lbOproznij.Visible = True
                            lbOproznij2.Visible = True
                        End If

                        Dim tbIloscP As Decimal = CDec(itxtb.Text)

                        'licznik towarow w koszyku
                        lTowary.Text = CDbl(lTowary.Text) + 1

                        ' Same running-total arithmetic as for a new cart, with the price taken
                        ' from column 18 of the row.
                        Dim cenaLabelBazowa As Decimal = drArtykul(18)
                        'koszty łączne
                        lCena.Text = CDec(lCena.Text) + cenaLabelBazowa * tbIloscP
                        itxtb.Text = ""
                        lError.Text = ""
                    End If
                Else
                    ' Without a session id a session record is created first; an anonymous visitor
                    ' sees the login hint in the master page's lText and is saved with user id 0.
                    Dim idUzytkownika_Tmp As Decimal = 0
                    If idUzytkownika = 0 Then
                        Dim lText As Label = FindControlRecursive(Master, "lText")
                        lText.Text = "Nie jesteś jeszcze zalogowany. Jeżeli posiadasz już swój login i hasło, skorzystaj z nich teraz. Jeżeli nie jesteś jeszcze zarejestrowany, po złożeniu pierwszego zamówienia automatycznie otrzymasz swój login i hasło, które umożliwią Ci sprawne korzystanie z naszego systemu."
                    Else
                        idUzytkownika_Tmp = HttpContext.Current.Session("idUzytkownika")
                    End If

                    ' The forwarded-for header wins when present; otherwise REMOTE_ADDR is used
                    ' with colons stripped, so ::1 becomes 1.
                    Dim IP As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
                    If IP = "" Then
                        IP = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
                    End If
                    ' ZapiszSesje returns the new session id, which is stored in Session with the
                    ' address so the next add takes the existing-session path.
                    idSesji = ZapiszSesje(CType(idUzytkownika_Tmp, Integer), IP)
                    HttpContext.Current.Session.Add("IP", IP)
                    HttpContext.Current.Session.Add("idSesji", idSesji)

                    ' As in the existing-session branch, the chosen warehouse is used when
                    ' CzyMagazyny is on; otherwise Param(16).
                    If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                        DodajKoszyk(idSesji, dlMagazyny.SelectedValue)
                    Else
                        DodajKoszyk(idSesji, Param(16))
                    End If
                    idKoszyka = OdczytIdKoszyka(idSesji)
                    HttpContext.Current.Session.Add("idKoszyka", idKoszyka)

                    If idUzytkownika_Tmp > 0 Then
                        AktualizujIdUzytkownikaKoszyk()
                    Else
                        ZaladujKomunikat(3)
                    End If

                    DodajZdarzenie(3)
                    Dim _wartoscDlJM() As String = JM.SelectedValue.ToString.Split(";"c)
                    If Param(49) = "W" Then
                        Select Case CByte(_wartoscDlJM(4))
                            Case 0
                                ' The cart id is looked up again from the session id just stored
                                ' rather than taken from idKoszyka; both come from OdczytIdKoszyka
                                ' for the same session.
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), ItemID, CInt(itxtb.Text), wartoscDlJM(0))
                            Case Else
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), ItemID, CDec(itxtb.Text), wartoscDlJM(0))
                        End Select
                    Else
                        Select Case CByte(drArtykul("PODZIELNA", DataRowVersion.Current))
                            Case 0
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), ItemID, CInt(itxtb.Text), drArtykul(10))
                            Case Else
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), ItemID, CDec(itxtb.Text), drArtykul(10))
                        End Select
                    End If
                    ' The cart was created just above, so the links are shown unless
                    ' OdczytIdKoszyka returned 0.
                    Dim lbk As HtmlControls.HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                    If HttpContext.Current.Session("idKoszyka") = 0 Then
                        lbk.Visible = False
                        lbRealizuj.Visible = False
                        lbRealizuj2.Visible = False
                        lbOproznij.Visible = False
                        lbOproznij2.Visible = False
                    Else
                        lbk.Visible = True
                        lbRealizuj.Visible = True
                        lbRealizuj2.Visible = True
                        lbOproznij.Visible = True
                        lbOproznij2.Visible = True
                    End If

                    Dim tbIloscP As Decimal = CDec(itxtb.Text)
                    Dim cenaLabelBazowa As Decimal = drArtykul(18)

                    'label Towary
                    lTowary.Visible = True
                    l1.Visible = True
                    l2.Visible = True
                    'ukrycie labela zawierającego komunikat o pustym koszyku
                    lInfoKoszyk.Visible = False

                    If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                        lCena.Visible = False
                        l2a.Visible = False
                        l3.Visible = False
                    Else
                        lCena.Visible = True
                        l2a.Visible = True
                        l3.Visible = True
                    End If

                    'licznik towarow w koszyku
                    lTowary.Text = CDbl(lTowary.Text) + 1

                    'koszty łączne
                    lCena.Text = CDec(lCena.Text) + cenaLabelBazowa * tbIloscP

                    itxtb.Text = ""
                    lError.Text = ""
                End If
                ' After every add path the cart summary is read again and its UpdatePanel
                ' refreshed, so the partial postback shows the new state.
                OdczytInfoKoszyk()
                upInfoKoszyk.Update()
            ElseIf e.CommandName = "Zamienniki" Then
                Dim ItemIndex As Integer = Convert.ToInt32(e.CommandArgument)
                Dim ItemID As Integer = Convert.ToInt32(dlistArtykuly.DataKeys(ItemIndex))
                Dim drArtykul As DataRow = dtArtykulyLista.Rows(ItemIndex)
                ' A missing Session entry compares as zero, so only a stored id is removed; each
                ' list command clears the other's key, and both paths leave zamiennik equal to
                ' ItemID.
                If HttpContext.Current.Session("powiazane") > 0 Then
                    HttpContext.Current.Session.Remove("powiazane")
                End If
                If HttpContext.Current.Session("zamiennik") > 0 Then
                    HttpContext.Current.Session.Remove("zamiennik")
                    HttpContext.Current.Session.Add("zamiennik", ItemID)
                Else
                    HttpContext.Current.Session.Add("zamiennik", ItemID)
                End If

                lWybKatTxt.Visible = False
                lZamiennik.Visible = True
                lZamiennik.Text = "Lista zamienników dla artykułu: "
                ' Param(17) chooses which name column, 4 or 5, is shown as the heading.
                If Param(17) = "NIE" Then
                    lWybKat.Text = drArtykul(4)
                Else
                    lWybKat.Text = drArtykul(5)
                End If
                GridViewSortExpression = "KOLEJNOSC"
                ' The list is rebound with substitutes sorted ascending by KOLEJNOSC.
                dlistArtykuly.DataSource = OdczytZamiennikow(1, GridViewSortExpression, "ASC", ItemID)
                dlistArtykuly.DataBind()
                ' An empty result leaves the list blank and puts the no-articles message in
                ' lError.
                If dlistArtykuly.Items.Count < 1 Then
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                End If
                ' View v2 of the filter MultiView belongs to the substitute list, and both
                ' UpdatePanels must be refreshed for the new heading and list to render.
                mvFiltry.SetActiveView(v2)
                UpdatePanel5.Update()
                UpdatePanel1.Update()
            ElseIf e.CommandName = "Powiazane" Then
                Dim ItemIndex As Integer = Convert.ToInt32(e.CommandArgument)
                Dim ItemID As Integer = Convert.ToInt32(dlistArtykuly.DataKeys(ItemIndex))
                Dim drArtykul As DataRow = dtArtykulyLista.Rows(ItemIndex)
                ' Mirror of the substitute branch: clears zamiennik and stores the article id
                ' under powiazane.
                If HttpContext.Current.Session("zamiennik") > 0 Then
                    HttpContext.Current.Session.Remove("zamiennik")
                End If
                If HttpContext.Current.Session("powiazane") > 0 Then
                    HttpContext.Current.Session.Remove("powiazane")
                    HttpContext.Current.Session.Add("powiazane", ItemID)
                Else
                    HttpContext.Current.Session.Add("powiazane", ItemID)
                End If

                lWybKatTxt.Visible = False
                lZamiennik.Visible = True
                lZamiennik.Text = "Lista artykułów powiązanych z "
                If Param(17) = "NIE" Then
                    lWybKat.Text = drArtykul(4)
                Else
                    lWybKat.Text = drArtykul(5)
                End If
                GridViewSortExpression = "KOLEJNOSC"
                ' Related articles are loaded with the same arguments as substitutes and shown
                ' under view v3.
                dlistArtykuly.DataSource = OdczytArtPowiazanych(1, GridViewSortExpression, "ASC", ItemID)
                dlistArtykuly.DataBind()
                If dlistArtykuly.Items.Count < 1 Then
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                End If

                mvFiltry.SetActiveView(v3)
                UpdatePanel5.Update()
                UpdatePanel1.Update()
            End If
        Catch exception As InvalidCastException
            ' Both exception types give the same invalid-quantity message; any other exception
            ' leaves the handler.
            lError.Text = "Wpisano niepoprawną ilość"
        Catch exception As FormatException
            lError.Text = "Wpisano niepoprawną ilość"
        End Try
    End Sub
End Class
