' Fills the shop page's article detail panel and lets the user page through that article's photos.
' ZaladujPanelArtykulu reads the article row and its description rows. From row columns, session
' flags and Param settings it sets labels, visibility, CSS classes and command arguments. It
' stores the article id in the arrow buttons' CommandArgument and keeps the current photo number
' and photo count in lNrObrazka and lLiczbaObrazkow, so it must run before either arrow handler.
' ibPrawo_Click and ibLewo_Click read that label state back, step one photo, rebuild the thumbnail
' and full-size links, and switch the arrows off at the ends.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Security
Imports AjaxControlToolkit

Partial Class sklep
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Loads the article card for warehouse IdMag and returns True once the panel is filled; it
    ''' returns False when OdczytajArtykulKarta yields no rows, and in that case no control is
    ''' changed.
    ''' </summary>
    Private Function ZaladujPanelArtykulu(ByVal idArt As String, ByVal IdMag As Integer) As Boolean
        Dim DTartykul As System.Data.DataTable = OdczytajArtykulKarta(IdMag, idArt)

        If DTartykul.Rows.Count > 0 Then
            Dim iloscZdjecArt As Integer = IloscZdjec(idArt)

            Dim j As Integer = 0

            Dim DTopis As System.Data.DataTable = OdczytajOpis(idArt, IdMag)
            Dim opis As String
            ' The attribute table is built only when there are more than two description rows,
            ' otherwise li1 keeps its previous text. Column 0 is the key, 1 the caption and 2 the
            ' value; NAZWA and OPIS rows are skipped because OPIS is shown separately below, and
            ' PRG_ILOSC values are bolded.
            If DTopis.Rows.Count > 2 Then
                Dim DRtmp As System.Data.DataRow
                Dim tabelaOpis As String
                tabelaOpis = "<table cellpadding=""0"" cellspacing=""0"">"
                For Each DRtmp In DTopis.Rows
                    If DRtmp(0) = "NAZWA" Or DRtmp(0) = "OPIS" Then
                        Continue For
                    End If
                    If DRtmp(0) = "PRG_ILOSC" Then
                        tabelaOpis = tabelaOpis & "<tr><td>" & "<b>" & DRtmp(1) & ": </b>" & "</td><td>&nbsp;" & "<b> " & DRtmp(2) & "</b></td></tr>"
                    Else
                        tabelaOpis = tabelaOpis & "<tr><td>" & "<b>" & DRtmp(1) & ": </b>" & "</td><td>&nbsp; " & DRtmp(2) & "</td></tr>"
                    End If
                Next
                tabelaOpis = tabelaOpis + "</table>"
                li1.Text = tabelaOpis
            End If
            'ustawianie juz istniejacych rzeczy

            ibLewo.CommandArgument = idArt
            ' Both arrows carry the same idArt, so either handler can build photo links from its
            ' own or the other's argument.
            ibPrawo.CommandArgument = idArt
            bDodajArt.CommandArgument = idArt
            Dim i As Integer

            ' j is still 0 here, so the search always runs; if no OPIS row exists j stays 0 and
            ' the first description row supplies the text and caption below.
            If j = 0 Then
                If DTopis.Rows.Count > 0 Then
                    'szukamy OPIS
                    For i = 0 To DTopis.Rows.Count - 1
                        If DTopis.Rows(i)(0).ToString = "OPIS" Then
                            j = i
                            Exit For
                        End If
                    Next
                End If
            End If

            ' The article name is set only when description rows exist; Param(17) = "NIE" takes
            ' column 4, any other value column 5.
            If DTopis.Rows.Count > 0 Then
                opis = DTopis.Rows(j)(2).ToString.Trim
                If opis.Length > 0 Then
                    divopis.Visible = True
                    lInfoArt.Text = ZawinTekst(opis)
                    lOpisNazwa.Text = DTopis.Rows(j)(1).ToString
                Else
                    divopis.Visible = False
                End If
                'nazwa artykulu


                If Param(17) = "NIE" Then
                    lNazwaArt.Text = DTartykul.Rows(0).Item(4).ToString
                Else
                    lNazwaArt.Text = DTartykul.Rows(0).Item(5).ToString
                End If


            End If
            ' Replaces the idArt set above with column 0 of the article row, which the zamienniki,
            ' powiazane and unit code also use as the id.
            bDodajArt.CommandArgument = DTartykul.Rows(0).Item(0)

            lNetto.Text = DTartykul.Rows(0).Item(15)
            lBrutto.Text = DTartykul.Rows(0).Item(16)

            'nowosc
            If DTartykul.Rows(0).Item(24) = 1 Then
                divartnowosc.Visible = True
            Else
                divartnowosc.Visible = False
            End If

            ' Column 11 is the same value later written to the unit label's podzielna attribute;
            ' when it is 0, ftbE.ValidChars is emptied.
            If (DTartykul.Rows(0).Item(11)) = 0 Then
                ftbE.ValidChars = ""
            End If

            ' The discount is handled only when prices and price groups are on in session and
            ' Param(75) is TAK; a non-zero RABAT of 5 shows as "5%". If any of these conditions
            ' fails, divRabat keeps its earlier visibility.
            If HttpContext.Current.Session("CzyCeny") = "TAK" Then
                If HttpContext.Current.Session("CzyGrupyCen") = "TAK" AndAlso Param(75) = "TAK" Then
                    If DTartykul.Rows(0).Item("RABAT") <> 0 Then
                        divRabat.Visible = True
                        lRabat.Text = DTartykul.Rows(0).Item("RABAT") & "%"
                    Else
                        divRabat.Visible = False
                    End If
                End If
            End If

            ' With Param(68) = TAK, a zero in column 12 blocks ordering: the add button is hidden,
            ' imgZabron is shown and the quantity box is disabled. Column 12 is also the stock
            ' figure shown when Param(31) is "0". Both branches clear the quantity.
            If Param(68) = "TAK" Then
                If DTartykul.Rows(0).Item(12) = 0 Then
                    bDodajArt.Visible = False
                    imgZabron.Visible = True
                    tbIlosc.Text = ""
                    tbIlosc.Enabled = False
                Else
                    bDodajArt.Visible = True
                    imgZabron.Visible = False
                    tbIlosc.Text = ""
                    tbIlosc.Enabled = True
                End If
            End If


            'promocja
            If DTartykul.Rows(0).Item(20) = 1 Then

                ' Column 20 = 1 marks a promotion: regular prices get the przekresl class and
                ' columns 21 and 22 appear as promo prices. Column 29 = "W" picks the sale image,
                ' any other value the promotion image.
                lNetto.CssClass = "przekresl"
                lBrutto.CssClass = "przekresl"
                imgPromo.Visible = True

                lnettoPromo.Visible = True
                lbruttoPromo.Visible = True
                lnettoPromo.Text = DTartykul.Rows(0).Item(21)
                lbruttoPromo.Text = DTartykul.Rows(0).Item(22)
                If DTartykul.Rows(0).Item(29) = "W" Then
                    imgPromo.ImageUrl = "~/Obrazki/wyprzedaz_d.gif"
                Else
                    imgPromo.ImageUrl = "~/Obrazki/promocja_d.gif"
                End If
            Else
                ' Resetting classes and hiding promo controls keeps an earlier promoted article
                ' from leaving them on.
                lNetto.CssClass = ""
                lBrutto.CssClass = ""
                imgPromo.Visible = False
                lnettoPromo.Visible = False
                lbruttoPromo.Visible = False
            End If

            'zamiennik
            If Param(67) = "NIE" And Param(58) = "NIE" Then
                cellZamienniki.Visible = False
            Else
                cellZamienniki.Visible = True
                ' Column 26 sets czyPow and column 25 sets czyZam. The Param(58) block decides the
                ' zamienniki link, then the Param(67) block decides the powiazane link and can
                ' override cellZamienniki visibility set before it. Example: both params TAK,
                ' czyZam True, czyPow False gives lbZamienniki shown, lbPowiazane and lPrzec
                ' hidden, cell visible.
                Dim czyPow As Boolean
                Dim czyZam As Boolean
                If DTartykul.Rows(0).Item(26) = 1 Then
                    czyPow = True
                Else
                    czyPow = False
                End If
                If DTartykul.Rows(0).Item(25) = 1 Then
                    czyZam = True
                Else
                    czyZam = False
                End If
                If Param(58) = "TAK" Then
                    If czyPow = False Then
                        If czyZam = True Then
                            lPokazTxt.Visible = True
                            lbZamienniki.Visible = True
                            lPrzec.Visible = False
                            lbPowiazane.Visible = False

                            lbZamienniki.CommandArgument = DTartykul.Rows(0).Item(0)
                        Else
                            cellZamienniki.Visible = False
                        End If
                    Else
                        If czyZam = True Then
                            lPokazTxt.Visible = True
                            lbZamienniki.Visible = True

                            lbZamienniki.CommandArgument = DTartykul.Rows(0).Item(0)
                        Else
                            lPokazTxt.Visible = True
                            lbZamienniki.Visible = False
                        End If


                    End If
                End If
                If Param(67) = "TAK" Then
                    If czyZam = False Then
                        If czyPow = True Then
                            cellZamienniki.Visible = True
                            lPokazTxt.Visible = True
                            lbPowiazane.Visible = True
                            lbZamienniki.Visible = False
                            lPrzec.Visible = False
                            lbPowiazane.CommandArgument = DTartykul.Rows(0).Item(0)
                        Else
                            cellZamienniki.Visible = False
                        End If
                    Else
                        If czyPow = True Then
                            cellZamienniki.Visible = True
                            ' lPrzec is shown only in this case, where Param(67) is TAK and both
                            ' flags are set.
                            lPrzec.Visible = True

                            lPokazTxt.Visible = True
                            lbPowiazane.Visible = True
                            lbPowiazane.CommandArgument = DTartykul.Rows(0).Item(0)
                        Else
                            cellZamienniki.Visible = True
                            lPrzec.Visible = False
                            lPokazTxt.Visible = True
                            lbPowiazane.Visible = False

                        End If
                    End If
                End If
            End If
            'punkty
            If HttpContext.Current.Session("CzyProgLojal") = "TAK" And HttpContext.Current.Session("RodzProgLojal") = "Punkty za artykuły" Then
                ' Points appear only when invoices are on and both column 27 and column 28 are
                ' positive; column 28 is the number shown.
                If HttpContext.Current.Session("CzyFaktury") = "TAK" Then
                    If DTartykul.Rows(0).Item(28) > 0 And DTartykul.Rows(0).Item(27) > 0 Then
                        divartpunkty.Visible = True
                        lPunkty.Text = DTartykul.Rows(0).Item(28)
                    Else
                        divartpunkty.Visible = False
                    End If
                Else
                    divartpunkty.Visible = False
                End If
            Else
                divartpunkty.Visible = False
            End If

            'jednostki
            If Param(49) = "W" Then
                lJednostka.Visible = False
                ' With Param(49) = "W", a unit dropdown filled from OdczytajJednostki replaces the
                ' plain label; without unit rows the label path below is used.
                Dim DTjednostki As System.Data.DataTable = OdczytajJednostki(DTartykul.Rows(0).Item(0))
                If DTjednostki.Rows.Count <> 0 Then
                    dlJednostka.Visible = True
                    If dlJednostka.Items.Count > 0 Then
                        dlJednostka.Items.Clear()
                    End If
                    Dim wybrana As String = ""
                    For Each dr As System.Data.DataRow In DTjednostki.Rows
                        ' Item text is column 2; the value packs columns 0, 1 and 3, the article
                        ' id and column 4, separated by semicolons, and later code reads fields
                        ' back by position.
                        Dim li As New ListItem(dr(2).ToString, dr(0).ToString & ";" & dr(1).ToString & ";" & dr(3).ToString & ";" & DTartykul.Rows(0).Item(0) & ";" & dr(4).ToString)
                        ' The article's own unit name in column 9 picks the preselected entry;
                        ' when several rows match, the last one wins.
                        If DTartykul.Rows(0).Item(9) = dr(2).ToString Then
                            wybrana = li.Value
                        End If
                        dlJednostka.Items.Add(li)
                    Next

                    dlJednostka.SelectedValue = wybrana

                    Dim jednostka As String() = dlJednostka.SelectedValue.ToString().Split(";")

                    ' After the split, index 1 is the unit and index 2 its factor. A unit "op"
                    ' with factor "12" and a base unit "szt" gives the tooltip "1 op = 12 x szt";
                    ' no tooltip is added when the unit equals jednPodstawowa.
                    If jednPodstawowa = jednostka(1) Then
                        dlJednostka.CssClass = "cursorDefault"
                    Else
                        dlJednostka.CssClass = "cursorHelp"
                        dlJednostka.Attributes.Add("onmouseover", "tooltip('1 " + jednostka(1) + " = " + jednostka(2) + " x " + jednPodstawowa + "');")
                        dlJednostka.Attributes.Add("onmouseout", "exit();")
                    End If

                    ' A single unit leaves nothing to choose, so the list is disabled.
                    If dlJednostka.Items.Count = 1 Then
                        dlJednostka.Enabled = False
                    Else
                        dlJednostka.Enabled = True
                    End If

                Else
                    dlJednostka.Visible = False
                    lJednostka.Visible = True
                    lJednostka.Text = DTartykul.Rows(0).Item(9)
                    ' The rendered label carries column 8 as id and column 11 as podzielna for
                    ' markup that reads them.
                    lJednostka.Attributes.Add("id", DTartykul.Rows(0).Item(8))
                    lJednostka.Attributes.Add("podzielna", DTartykul.Rows(0).Item(11))
                End If

            Else
                lJednostka.Visible = True
                dlJednostka.Visible = False
                lJednostka.Text = DTartykul.Rows(0).Item(9)
                lJednostka.Attributes.Add("id", DTartykul.Rows(0).Item(8))
                lJednostka.Attributes.Add("podzielna", DTartykul.Rows(0).Item(11))
            End If

            ' When stock display is on in session, Param(31) picks the column: "1" gives column
            ' 13, "2" column 14, "0" column 12; any other value hides the stock block.
            If HttpContext.Current.Session("CzyStany") = "TAK" Then
                If Param(31) = "1" Then
                    divartstany.Visible = True
                    lDostepne.Text = DTartykul.Rows(0).Item(13)
                ElseIf Param(31) = "2" Then
                    divartstany.Visible = True
                    lDostepne.Text = DTartykul.Rows(0).Item(14)
                ElseIf Param(31) = "0" Then

                    divartstany.Visible = True

                    lDostepne.Text = DTartykul.Rows(0).Item(12)

                Else
                    divartstany.Visible = False
                End If
            Else
                divartstany.Visible = False
            End If

            ' Column 23 = 1 means a photo exists; the thumbnail and full-size links both start at
            ' photo 1, and the thumbnail also passes the warehouse.
            If DTartykul.Rows(0).Item(23) = 1 Then
                imgZdjecie.ImageUrl = "~/zdjeciamini.aspx?id=" & HttpUtility.UrlEncode(idArt) & "&nr=1&page=a" & "&mag=" & IdMag
                hlink.NavigateUrl = "~/zdjecie.aspx?id=" & HttpUtility.UrlEncode(idArt) & "&nr=1"
            Else
                imgZdjecie.ImageUrl = "~/Obrazki/nophoto.jpg"
                hlink.NavigateUrl = "~/Obrazki/nophoto.jpg"
            End If

            ' The two labels hold the paging state that the arrow handlers read back, so they are
            ' always filled, with 0 and 0 when there are no photos.
            If iloscZdjecArt = 0 Then
                lNrObrazka.Text = "0"
                lLiczbaObrazkow.Text = 0
                ibLewo.Visible = False
                ibPrawo.Visible = False
            Else
                lNrObrazka.Text = "1"
                lLiczbaObrazkow.Text = iloscZdjecArt

                If iloscZdjecArt = 1 Then
                    ibLewo.Visible = False
                    ibPrawo.Visible = False
                Else

                    ' lNrObrazka was just set to "1", so the left arrow is hidden; with three
                    ' photos the page shows 1 of 3 and only the right arrow.
                    If lNrObrazka.Text = "1" Then
                        ibLewo.Visible = False
                    Else
                        ibPrawo.Visible = True
                    End If

                    If CDbl(lNrObrazka.Text) = iloscZdjecArt Then
                        ibPrawo.Visible = False
                    Else
                        ibPrawo.Visible = True
                    End If
                End If
            End If
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Moves to the next photo, using the number and count kept in the labels by
    ''' ZaladujPanelArtykulu.
    ''' </summary>
    Private Sub ibPrawo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibPrawo.Click

        ' Example: at photo 2 of 3, numer is 3, which meets the count, so the right arrow hides
        ' and the left arrow shows.
        Dim numer As Integer = CInt(lNrObrazka.Text) + 1
        Dim liczbaZdj As Integer = CInt(lLiczbaObrazkow.Text)

        ibLewo.Visible = True
        If numer >= liczbaZdj Then
            ibPrawo.Visible = False
        Else
            ibPrawo.Visible = True
        End If
        Dim IdMag As Integer
        ' The warehouse comes from dlMagazyny only when it has items and multi-warehouse mode is
        ' TAK in session; otherwise Param(16) is used, the same choice in both handlers.
        If dlMagazyny.Items.Count > 0 Then
            If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                IdMag = CInt(dlMagazyny.SelectedValue)
            Else
                IdMag = Param(16)
            End If
        Else
            IdMag = Param(16)
        End If
        imgZdjecie.ImageUrl = "~/zdjeciamini.aspx?id=" & HttpUtility.UrlEncode(ibPrawo.CommandArgument) & "&nr=" & numer & "&page=a" & "&mag=" & IdMag
        hlink.NavigateUrl = "~/zdjecie.aspx?id=" & HttpUtility.UrlEncode(ibPrawo.CommandArgument) & "&nr=" & numer
        ' The new number is stored last so the next click steps from it.
        lNrObrazka.Text = numer
    End Sub

    ''' <summary>
    ''' Moves to the previous photo; the right arrow always reappears because stepping back leaves a
    ''' later photo.
    ''' </summary>
    Private Sub ibLewo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibLewo.Click
        ' Example: at photo 2, numer becomes 1, so the left arrow hides.
        Dim numer As Integer = CInt(lNrObrazka.Text) - 1
        ibPrawo.Visible = True
        If numer <= 1 Then
            ibLewo.Visible = False
        Else
            ibLewo.Visible = True
        End If
        Dim IdMag As Integer
        If dlMagazyny.Items.Count > 0 Then
            If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                IdMag = CInt(dlMagazyny.SelectedValue)
            Else
                IdMag = Param(16)
            End If
        Else
            IdMag = Param(16)
        End If
        imgZdjecie.ImageUrl = "~/zdjeciamini.aspx?id=" & HttpUtility.UrlEncode(ibLewo.CommandArgument) & "&nr=" & numer & "&page=a" & "&mag=" & IdMag
        ' The full-size link uses ibPrawo's argument, which the loader set to the same idArt as
        ' ibLewo's.
        hlink.NavigateUrl = "~/zdjecie.aspx?id=" & HttpUtility.UrlEncode(ibPrawo.CommandArgument) & "&nr=" & numer
        lNrObrazka.Text = numer

    End Sub


End Class
