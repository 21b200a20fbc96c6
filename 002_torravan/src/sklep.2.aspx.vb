' Builds the shop's product listing page from many Param(n) settings and Session flags. Init
' redirects away when the application or a setting requires it, routes twelve link buttons to one
' command handler, and writes the meta tags and page title. On the first request, Load sets which
' controls show, builds the category tree, restores or initialises the filters, and binds articles
' to either the gvArtykuly grid or the dlistArtykuly list, depending on Param(60). On postbacks it
' picks a warehouse id and reloads the article panel when upArtykul raised the postback. Two
' helpers run stored procedures over Conn: one for an article's picture count and one for its card
' data.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web

Partial Public Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs before Load. Each Redirect passes False, so the response is not ended and Init, then
    ''' the rest of the page lifecycle, keeps running after a redirect is issued.
    ''' </summary>
    Private Sub sklep_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        If Application("wersjaOk") = "N" Then HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=N", False)
        If Param(32) = "TAK" Then HttpContext.Current.Response.Redirect("~/tech.aspx", False)

        ' The handlers are attached in Init so they exist before postback events are raised after
        ' Load. All twelve buttons share LinkButton_Command, so any difference between them has to
        ' come from the command name or argument each button carries.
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

        'strony
        lmeta.Text = "<meta name=" & Chr(34) & "description" & Chr(34) & " content=" & Chr(34) & Metatag(1) & Chr(34) & " />" + vbNewLine + "<meta name=" & Chr(34) & "keywords" & Chr(34) & " content=" & Chr(34) & Metatag(2) & Chr(34) & " />"
        ' The browser title comes from setting 22. The meta description and keywords line above it
        ' is built from Metatag(1) and Metatag(2).
        Page.Header.Title = Param(22) 'tytul strony

        'czy aktualizowac tylko  wiersz koszyka
        If Param(49) <> "W" Then
            ' For any Param(49) value other than "W", postbacks from inside UpdatePanel1 no longer
            ' refresh that panel automatically. It then refreshes only through explicit triggers
            ' or Update calls.
            UpdatePanel1.ChildrenAsTriggers = False
        End If

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only Firefox gets a no-store cache header, so the page is not served again from the
        ' browser's cache or history.
        If Request.Browser.Browser = "Firefox" Then  'brak historii w przegladarce
            HttpContext.Current.Response.Cache.SetNoStore()
        End If

        ' When _isRefresh is set, the page redirects to a clean sklep.aspx. Because endResponse is
        ' False, the rest of Load still runs.
        If _isRefresh Then HttpContext.Current.Response.Redirect("~/sklep.aspx", False) 'przekierowanie na sklep.aspx 'w przypadku refresha strony

        ' The comparison is late-bound, so a missing idKoszyka key (Nothing) compares equal to 0
        ' and also hides the order and empty-cart buttons.
        If Session("idKoszyka") = 0 Then
            lbRealizuj.Visible = False
            lbRealizuj2.Visible = False
            lbOproznij.Visible = False
            lbOproznij2.Visible = False
        Else
            lbRealizuj.Visible = True
            lbRealizuj2.Visible = True
            lbOproznij.Visible = True
            lbOproznij2.Visible = True
        End If

        ' First request only. Everything below down to the Else sets up visibility, the tree, the
        ' filters and the data binding.
        If Not Page.IsPostBack Then
            '*************************************************
            'pobranie parametrow: menu, powiazane z artykulem, zamienniki, filtry

            mvFiltry.SetActiveView(v1)

            'usuniecie niepotrzebnych danych z sesji
            If Session("zamiennik") > 0 Then Session.Remove("zamiennik")
            ' Clears both keys only when they hold a value above zero, so a fresh listing does not
            ' carry them over from an earlier request.
            If Session("powiazane") > 0 Then Session.Remove("powiazane")

            ' Only ids above 1 get the logged-in view. An id of 1, 0 or a missing key takes the
            ' vNiezalogowany branch.
            If Session("idUzytkownika") > 1 Then

                'eksport
                If Session("CzyEksport") = "TAK" Then
                    lbEksport.Visible = True
                Else
                    lbEksport.Visible = False
                End If

                ' cbTylkoPunkty shows only when Param(69) is "TAK", CzyProgLojal is "TAK",
                ' RodzProgLojal matches the exact text "Punkty za artykuły", and CzyFaktury is
                ' "TAK". Any other combination hides it.
                If Param(69) = "TAK" Then
                    If (Session("CzyProgLojal") = "TAK") And (Session("RodzProgLojal") = "Punkty za artykuły") Then 'program lojalnosciowy
                        If Session("CzyFaktury") = "TAK" Then
                            cbTylkoPunkty.Visible = True
                        Else
                            cbTylkoPunkty.Visible = False
                        End If
                    Else
                        cbTylkoPunkty.Visible = False
                    End If
                Else
                    cbTylkoPunkty.Visible = False
                End If

                ' Purchase history controls are shown only to logged-in users. The Else branch
                ' hides them again.
                tbIlDniHist.Visible = True
                lOstatnieZakupy.Visible = True
                lOstatnieZakupy2.Visible = True


                lUzytkownik.Text = Session("Uzytkownik")

                mv.SetActiveView(vZalogowany)
            Else
                lbEksport.Visible = False
                tbIlDniHist.Visible = False
                lOstatnieZakupy.Visible = False
                lOstatnieZakupy2.Visible = False
                mv.SetActiveView(vNiezalogowany)

            End If

            'drzewko we/wy
            If Param(47) = "NIE" Then
                ' With client script off, expanding or collapsing a tree node posts back to the
                ' server instead of toggling in the browser.
                tvKategorie.EnableClientScript = False
            Else
                tvKategorie.EnableClientScript = True
            End If

            ' The page counter starts at 1 on every first load.
            ViewState.Item("aktualnaStrona") = 1  'pomocniczo przy sortowani fichekta

            ' User settings are loaded before the filter list is filled and the filters are
            ' restored, so those steps see them.
            ZaladujUstawieniaUzytkownika()

            'filtry
            WypelnijDlSzukajPo()

            ' Hiding ibZmiana here also stops the tooltip code below from running, because that
            ' code checks ibZmiana.Visible.
            If Param(66) = "NIE" Then ibZmiana.Visible = False 'brak opcji zmiany kategorii

            'kategorie
            If Session("rodzKat") Is Nothing Or Session("rodzKat") = "" Then Session.Add("rodzKat", Param(12))

            'jesli jest jakis parametr z menu to domyslnie przelaczyc na formaty
            If Session("rodzKat") = "KW" Then
                ' In "KW" mode the labels use setting 65 and the switch button offers setting 64.
                ' The Else branch swaps the two.
                lKategorie.Text = Param(65)
                lWybKatTxt.Text = Param(65) & ": "
                If ibZmiana.Visible Then
                    ibZmiana.ToolTip = "Przełącz na " + Param(64)
                End If

                ' The multi-level tree is filled first, and its main branch is expanded only after
                ' the nodes exist.
                WypelnijDrzewoWielopoziomowe()

                RozwinGalazGlowna()

            Else
                lKategorie.Text = Param(64)
                lWybKatTxt.Text = Param(64) & ": "
                If ibZmiana.Visible Then
                    ibZmiana.ToolTip = "Przełącz na " + Param(65)
                End If

                ' Any rodzKat value other than "KW" uses the flat tree.
                WypelnijDrzewo()
            End If


            'jesli jest jakis parametr z menu/powiazane z artykulami=> pokazanie szczegolow artykulu
            If idArt <> "" And idMag <> "" Then
                ' Runs only when both idArt and idMag are non-empty. idArt is URL-decoded first.
                ' When ZaladujPanelArtykulu returns True, a startup script sets divArt to display
                ' inline so the article details show on load.
                If ZaladujPanelArtykulu(HttpUtility.UrlDecode(idArt), idMag) Then  'robie to tu, bo nie jest aktualizowany panel w procedurze ZaladujPanelArtykulu
                    If Not ClientScript.IsClientScriptBlockRegistered("show") Then
                        ClientScript.RegisterStartupScript(Me.GetType, "show", "<script type=text/javascript> document.getElementById('divArt').style.display = 'inline'; </script>")
                    End If
                End If
            End If


            ' "LISTA" binds the gvArtykuly grid. Any other value binds the dlistArtykuly list with
            ' a sort dropdown.
            If Param(60) = "LISTA" Then

                'pierwsze ladowanie strony => domyslne sortowanie, filtry db:
                'pola sortowania listy:
                dlSortujPo.Visible = False
                ' The grid sorts through its column headers, so the separate sort dropdown, its
                ' label and its arrow are hidden.
                lSortujPo.Visible = False
                ibStrzalkaSort.Visible = False


                'ustawienie widocznosci kolumn - czy punkty
                If (Session("CzyProgLojal") = "TAK") And (Session("RodzProgLojal") = "Punkty za artykuły") Then 'program lojalnosciowy
                    If Session("CzyFaktury") = "TAK" Then
                        ' Column 13 uses the same loyalty-points test as cbTylkoPunkty, but
                        ' without the Param(69) check.
                        gvArtykuly.Columns(13).Visible = True
                    Else
                        gvArtykuly.Columns(13).Visible = False
                    End If
                Else
                    gvArtykuly.Columns(13).Visible = False
                End If

                ' With CzyCeny "NIE", both price columns, the promo column 12 and all three promo,
                ' clearance and discount checkboxes are hidden.
                If Session("CzyCeny") = "NIE" Then  'ustawienie widocznosci kolumn - czy ceny
                    gvArtykuly.Columns(14).Visible = False
                    gvArtykuly.Columns(15).Visible = False
                    cbPromo.Visible = False
                    cbWyprz.Visible = False
                    cbRabaty.Visible = False
                    gvArtykuly.Columns(12).Visible = False
                Else
                    If Session("CzyGrupyCen") = "TAK" Then 'grupy cen
                        ' With price groups on, promo controls need both Param(41) "TAK" and
                        ' CzyPromo "TAK". Param(75) alone decides the discount checkbox.
                        If Param(41) = "TAK" Then ' czy kolumna z promkami jest w ogole
                            If Session("CzyPromo") = "TAK" Then   'czy promocje cokolwiek wyswielaja
                                cbPromo.Visible = True
                                cbWyprz.Visible = True
                                gvArtykuly.Columns(12).Visible = True
                            Else
                                cbPromo.Visible = False
                                cbWyprz.Visible = False
                                gvArtykuly.Columns(12).Visible = False
                            End If
                        Else
                            cbPromo.Visible = False
                            cbWyprz.Visible = False
                            gvArtykuly.Columns(12).Visible = False
                        End If

                        'rabaty domyslnie
                        If Param(75) = "TAK" Then
                            cbRabaty.Visible = True
                        Else
                            cbRabaty.Visible = False
                        End If

                    Else
                        ' Without price groups, only CzyPromo "NIE" hides promo controls. "TAK" or
                        ' any other value shows them. For example, a missing CzyPromo compares as
                        ' "", matches neither test, and falls to the last Else, which shows them.
                        If Param(19) = "TAK" Then
                            If Session("CzyPromo") = "TAK" Then
                                cbPromo.Visible = True
                                cbWyprz.Visible = True
                                gvArtykuly.Columns(12).Visible = True
                            ElseIf Session("CzyPromo") = "NIE" Then
                                cbPromo.Visible = False
                                cbWyprz.Visible = False
                                gvArtykuly.Columns(12).Visible = False
                            Else
                                cbPromo.Visible = True
                                cbWyprz.Visible = True
                                gvArtykuly.Columns(12).Visible = True
                            End If
                        Else
                            gvArtykuly.Columns(12).Visible = False
                            cbPromo.Visible = False
                            cbWyprz.Visible = False
                        End If

                        ' The discount checkbox is always hidden when price groups are off.
                        cbRabaty.Visible = False
                    End If
                    'ceny
                    gvArtykuly.Columns(14).Visible = True
                    ' The price columns show whenever CzyCeny is not "NIE".
                    gvArtykuly.Columns(15).Visible = True

                End If

                ' Param(45) controls both the new-items filter and grid column 11 together.
                If Param(45) = "TAK" Then  'nowosci
                    cbTylkoNowosci.Visible = True
                    gvArtykuly.Columns(11).Visible = True 'kolumna Nowosc
                Else
                    cbTylkoNowosci.Visible = False
                    gvArtykuly.Columns(11).Visible = False
                End If

                ' Runs after checkbox visibility is settled and before the saved filters are
                ' restored.
                WylaczNiepotrzebneFiltry()

                'przywracanie ustawien filtrow
                If Not Session("fSzukajPo") Is Nothing Then
                    ' The presence of fSzukajPo in Session means saved filters exist: they are
                    ' read back and then displayed. Otherwise defaults are loaded.
                    OdczytajUstawieniaFiltrow()
                    WyswietlUstawieniaFiltrow()
                Else
                    ZaladujUstawieniaPoczatkoweFiltrow()

                    ' tvKategorie must already have a selected node here, or reading ValuePath
                    ' throws.
                    Session.Item("fKat") = tvKategorie.SelectedNode.ValuePath 'pierwsza kategoria 'aktywna
                    WyswietlUstawieniaFiltrow()

                End If

                'nazwy pol w zaleznosci od ustawien cennikow
                Dim plWyswietl As DataTable = OdczytPolListy()


                ' Columns 6 and 7 follow the rows returned by OdczytPolListy: item 3 becomes the
                ' header and item 2 the sort expression. With 0 rows both columns hide, with 1 row
                ' only column 6 shows, and with 2 or more rows only the first two rows are used.
                If plWyswietl.Rows.Count = 0 Then  'brak pol do wyswietlenia
                    gvArtykuly.Columns(6).Visible = False
                    gvArtykuly.Columns(7).Visible = False
                ElseIf plWyswietl.Rows.Count = 1 Then
                    gvArtykuly.Columns(6).Visible = True
                    gvArtykuly.Columns(6).HeaderText = plWyswietl.Rows(0).Item(3).ToString
                    gvArtykuly.Columns(6).SortExpression = plWyswietl.Rows(0).Item(2).ToString
                    gvArtykuly.Columns(7).Visible = False
                Else
                    gvArtykuly.Columns(6).Visible = True
                    gvArtykuly.Columns(6).HeaderText = plWyswietl.Rows(0).Item(3).ToString
                    gvArtykuly.Columns(6).SortExpression = plWyswietl.Rows(0).Item(2).ToString
                    gvArtykuly.Columns(7).Visible = True
                    gvArtykuly.Columns(7).HeaderText = plWyswietl.Rows(1).Item(3).ToString
                    gvArtykuly.Columns(7).SortExpression = plWyswietl.Rows(1).Item(2).ToString
                End If

                'jesli jest sortowanie
                If ((ViewState.Item("SortDirection") <> Nothing) And (ViewState.Item("SortExpression") <> Nothing)) Then
                    ' Both ViewState keys must be set. An unset key compares as Nothing, so the
                    ' test fails and the default sort by DomyslneSortowanie, ascending, is used.
                    gvArtykuly.DataSource = OdczytArtykulow(1, GridViewSortExpression, GridViewSortDirection)
                Else
                    'jesli nie bylo sortowania to domyslne posortowanie = indeks 'rosnaco
                    gvArtykuly.DataSource = OdczytArtykulow(1, CStr(DomyslneSortowanie()), "ASC")
                End If

                ' The page size has to be set before DataBind so paging uses it.
                gvArtykuly.PageSize = ilWierszyListaUsr

                gvArtykuly.DataBind()

                ' Rows.Count counts only the rows on the bound page. Zero rows hides both
                ' add-filled buttons and shows the no-results message.
                If gvArtykuly.Rows.Count < 1 Then
                    lbDodajWypelnione.Visible = False
                    lbDodajWypelnione2.Visible = False
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                Else
                    lbDodajWypelnione.Visible = True
                    lbDodajWypelnione2.Visible = True

                End If


                ' Param(49) "W" is the same value that keeps UpdatePanel1's child triggers in
                ' Init. It shows the nrKolJmDyn unit column instead of nrKolJmStat.
                If Param(49) = "W" Then  'miniatury
                    gvArtykuly.Columns(nrKolJmDyn).Visible = True '- kolumna jm
                    gvArtykuly.Columns(nrKolJmStat).Visible = False

                Else
                    gvArtykuly.Columns(nrKolJmDyn).Visible = False
                    gvArtykuly.Columns(nrKolJmStat).Visible = True
                End If

                ' When Param(34) is "TAK", the result is the same whatever Param(17) is: columns 3
                ' and 4 show and 1, 2 and 5 hide. Otherwise Param(17) "TAK" shows columns 2 and 5,
                ' and any other value shows columns 1 and 5.
                If Param(17) = "TAK" Then   'jest kolumna indeksy krzyzowe
                    If Param(34) = "TAK" Then   'jest kolumna indeksy krzyzowe
                        gvArtykuly.Columns(2).Visible = False '- kolumna indeks dodatkowy (standardowo 'indeks artykulu')
                        gvArtykuly.Columns(1).Visible = False '- kolumna indeks glowny
                        gvArtykuly.Columns(3).Visible = True '- kolumna indeks wlasny
                        gvArtykuly.Columns(4).Visible = True '- kolumna indeks producenta
                        gvArtykuly.Columns(5).Visible = False '- kolumna indeks (podstawowy)
                    Else
                        gvArtykuly.Columns(2).Visible = True '- kolumna indeks dodatkowy (standardowo 'indeks artykulu')
                        gvArtykuly.Columns(1).Visible = False '- kolumna indeks glowny
                        gvArtykuly.Columns(3).Visible = False '- kolumna indeks wlasny
                        gvArtykuly.Columns(4).Visible = False '- kolumna indeks producenta
                        gvArtykuly.Columns(5).Visible = True '- kolumna indeks (podstawowy)
                    End If
                Else
                    If Param(34) = "TAK" Then
                        gvArtykuly.Columns(2).Visible = False '- kolumna indeks dodatkowy (standardowo 'indeks artykulu')
                        gvArtykuly.Columns(1).Visible = False '- kolumna indeks glowny
                        gvArtykuly.Columns(3).Visible = True '- kolumna indeks wlasny
                        gvArtykuly.Columns(4).Visible = True '- kolumna indeks producenta
                        gvArtykuly.Columns(5).Visible = False '- kolumna indeks (podstawowy)
                    Else
                        gvArtykuly.Columns(2).Visible = False '- kolumna indeks dodatkowy (standardowo 'indeks artykulu')
                        gvArtykuly.Columns(1).Visible = True '- kolumna indeks glowny
                        gvArtykuly.Columns(3).Visible = False '- kolumna indeks wlasny
                        gvArtykuly.Columns(4).Visible = False '- kolumna indeks producenta
                        gvArtykuly.Columns(5).Visible = True '- kolumna indeks (podstawowy)
                    End If
                End If

                ' Depends on cbRabaty.Visible having been decided earlier in this branch, so the
                ' discount column must not be set before that.
                If cbRabaty.Visible Then
                    gvArtykuly.Columns(nrKolRabat).Visible = True
                Else
                    gvArtykuly.Columns(nrKolRabat).Visible = False
                End If

            Else
                ' List mode has no bulk-add buttons. Instead, the sort dropdown is filled from
                ' OdczytOpcjiSortowania.
                lbDodajWypelnione.Visible = False
                lbDodajWypelnione2.Visible = False

                'pola sortowania
                dlSortujPo.DataSource = OdczytOpcjiSortowania()

                dlSortujPo.DataValueField = "NAZWA_POLA_MAG"
                dlSortujPo.DataTextField = "NAZWA_POLA_TORRAVAN"
                dlSortujPo.DataBind()
                ' The default sort value must be one of the bound NAZWA_POLA_MAG values, or
                ' setting SelectedValue throws.
                dlSortujPo.SelectedValue = CStr(DomyslneSortowanie()) 'domyslnie: 'indeks


                ' Same promo, clearance and discount rules as the grid branch, but with no grid
                ' columns to change.
                If Session("CzyCeny") = "NIE" Then  'nie wyswietlac cen
                    cbPromo.Visible = False
                    cbWyprz.Visible = False
                    cbRabaty.Visible = False
                Else
                    If Session("CzyGrupyCen") = "TAK" Then
                        If Param(41) = "TAK" Then 'kolumna z promocja
                            If Session("CzyPromo") = "TAK" Then
                                cbPromo.Visible = True
                                cbWyprz.Visible = True
                            Else
                                cbPromo.Visible = False
                                cbWyprz.Visible = False
                            End If
                        Else
                            cbPromo.Visible = False
                            cbWyprz.Visible = False
                        End If


                        'rabaty domyslnie
                        If Param(75) = "TAK" Then
                            cbRabaty.Visible = True
                        Else
                            cbRabaty.Visible = False
                        End If

                    Else
                        If Param(19) = "TAK" Then
                            If Session("CzyPromo") = "TAK" Then
                                cbPromo.Visible = True
                                cbWyprz.Visible = True
                            ElseIf Session("CzyPromo") = "NIE" Then
                                cbPromo.Visible = False
                                cbWyprz.Visible = False
                            Else
                                cbPromo.Visible = True
                                cbWyprz.Visible = True
                            End If
                        Else
                            cbPromo.Visible = False
                            cbWyprz.Visible = False
                        End If

                        cbRabaty.Visible = False
                    End If

                End If
                If Param(45) = "TAK" Then  'nowosci
                    cbTylkoNowosci.Visible = True
                Else
                    cbTylkoNowosci.Visible = False
                End If

                ' Same order as the grid branch: hide unneeded filters, then restore or initialise
                ' them. Here the initial path does not store fKat.
                WylaczNiepotrzebneFiltry()

                'przywracanie ustawien filtrow
                If Not Session("fSzukajPo") Is Nothing Then
                    OdczytajUstawieniaFiltrow()
                    WyswietlUstawieniaFiltrow()
                Else
                    ZaladujUstawieniaPoczatkoweFiltrow()
                    WyswietlUstawieniaFiltrow()
                End If


                'jesli jest sortowanie
                If ((ViewState.Item("SortDirection") <> Nothing) And (ViewState.Item("SortExpression") <> Nothing)) Then
                    dlistArtykuly.DataSource = OdczytArtykulow(1, GridViewSortExpression, GridViewSortDirection)
                Else
                    'jesli nie bylo sortowania ustawienie domyslnego posortowania
                    dlistArtykuly.DataSource = OdczytArtykulow(1, CStr(DomyslneSortowanie()), "ASC")
                End If

                ' The data source is chosen with the same sort test as the grid branch.
                dlistArtykuly.DataBind()


                ' Shows the no-results message only. This branch has no add buttons to hide.
                If dlistArtykuly.Items.Count < 1 Then
                    lError.Text = "Brak artykułów spełniających wybrane kryteria"
                End If
            End If


            ' Cart info is read only when idKoszyka is non-zero.
            If Session("idKoszyka") <> 0 Then OdczytInfoKoszyk()

            If komunikat <> "" Then
                ' komunikat must be numeric text, because CDec throws on anything else.
                ZaladujKomunikat(CDec(komunikat))
            End If

            ' Again needs a selected tree node, or reading Text throws.
            lWybKat.Text = tvKategorie.SelectedNode.Text

        Else

            'wykonywane w przypadku postbacku
            Dim idMagazynu As Integer

            'strona produktu ('entera')
            If dlMagazyny.Items.Count > 0 Then
                If Session("CzyMagazyny") = "TAK" Then
                    idMagazynu = dlMagazyny.SelectedValue
                Else
                    idMagazynu = Param(16) 'artykuluy z magazynu z ktorego zlozono zamówienie.
                End If
            Else
                idMagazynu = Param(16) 'artykuluy z magazynu z ktorego zlozono zamówienie.
            End If

            ' Executed on each postback
            Dim eventSourceId As Object = Request.Params.[Get](postEventSourceID)
            ' The posted event source is compared with upArtykul's ClientID. On a match, the event
            ' argument is passed as the article id and the panel is refreshed explicitly.
            Dim target As String = upArtykul.ClientID
            If eventSourceId = target Then
                Dim argument As Object = Request.Params.[Get](postEventArgumentID)
                ZaladujPanelArtykulu(CStr(argument), idMagazynu)
                upArtykul.Update()
            End If

            ' Clears any message left from the previous request.
            lError.Text = ""

            ' On every postback with a cart id above 0, the cart info and user settings are
            ' reloaded.
            If Session("idKoszyka") > 0 Then
                OdczytInfoKoszyk()
                ZaladujUstawieniaUzytkownika() 'tylko, aktualizuje zawartosci koszyka
            End If


        End If 'not postback
    End Sub
    Private Function IloscZdjec(ByVal indArt As Object) As Integer
        Dim connection As SqlConnection = Conn
        'pobranie ilosci obrazkow artykulu:
        '--------------------------------------
        Dim command As New SqlCommand("SH_SelectLiczbaObrazkowDlaArtykulu", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim param As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param.Value = Bazamag
        command.Parameters.Add(param)

        Dim param4 As SqlParameter = New SqlParameter("@indeks_katalogowy", SqlDbType.VarChar, 20)
        ' The article index is sent as VarChar sized to 20.
        param4.Value = indArt
        command.Parameters.Add(param4)

        Dim param2 As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        ' ZrodloObrazkow supplies a single character for @gdzie_obrazki.
        param2.Value = ZrodloObrazkow()
        command.Parameters.Add(param2)

        Dim param3 As New SqlParameter("@ilosc_obrazkow", SqlDbType.Int)
        param3.Direction = ParameterDirection.Output
        command.Parameters.Add(param3)

        Try
            ' The connection is closed in Finally even when the call throws, but it is not
            ' disposed here.
            connection.Open()
            command.ExecuteNonQuery()
        Finally
            If (connection.State = ConnectionState.Open) Then
                connection.Close()
            End If
        End Try

        If param3.Value < 1 Then
            Return 0
        Else
            Return param3.Value
        End If
    End Function

    ''' <summary>
    ''' Runs SH_SelectArtykulUserKarta for one article in one warehouse and returns the filled
    ''' DataTable. The table has no rows when the procedure finds nothing.
    ''' </summary>
    Private Function OdczytajArtykulKarta(ByVal idMagazynu As Integer, ByVal indArt As String) As DataTable  'kartoteka artykulu
        Dim connection As SqlConnection = Conn

        'wyswietlanie karty artykulu
        '---------------------------

        'pobranie sqlcommand z procedury SH_SelectArtykulUserKarta
        Dim command As New SqlCommand("SH_SelectArtykulUserKarta", connection)
        command.CommandType = CommandType.StoredProcedure

        'przekazanie wartosci parametrów z context.
        Dim param As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param.Value = Bazamag
        command.Parameters.Add(param)

        Dim param8 As SqlParameter = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 14)
        param8.Value = idMagazynu
        command.Parameters.Add(param8)

        Dim param5 As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' Both a missing CzyPromo and an empty one send "".
        param5.Value = IIf(Session("CzyPromo") = Nothing, "", Session("CzyPromo"))
        command.Parameters.Add(param5)

        Dim param4 As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        ' Any value other than "TAK", including a missing key, is sent as "NIE".
        If Session("CzyGrupyCen") = "TAK" Then
            param4.Value = "TAK"
        Else
            param4.Value = "NIE"
        End If
        command.Parameters.Add(param4)

        Dim param3 As New SqlParameter("@indeks_katalogowy", SqlDbType.VarChar, 20)
        ' The article index is URL-decoded before it is sent.
        param3.Value = HttpUtility.UrlDecode(indArt)
        command.Parameters.Add(param3)

        'jesli nie jest to niezalogowany
        Dim param2 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' Session keys ignore case, so IdUzytkownika here is the same key as idUzytkownika. A
        ' missing or zero id sends client 0.
        If Session("IdUzytkownika") <> 0 Then
            param2.Value = Session("IdKlienta")
        Else
            param2.Value = 0
        End If
        command.Parameters.Add(param2)

        Dim param6 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        ' A missing user id or session id is sent as DBNull instead of 0.
        If Not Session("idUzytkownika") Is Nothing Then
            param6.Value = Session("idUzytkownika")
        Else
            param6.Value = DBNull.Value
        End If
        command.Parameters.Add(param6)

        Dim param7 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        If Not Session("idSesji") Is Nothing Then
            param7.Value = Session("idSesji")
        Else
            param7.Value = DBNull.Value
        End If
        command.Parameters.Add(param7)

        'pobranie DataAdapter dla sqlcommand
        Dim dataAdapter As New SqlDataAdapter
        dataAdapter.SelectCommand = command

        'utworzenie DataTable
        Dim dt As New DataTable

        ' Open the connection and fill the DataTable.
        Try
            ' The connection is opened explicitly, then closed in Finally, and the adapter is
            ' disposed whether or not Fill succeeds.
            connection.Open()
            dataAdapter.Fill(dt)
        Finally
            If (connection.State = ConnectionState.Open) Then
                connection.Close()
            End If
            dataAdapter.Dispose()
        End Try

        Return dt
    End Function


End Class
