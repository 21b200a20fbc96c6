' Formats each row of the article DataList and rebinds the list when the sort field or sort
' direction changes. ItemCreated and ItemDataBound both read the article table kept in ViewState
' under "dtArtykulyLista" and use the item index as the row index. That table must already be
' stored, in the same row order as the bound list, before items are created. ItemCreated sets
' visibility, enabled state, CSS classes and client-side handlers from Param settings, session
' flags and row columns. ItemDataBound fills the unit dropdown and highlights the article matching
' the session's "zamiennik" or "powiazane" key. The two sort handlers pick the data source from
' mvFiltry.ActiveViewIndex and then refresh UpdatePanel1.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web
Imports System.Web.UI.WebControls
Partial Public Class sklep
    Inherits System.Web.UI.Page





    ''' <summary>
    ''' Runs for every created item, including when items are rebuilt on postback. It configures the
    ''' item's template controls from the ViewState table row whose index equals e.Item.ItemIndex.
    ''' Later steps can override earlier ones: the price-hiding step runs last and wins over the
    ''' promotion step.
    ''' </summary>
    Private Sub dlistArtykuly_ItemCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DataListItemEventArgs) Handles dlistArtykuly.ItemCreated


        ' Relies on the ViewState entry being present; the row is taken by position, so table
        ' order and item order must match.
        Dim dtArtykuly As DataTable = DirectCast(ViewState("dtArtykulyLista"), DataTable)
        Dim jednZaklPodst As String

        ' With an empty table the whole method is skipped and the template's default control
        ' states remain.
        If dtArtykuly.Rows.Count > 0 Then
            Dim drArt As DataRow = dtArtykuly.Rows(e.Item.ItemIndex)

            Dim lOpis As Label = DirectCast(e.Item.FindControl("lOpisP"), Label)
            lOpis.Text = NazwaPolaOpis

            Dim dlJednostka As DropDownList = DirectCast(e.Item.FindControl("dlJednostkaP"), DropDownList)
            Dim lJednostka As Label = DirectCast(e.Item.FindControl("lJednostkaP"), Label)
            ' Param(49) = "W" shows the unit dropdown and hides the plain label; ItemDataBound
            ' fills the dropdown only under the same condition.
            If Param(49) = "W" Then
                dlJednostka.Visible = True
                lJednostka.Visible = False
            Else
                dlJednostka.Visible = False
                lJednostka.Visible = True
            End If

            ' rysowanie górnej tabelki
            Dim dtPolaDod = OdczytPolListy()

            ' OdczytPolListy runs once per item; column 3 of its first two rows gives the
            ' captions. With zero rows both cells are hidden, with one row only pcell2 shows, and
            ' with three or more rows only the first two are used.
            If dtPolaDod.Rows.Count = 0 Then
                e.Item.FindControl("pcell2").Visible = False
                e.Item.FindControl("pcell3").Visible = False

            ElseIf dtPolaDod.Rows.Count = 1 Then
                e.Item.FindControl("pcell2").Visible = True
                Dim lPole1Txt As Label = DirectCast(e.Item.FindControl("lPole1Txt"), Label)
                lPole1Txt.Text = dtPolaDod.Rows(0)(3).ToString & ": "
                e.Item.FindControl("pcell3").Visible = False


            Else
                e.Item.FindControl("pcell2").Visible = True
                e.Item.FindControl("pcell3").Visible = True
                Dim lPole1Txt As Label = DirectCast(e.Item.FindControl("lPole1Txt"), Label)
                lPole1Txt.Text = dtPolaDod.Rows(0)(3).ToString & ": "
                Dim lPole2Txt As Label = DirectCast(e.Item.FindControl("lPole2Txt"), Label)
                lPole2Txt.Text = dtPolaDod.Rows(1)(3).ToString & ": "


            End If

            ' pcell1 is shown only when all three session flags match and row columns 29 and 30
            ' are both positive. For example, 29 = 5 and 30 = 0 hides it, as does any other flag
            ' combination.
            If HttpContext.Current.Session("CzyProgLojal") = "TAK" And HttpContext.Current.Session("RodzProgLojal") = "Punkty za artykuły" Then
                If HttpContext.Current.Session("CzyFaktury") = "TAK" Then
                    If drArt(29) > 0 And drArt(30) > 0 Then
                        e.Item.FindControl("pcell1").Visible = True
                    Else
                        e.Item.FindControl("pcell1").Visible = False
                    End If
                Else
                    e.Item.FindControl("pcell1").Visible = False
                End If
            Else
                e.Item.FindControl("pcell1").Visible = False
            End If

            ' When both Param(67) and Param(58) are "NIE" the whole replacement/related panel is
            ' hidden. Otherwise each link is configured by its own setting below.
            If Param(67) = "NIE" And Param(58) = "NIE" Then
                Dim cellZamiennikiP As Panel = DirectCast(e.Item.FindControl("cellZamiennikiP"), Panel)
                cellZamiennikiP.Visible = False
            Else


                Dim czyJestZamiennikPowiazany As Boolean
                Dim czyPosiadaZamienniki As Boolean
                Dim czyPosiadaPowiazane As Boolean

                ' Columns 28 and 27 count as true only when they equal 1; any other value gives
                ' False.
                If drArt(28) = 1 Then
                    czyJestZamiennikPowiazany = True
                Else
                    czyJestZamiennikPowiazany = False
                End If

                If drArt(27) = 1 Then
                    czyPosiadaZamienniki = True
                Else
                    czyPosiadaZamienniki = False
                End If

                Dim lbZamienniki As LinkButton = DirectCast(e.Item.FindControl("lbZamiennikiP"), LinkButton)
                ' The item index is passed as the command argument so a command handler can find
                ' the row again in the same ViewState table.
                lbZamienniki.CommandArgument = e.Item.ItemIndex
                ' With Param(58) = "TAK", lbZamiennikiP is enabled only when column 27 is 1;
                ' disabled links get the "aoff" class.
                If Param(58) = "TAK" Then
                    If Not czyJestZamiennikPowiazany Then
                        Dim lbPowiazane As LinkButton = DirectCast(e.Item.FindControl("lbPowiazaneP"), LinkButton)
                        If czyPosiadaZamienniki Then
                            lbZamienniki.Enabled = True
                            lbPowiazane.Enabled = False
                            lbPowiazane.CssClass = "aoff"
                        Else
                            lbZamienniki.Enabled = False
                            lbZamienniki.CssClass = "aoff"
                            lbPowiazane.Enabled = False
                            lbZamienniki.CssClass = "aoff"
                        End If
                    Else
                        If czyPosiadaZamienniki Then
                            lbZamienniki.Enabled = True

                        Else
                            lbZamienniki.Enabled = False
                            lbZamienniki.CssClass = "aoff"


                        End If
                    End If
                Else
                    ' Replacements switched off: the link and its separator label are hidden.
                    Dim lPrzec As Label = DirectCast(e.Item.FindControl("lPrzecP"), Label)
                    lbZamienniki.Visible = False
                    lbZamienniki.CssClass = "aoff"
                    lPrzec.Visible = False
                End If

                ' This block runs after the replacement block, so its settings for lbPowiazaneP
                ' take effect last. In both branches the link is enabled exactly when column 28 is
                ' 1.
                If Param(67) = "TAK" Then

                    Dim lbPowiazane As LinkButton = DirectCast(e.Item.FindControl("lbPowiazaneP"), LinkButton)
                    If Not czyPosiadaZamienniki Then
                        If czyJestZamiennikPowiazany Then
                            lbPowiazane.Enabled = True
                        Else
                            lbPowiazane.Enabled = False
                            lbPowiazane.CssClass = "aoff"
                        End If
                        lbZamienniki.Enabled = False
                        lbZamienniki.CssClass = "aoff"
                    Else
                        If czyJestZamiennikPowiazany Then
                            lbPowiazane.Enabled = True
                        Else
                            lbPowiazane.Enabled = False
                            lbPowiazane.CssClass = "aoff"
                        End If
                    End If

                    lbPowiazane.CommandArgument = e.Item.ItemIndex
                Else
                    ' Related articles switched off: the separator and link are hidden, mirroring
                    ' the replacement case.
                    Dim lPrzec As Label = DirectCast(e.Item.FindControl("lPrzecP"), Label)
                    Dim lbPowiazane As LinkButton = DirectCast(e.Item.FindControl("lbPowiazaneP"), LinkButton)
                    lPrzec.Visible = False
                    lbPowiazane.Visible = False
                    lbPowiazane.CssClass = "aoff"
                End If
            End If

            ' ustawienie nowosci
            Dim imgNowosc As Image = DirectCast(e.Item.FindControl("imgNowoscP"), Image)
            ' The "new" image is visible only when column 26 equals 1.
            If drArt(26) = 1 Then
                imgNowosc.Visible = True
            Else
                imgNowosc.Visible = False
            End If

            ' When column 13 is zero, the extender's extra allowed characters are cleared, leaving
            ' only its FilterType characters accepted in the quantity box.
            If drArt(13) = 0 Then
                Dim ftbE As AjaxControlToolkit.FilteredTextBoxExtender = DirectCast(e.Item.FindControl("ftbEP"), AjaxControlToolkit.FilteredTextBoxExtender)
                ftbE.ValidChars = ""
            End If

            ' Chooses the image path. If column 25 or column 9 is non-zero, execution continues
            ' into the block below. If both are zero and CzyLinki is at most 0, it jumps to the
            ' placeholder with no click handlers. If both are zero and CzyLinki is positive, it
            ' falls through, and the column-25 test then takes the placeholder branch, which does
            ' add click handlers.
            If drArt(25) <> 0 OrElse drArt(9) <> 0 Then
            ElseIf CDec(Data.CzyLinki) <= 0 Then
                GoTo pakietObrazek
            End If

            Dim imgZdjecie As Image = DirectCast(e.Item.FindControl("imgZdjecieP"), Image)
            ' Column 25 non-zero means a picture exists for the article key in column 6. With
            ' Param(73) = "NIE" a static file under ~/Obrazki/mini/<key>/1.jpg is preferred when
            ' it exists on disk; otherwise the zdjeciemini.aspx handler serves it.
            If drArt(25) <> 0 Then
                If Param(73) = "NIE" Then
                    If System.IO.File.Exists(HttpContext.Current.Server.MapPath("~/Obrazki/mini/" & drArt(6) & "/1.jpg")) Then
                        imgZdjecie.ImageUrl = "~/Obrazki/mini/" & drArt(6) & "/1.jpg"
                    Else
                        imgZdjecie.ImageUrl = "~/zdjeciemini.aspx?id=" & drArt(6)
                    End If
                Else
                    imgZdjecie.ImageUrl = "~/zdjeciemini.aspx?id=" & drArt(6)
                End If
                ' If column 9 is zero and CzyLinki is at most 0, no handlers are added to the
                ' description here, and the step after "dalej" disables it.
                If drArt(9) <> 0 Then ' czy artykul nieaktywny
                    lOpis.Enabled = True
                    ' PanelClick receives the client ID of upArtykul and the article key from
                    ' column 6, so the details panel is opened for this row.
                    lOpis.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & drArt(6).ToString() & "');")
                    lOpis.Attributes.Add("onmouseover", " tooltip('Kliknij aby zobaczyć szczegóły');window.document.body.style.cursor = 'pointer';this.style.color='#E87B14';")
                    lOpis.Attributes.Add("onmouseout", " exit();window.document.body.style.cursor = 'default';this.style.color='';")
                ElseIf CDec(Data.CzyLinki) > 0 Then ' czyli potrafi przeglądać arty nieaktywne bez możliwości kupna
                    lOpis.Enabled = True
                    lOpis.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & drArt(6).ToString() & "');")
                    lOpis.Attributes.Add("onmouseover", "tooltip('Kliknij aby zobaczyć szczegóły');window.document.body.style.cursor = 'pointer';this.style.color='#E87B14';")
                    lOpis.Attributes.Add("onmouseout", "exit();window.document.body.style.cursor = 'default';this.style.color='';")

                End If
            Else

                lOpis.Enabled = True
                lOpis.Attributes.Add("onmouseover", " tooltip('Kliknij aby zobaczyć szczegóły'); window.document.body.style.cursor = 'pointer';this.style.color='#E87B14';")
                lOpis.Attributes.Add("onmouseout", " exit();window.document.body.style.cursor = 'default';this.style.color='';")
                lOpis.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & drArt(6).ToString() & "');")

                ' Param(35) must convert to an integer; it is used for both height and width, so
                ' the placeholder is square.
                Dim wysokoscZdjecia As Integer = Param(35)
                imgZdjecie.Height = wysokoscZdjecia
                imgZdjecie.Width = wysokoscZdjecia
                imgZdjecie.ImageUrl = "~/Obrazki/nophoto.jpg"

            End If
            ' The picture gets the same click and hover handlers as the description, whichever
            ' branch chose its URL.
            imgZdjecie.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & drArt(6).ToString() & "');")
            imgZdjecie.Attributes.Add("onmouseover", " tooltip('Kliknij aby zobaczyć szczegóły');window.document.body.style.cursor = 'pointer';this.style.color='#E87B14';")
            imgZdjecie.Attributes.Add("onmouseout", " exit();window.document.body.style.cursor = 'default';this.style.color='';")
            ' Skips the handler-less placeholder section below.
            GoTo dalej

' Reached only when columns 25 and 9 are both zero and CzyLinki is at most 0. The placeholder is
' sized as above but has no click handlers, so the picture cannot open details.
pakietObrazek:
            Dim wysokoscZdjecia2 As Integer = Param(35)
            Dim imgZdjecie2 As Image = DirectCast(e.Item.FindControl("imgZdjecieP"), Image)
            imgZdjecie2.Height = wysokoscZdjecia2
            imgZdjecie2.Width = wysokoscZdjecia2
            imgZdjecie2.ImageUrl = "~/Obrazki/nophoto.jpg"

dalej:

            ' Column 9 zero with CzyLinki at most 0 disables the description and applies
            ' "lOpisLinkOff". This covers both the jump path and the case where column 25 is
            ' non-zero.
            If drArt(9) = 0 Then ' jesli nieabtywny, to nie mogę kliknąc na artykuł
                If CDec(Data.CzyLinki) <= 0 Then
                    lOpis.CssClass = "lOpisLinkOff"
                    lOpis.Enabled = False
                End If

            End If

            Dim ibDodaj As ImageButton = DirectCast(e.Item.FindControl("ibDodajP"), ImageButton)
            ' The add button also carries the item index so its handler can locate the row.
            ibDodaj.CommandArgument = e.Item.ItemIndex
            Dim tbIlosc As TextBox = DirectCast(e.Item.FindControl("tbIloscP"), TextBox)
            Dim imgZabron22 As Image = DirectCast(e.Item.FindControl("imgZabron22"), Image)
            ' The session sales block takes precedence because of ElseIf. It hides the add button,
            ' shows imgZabron22, clears the quantity and disables it.
            If HttpContext.Current.Session("CzyBlokowacSprzedaz") = "TAK" Then
                ibDodaj.Visible = False
                imgZabron22.Visible = True
                tbIlosc.Text = ""
                tbIlosc.Enabled = False

            ElseIf Param(68) = "TAK" Then
                ' With Param(68) = "TAK" and column 14 equal to zero, the same blocking applies,
                ' but the quantity text is kept.
                If drArt(14) = 0 Then
                    ibDodaj.Visible = False
                    imgZabron22.Visible = True
                    tbIlosc.Enabled = False
                End If
            End If

            Dim imgPromo As Image = DirectCast(e.Item.FindControl("imgPromoP"), Image)
            Dim lCenaPromo As Label = DirectCast(e.Item.FindControl("lCenaPromoP"), Label)
            ' Column 22 = 1 marks a promotion. Column 31 = "P" uses the "Promo" cell styles with a
            ' tooltip showing column 21. Any other value swaps in the sale image and the "Wyprz"
            ' styles, without a tooltip.
            If drArt(22) = 1 Then 'czyli jest jakas promocja 
                If drArt(31) = "P" Then ' czyli cena promocji regularna
                    imgPromo.Visible = True
                    imgPromo.Attributes.Add("onmouseover", "tooltip('<b>Cena promocyjna</b><BR> do " & drArt(21).ToString & "');")
                    imgPromo.Attributes.Add("onmouseout", "exit();")
                    lCenaPromo.Visible = True
                    lCenaPromo.Attributes.Add("onmouseover", "tooltip('<b>Cena promocyjna</b><BR> do " & drArt(21).ToString & "');")
                    lCenaPromo.Attributes.Add("onmouseout", "exit();")
                    Dim lCenaBrutto As Label = DirectCast(e.Item.FindControl("lCenaBruttoP"), Label)
                    lCenaBrutto.CssClass = "przekresl"
                    Dim cell13 As TableCell = DirectCast(e.Item.FindControl("cell13"), TableCell)
                    cell13.CssClass = "cellart13Promo"
                    Dim cell14 As TableCell = DirectCast(e.Item.FindControl("cell14"), TableCell)
                    cell14.CssClass = "cellart14Promo"
                    Dim cell15 As TableCell = DirectCast(e.Item.FindControl("cell15"), TableCell)
                    cell15.CssClass = "cellart14Promo"

                Else

                    imgPromo.ImageUrl = "~/Obrazki/wyprzedaz_1.gif"
                    imgPromo.Visible = True
                    lCenaPromo.Visible = True
                    Dim lCenaBrutto As Label = DirectCast(e.Item.FindControl("lCenaBruttoP"), Label)
                    lCenaBrutto.CssClass = "przekresl"

                    Dim cell13 As TableCell = DirectCast(e.Item.FindControl("cell13"), TableCell)
                    cell13.CssClass = "cellart13Wyprz"
                    Dim cell14 As TableCell = DirectCast(e.Item.FindControl("cell14"), TableCell)
                    cell14.CssClass = "cellart14Wyprz"
                    Dim cell15 As TableCell = DirectCast(e.Item.FindControl("cell15"), TableCell)
                    cell15.CssClass = "cellart14Wyprz"
                End If
                ' Both promotion variants strike through the normal discount and show the
                ' promotional discount label.
                Dim lRabat As Label = DirectCast(e.Item.FindControl("lRabat"), Label)
                lRabat.CssClass = "lRabatKartaPrzekresl"
                Dim lRabatPromo As Label = DirectCast(e.Item.FindControl("lRabatPromo"), Label)
                lRabatPromo.Visible = True
            Else
                imgPromo.Visible = False
                lCenaPromo.Visible = False
            End If


            ' dostepność artykułu
            Dim lDostepne As Label = DirectCast(e.Item.FindControl("lDostepneP"), Label)
            Dim lDostepneTxt As Label = DirectCast(e.Item.FindControl("lDostepneTxtP"), Label)
            ' The session flag gates the stock display, and Param(31) picks the column: "1" shows
            ' column 15, "2" column 16 and "0" column 14. Any other value hides both labels; for
            ' example, "2" with a stock column 16 value of 40 displays 40.
            If HttpContext.Current.Session("CzyStany") = "TAK" Then ' czywyswietlamy klientowi ilosci na stanie
                If Param(31) = "1" Then ' sprawdzanie motody wyswietlania dostepnosci
                    lDostepneTxt.Visible = True
                    lDostepne.Visible = True
                    lDostepne.Text = drArt(15)
                ElseIf Param(31) = "2" Then
                    lDostepneTxt.Visible = True
                    lDostepne.Visible = True
                    lDostepne.Text = drArt(16)
                ElseIf Param(31) = "0" Then
                    lDostepneTxt.Visible = True
                    lDostepne.Visible = True
                    lDostepne.Text = drArt(14)
                Else
                    lDostepneTxt.Visible = False
                    lDostepne.Visible = False
                End If
            Else
                lDostepneTxt.Visible = False
                lDostepne.Visible = False
            End If


            ' jesli opcja nie pokazuj cen 
            If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                ' Runs last, so a "NIE" session flag hides the price labels and promotion image
                ' even when the promotion step made them visible.
                Dim lCenaPromo2 As Label = DirectCast(e.Item.FindControl("lCenaPromoP"), Label)
                Dim imgPromo2 As Image = DirectCast(e.Item.FindControl("imgPromoP"), Image)
                Dim lCenaBrutto As Label = DirectCast(e.Item.FindControl("lCenaBruttoP"), Label)
                Dim lCenaBruttoTxt As Label = DirectCast(e.Item.FindControl("lCenaBruttoTxtP"), Label)

                lCenaBruttoTxt.Visible = False
                lCenaBrutto.Visible = False
                imgPromo2.Visible = False
                lCenaPromo2.Visible = False

            End If


        End If
    End Sub


    ''' <summary>
    ''' Runs only while the list is being data-bound, after ItemCreated for the same item. It reads
    ''' the same ViewState table and uses column 0 as the article ID.
    ''' </summary>
    Private Sub dlistArtykuly_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DataListItemEventArgs) Handles dlistArtykuly.ItemDataBound
        Dim dtArtykuly As DataTable = DirectCast(ViewState("dtArtykulyLista"), DataTable)
        If dtArtykuly.Rows.Count > 0 Then
            Dim drCurrent As DataRow = dtArtykuly.Rows(e.Item.ItemIndex)
            Dim ArtID As String = drCurrent(0).ToString

            ' odczytanie jednostek
            If Param(49) = "W" Then
                ' Units are loaded per item and only when Param(49) = "W", matching the dropdown
                ' being shown in ItemCreated.
                Dim dtJednostki = OdczytajJednostki(ArtID)

                Dim dlJednostki As DropDownList = DirectCast(e.Item.FindControl("dlJednostkaP"), DropDownList)
                If dtJednostki.Rows.Count <> 0 Then
                    Dim selectedValue As String = ""
                    For Each drJed As DataRow In dtJednostki.Rows
                        Dim paramDoWartosci As String

                        ' The list value packs unit columns 0, 1 and 3, the item index and unit
                        ' column 4, separated by ";". A unit row (a, b, c, d, e) on item 3 gives
                        ' "a;b;d;3;e", and the display text is column 2.
                        paramDoWartosci = drJed(0).ToString & ";" & drJed(1).ToString & ";" & _
                                         drJed(3).ToString & ";" & e.Item.ItemIndex & ";" & drJed(4).ToString
                        Dim li = New ListItem(drJed(2).ToString, paramDoWartosci)

                        ' The unit is preselected when the article's column 11 equals the unit's
                        ' display text; if several match, the last one wins.
                        If drCurrent(11) = drJed(2).ToString Then
                            selectedValue = li.Value
                        End If
                        dlJednostki.Items.Add(li)
                    Next

                    dlJednostki.SelectedValue = selectedValue
                    ' wart(1) is unit column 1 and wart(2) is unit column 3. If wart(1) differs
                    ' from jednPodstawowa, a help cursor and a conversion tooltip are added. For
                    ' example, wart(1) = "op", wart(2) = "12" and base "szt" shows "1 op = 12 x
                    ' szt".
                    Dim wart As String() = dlJednostki.SelectedValue.ToString.Split(";")

                    If jednPodstawowa = wart(1) Then
                        dlJednostki.CssClass = "cursorDefault"

                    Else
                        dlJednostki.CssClass = "cursorHelp"
                        dlJednostki.Attributes.Add("onmouseover", "tooltip('1 " & wart(1) & " = " & wart(2) & " x " & jednPodstawowa & "');")
                        dlJednostki.Attributes.Add("onmouseout", "exit();")
                    End If

                    ' With only one unit there is nothing to choose, so the dropdown is disabled.
                    If dlJednostki.Items.Count = 1 Then
                        dlJednostki.Enabled = False
                    End If
                End If
            End If


            ' zaznaczenie jako powiazane
            If Param(67) = "TAK" Then
                ' The name label gets the "ab" class when the session's related-article key is
                ' positive and equals this row's column 0. The replacement check below works the
                ' same way, so both can mark the same item.
                If HttpContext.Current.Session("powiazane") > 0 Then
                    If HttpContext.Current.Session("powiazane") = drCurrent(0) Then
                        Dim lNazwa As New Label
                        lNazwa = DirectCast(e.Item.FindControl("lNazwa1P"), Label)
                        lNazwa.CssClass = "ab"
                    End If
                End If
            End If
            ' zaznaczenie jako zamiennik
            If Param(58) = "TAK" Then
                If HttpContext.Current.Session("zamiennik") > 0 Then
                    If HttpContext.Current.Session("zamiennik") = drCurrent(0) Then
                        Dim lNazwa As New Label
                        lNazwa = DirectCast(e.Item.FindControl("lNazwa1P"), Label)
                        lNazwa.CssClass = "ab"
                    End If
                End If
            End If


        End If
    End Sub


    ''' <summary>
    ''' Stores the chosen sort field and keeps the current direction. View 1 rebinds the
    ''' replacements for Session("zamiennik") from page 1, and view 2 rebinds the related articles
    ''' for Session("powiazane"). Any other view refreshes the main list, then saves and redisplays
    ''' the filter settings.
    ''' </summary>
    Private Sub dlSortujPo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlSortujPo.SelectedIndexChanged

        GridViewSortExpression = dlSortujPo.SelectedValue

        If mvFiltry.ActiveViewIndex = 1 Then
            dlistArtykuly.DataSource = OdczytZamiennikow(1, GridViewSortExpression, GridViewSortDirection, HttpContext.Current.Session("zamiennik"))
            dlistArtykuly.DataBind()
            ' After rebinding, an empty list shows the "no matching articles" message.
            If dlistArtykuly.Items.Count < 1 Then
                lError.Text = "Brak artykułów spełniających wybrane kryteria"
            End If

        ElseIf mvFiltry.ActiveViewIndex = 2 Then
            dlistArtykuly.DataSource = OdczytArtPowiazanych(1, GridViewSortExpression, GridViewSortDirection, HttpContext.Current.Session("powiazane"))
            dlistArtykuly.DataBind()
            If dlistArtykuly.Items.Count < 1 Then
                lError.Text = "Brak artykułów spełniających wybrane kryteria"
            End If
        Else
            OdswiezZawartoscKarty(1, GridViewSortExpression, GridViewSortDirection)

            ZapiszUstawieniaFiltrow()
            WyswietlUstawieniaFiltrow()
        End If
        ' Sends the re-rendered panel to the client on the partial postback.
        UpdatePanel1.Update()

    End Sub


    ''' <summary>
    ''' Rebinds with the same view selection as the sort-field handler, but passes the result of
    ''' GetSortDirection() as the direction and reuses the stored sort field.
    ''' </summary>
    Private Sub ibStrzalkaSort_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibStrzalkaSort.Click


        If mvFiltry.ActiveViewIndex = 1 Then
            dlistArtykuly.DataSource = OdczytZamiennikow(1, GridViewSortExpression, GetSortDirection(), HttpContext.Current.Session("zamiennik"))
            dlistArtykuly.DataBind()
            If dlistArtykuly.Items.Count < 1 Then
                lError.Text = "Brak artykułów spełniających wybrane kryteria"
            End If
        ElseIf mvFiltry.ActiveViewIndex = 2 Then
            dlistArtykuly.DataSource = OdczytArtPowiazanych(1, GridViewSortExpression, GetSortDirection(), HttpContext.Current.Session("powiazane"))
            dlistArtykuly.DataBind()
            If dlistArtykuly.Items.Count < 1 Then
                lError.Text = "Brak artykułów spełniających wybrane kryteria"
            End If
        Else
            OdswiezZawartoscKarty(1, GridViewSortExpression, GetSortDirection())

            ZapiszUstawieniaFiltrow()
            WyswietlUstawieniaFiltrow()
        End If

        ' The arrow swaps between its two images regardless of the direction actually used, so
        ' icon and sort order stay in step only if they started in step. Any URL other than
        ' sort_r_r becomes sort_r_r, with the tooltip offering descending order.
        If ibStrzalkaSort.ImageUrl = "~/Obrazki/sort_r_r.gif" Then

            ibStrzalkaSort.ImageUrl = "~/Obrazki/sort_m_r.gif"
            ibStrzalkaSort.ToolTip = "Kliknij, aby sortować rosnąco"
        Else

            ibStrzalkaSort.ImageUrl = "~/Obrazki/sort_r_r.gif"
            ibStrzalkaSort.ToolTip = "Kliknij, aby sortować malejąco"

        End If

        ' Refreshes the panel so both the rebound list and the new arrow reach the client.
        UpdatePanel1.Update()

    End Sub

End Class
