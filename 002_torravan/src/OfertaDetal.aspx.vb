' Configures each row of the gvArtykuly article grid as ASP.NET creates it, reading the row's
' values through Klucze(gvArtykuly, e.Row) and shop-wide switches through GlobalMod.Param, most of
' them compared with "TAK" or "NIE". For data rows it decides which substitute and related links,
' badges, picture, description excerpt, promotion and loyalty icons and ordering controls are
' visible. It also attaches client-side script strings (tooltip, exit, move, PanelClick) that pass
' upArtykul's client ID and the row's INDEKS_KATALOGOWY to the browser. Param(34) splits the work
' between a standard layout with plain control IDs and a classic layout whose IDs carry a numeric
' suffix that depends on Param(17). For the header row it places a sort-direction arrow in front
' of the link of the column named by GridViewSortExpression.
Imports System.Net.Mail
Imports System.IO
Imports System.Web
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security.Membership
Imports AjaxControlToolkit
Imports System.Data
Imports System.Math
Imports System.Web.UI.HtmlControls
Imports System.Web.HttpServerUtility

Partial Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs once for each grid row as it is created. All work is guarded by e.Row.RowType, so
    ''' footer and other row kinds pass through untouched. Every Klucze(gvArtykuly, e.Row) lookup
    ''' below is by column name, so each name used here has to be among the values it returns for
    ''' the row.
    ''' </summary>
    Protected Sub gvArtykuly_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvArtykuly.RowCreated
        If e.Row.RowType = DataControlRowType.DataRow Then 'sprawdzamy, czy wiersz nie jest nagłówkiem tabeli
            'zmienne
            Dim bDodaj As ImageButton
            Dim iZdjecie As Image
            Dim iPromocja As Image
            Dim iNowosc As Image
            Dim lTxt As Label
            Dim cellNazwOpis As Panel
            Dim tbIlosc As TextBox
            Dim cellZamienniki As Panel
            ' Both flags count as True only when the stored value is exactly 1; 0 or any other
            ' number leaves them False.
            Dim czyPowiazane As Boolean
            Dim czyZamienniki As Boolean
            ' poz and poz1 are locals, so they start at 0 on every call, and the search for the
            ' "OPIS" row below runs whenever the description table has rows.
            Dim poz As Integer
            Dim poz1 As Integer
            ' wImg is used as both height and width of the placeholder picture, so the placeholder
            ' is always square.
            Dim wImg As Integer
            'zmienne dla ułatwienie obsługi plików zarówno wersji standardowej i klasycznej
            Dim wPanel As Integer = 0
            ' With Param(17) = "TAK" the indexes are wPanel 2, wLTxt 3 and wTxt 1; with any other
            ' value they are wPanel 1, wLTxt 1 and wTxt 3. wPanel serves both as a cell index and
            ' as the suffix of classic-layout control IDs, and wTxt picks the label inside cell 4.
            Dim wLTxt As Integer = 0
            Dim wTxt As Integer = 1
            If GlobalMod.Param(17) = "TAK" Then
                wPanel = 2
                wLTxt = 3
                wTxt = 1
            Else
                wPanel = 1
                wLTxt = 1
                wTxt = 3
            End If
            ' The label is reached by position: cell 4, then its child 1, then that child's child
            ' 1, then child wTxt (1 when Param(17) is TAK, otherwise 3). Reordering the controls
            ' or literals in that cell's template shifts these indexes and makes the cast fail.
            lTxt = CType(e.Row.Cells(4).Controls(1).Controls(1).Controls(wTxt), System.Web.UI.WebControls.Label)
            lTxt.Visible = False
            cellNazwOpis = CType(e.Row.FindControl("GridPNazwaiOpis"), System.Web.UI.WebControls.Panel)
            'wersja standardowa
            If GlobalMod.Param(34) = "TAK" Then
                cellZamienniki = CType(e.Row.FindControl("cellZamienniki"), System.Web.UI.WebControls.Panel)
                ' In the standard layout cell 3 itself acts as a link to the detail panel:
                ' hovering shows a tooltip, a pointer cursor and orange text, leaving restores
                ' them, and a click calls move() and then PanelClick with upArtykul's client ID
                ' and the row's catalogue index.
                e.Row.Cells(3).Attributes.Add("onmouseover", " tooltip('Kliknij aby zobaczyć szczegóły');window.document.body.style.cursor = 'pointer';this.style.color='#E87B14';")
                e.Row.Cells(3).Attributes.Add("onmouseout", " exit();window.document.body.style.cursor = 'default';this.style.color='';")
                e.Row.Cells(3).Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString & "');")

                'jesli nie ma przedstawiania zamiennikow i powiazan jest zasolniete to zasłoń cały panel zamienniki
                If GlobalMod.Param(67) = "NIE" And GlobalMod.Param(58) = "NIE" Then
                    ' With both Param(67) and Param(58) = "NIE" the whole panel is hidden and none
                    ' of the link controls below are looked up.
                    cellZamienniki.Visible = False
                Else 'w przeciwnym wypadku zostaw i przetwarzaj

                    Dim lPokazTxt As Label = CType(e.Row.FindControl("lPokazTxt"), System.Web.UI.WebControls.Label)
                    If Klucze(gvArtykuly, e.Row).Item("CZY_WIAZANE") = 1 Then
                        czyPowiazane = True
                    Else
                        czyPowiazane = False
                    End If
                    If Klucze(gvArtykuly, e.Row).Item("CZY_ZAMIENNIKI") = 1 Then
                        czyZamienniki = True
                    Else
                        czyZamienniki = False
                    End If
                    Dim lbZamienniki As LinkButton = CType(e.Row.FindControl("lbZamienniki"), LinkButton)
                    'potrzebne do wysuwania panelu zamienniki i powiazania
                    lbZamienniki.CommandArgument = e.Row.RowIndex
                    ' This block governs the substitutes link. If the row has no related items,
                    ' substitutes present shows lPokazTxt and lbZamienniki and hides the separator
                    ' and the related link, while no substitutes hides the whole panel. If related
                    ' items exist, only lPokazTxt and the substitutes link are set here; the
                    ' separator and related link are left to the Param(67) block.
                    If GlobalMod.Param(58) = "TAK" Then
                        'jesli nie ma powiazania
                        If czyPowiazane = False Then
                            Dim lbPowiazane As LinkButton = CType(e.Row.FindControl("lbPowiazane"), LinkButton)
                            Dim lPrzec As Label = CType(e.Row.FindControl("lPrzec"), Label)
                            If czyZamienniki = True Then
                                lPokazTxt.Visible = True
                                lbZamienniki.Visible = True
                                lPrzec.Visible = False
                                lbPowiazane.Visible = False
                            Else
                                cellZamienniki.Visible = False
                            End If
                        ElseIf czyZamienniki = True Then
                            lPokazTxt.Visible = True
                            lbZamienniki.Visible = True
                        Else
                            lPokazTxt.Visible = True
                            lbZamienniki.Visible = False
                        End If
                    End If

                    ' This block runs after the Param(58) block and can overwrite what it set.
                    ' Example with both switches TAK, CZY_ZAMIENNIKI = 1 and CZY_WIAZANE = 1: the
                    ' first block shows lPokazTxt and lbZamienniki, and this one adds lPrzec and
                    ' lbPowiazane, so both links appear with the separator between them. With
                    ' substitutes 0 and related 1 this block shows lbPowiazane and keeps
                    ' lbZamienniki hidden.
                    If GlobalMod.Param(67) = "TAK" Then
                        Dim lbPowiazane As LinkButton = CType(e.Row.FindControl("lbPowiazane"), LinkButton)
                        Dim lPrzec As Label = CType(e.Row.FindControl("lPrzec"), Label)
                        If czyZamienniki = False Then
                            If czyPowiazane = True Then
                                lPokazTxt.Visible = True
                                lbPowiazane.Visible = True
                                lbZamienniki.Visible = False
                                lPrzec.Visible = False
                            Else
                                ' Neither substitutes nor related items: the panel is hidden, the
                                ' same outcome the Param(58) block gives in this case.
                                cellZamienniki.Visible = False
                            End If
                        ElseIf czyPowiazane = True Then
                            lPrzec.Visible = True
                            lPokazTxt.Visible = True
                            lbPowiazane.Visible = True
                        Else 'czyPowiazane = False
                            lPrzec.Visible = False
                            lPokazTxt.Visible = True
                            lbPowiazane.Visible = False
                        End If
                        ' The related link gets the row index only when Param(67) is TAK, because
                        ' this is the only place the link is looked up.
                        lbPowiazane.CommandArgument = e.Row.RowIndex
                    End If
                End If
            Else 'wersja klasyczna
                ' The classic layout repeats the same decision logic, but every control ID except
                ' cellZamienniki gets the wPanel suffix: for example "lPokazTxt1" when Param(17)
                ' is not TAK and "lPokazTxt2" when it is. The markup must contain those suffixed
                ' IDs, and a change to the link rules has to be made in both copies to keep the
                ' layouts consistent.
                cellZamienniki = CType(e.Row.FindControl("cellZamienniki"), System.Web.UI.WebControls.Panel)
                If GlobalMod.Param(67) = "NIE" And GlobalMod.Param(58) = "NIE" Then
                    cellZamienniki.Visible = False
                Else
                    Dim lPokazTxt As Label = CType(e.Row.FindControl("lPokazTxt" & wPanel), System.Web.UI.WebControls.Label)
                    If Klucze(gvArtykuly, e.Row).Item("CZY_WIAZANE") = 1 Then
                        czyPowiazane = True
                    Else
                        czyPowiazane = False
                    End If
                    If Klucze(gvArtykuly, e.Row).Item("CZY_ZAMIENNIKI") = 1 Then
                        czyZamienniki = True
                    Else
                        czyZamienniki = False
                    End If

                    Dim lbZamienniki As LinkButton = CType(e.Row.FindControl("lbZamienniki" & wPanel), LinkButton)
                    'potrzebne do wysuwania panelu zamienniki i powiazania
                    lbZamienniki.CommandArgument = e.Row.RowIndex
                    ' Same substitutes rules as the standard block above, applied to the suffixed
                    ' controls.
                    If GlobalMod.Param(58) = "TAK" Then
                        'jesli nie ma powiazania
                        If czyPowiazane = False Then
                            Dim lbPowiazane As LinkButton = CType(e.Row.FindControl("lbPowiazane" & wPanel), LinkButton)
                            Dim lPrzec As Label = CType(e.Row.FindControl("lPrzec" & wPanel), Label)
                            If czyZamienniki = True Then
                                lPokazTxt.Visible = True
                                lbZamienniki.Visible = True
                                lPrzec.Visible = False
                                lbPowiazane.Visible = False
                            Else
                                cellZamienniki.Visible = False
                            End If
                        ElseIf czyZamienniki = True Then
                            lPokazTxt.Visible = True
                            lbZamienniki.Visible = True
                        Else
                            lPokazTxt.Visible = True
                            lbZamienniki.Visible = False
                        End If
                    End If

                    ' Same related-items rules as the standard block, again able to override what
                    ' the Param(58) block set.
                    If GlobalMod.Param(67) = "TAK" Then
                        Dim lbPowiazane As LinkButton = CType(e.Row.FindControl("lbPowiazane" & wPanel), LinkButton)
                        Dim lPrzec As Label = CType(e.Row.FindControl("lPrzec" & wPanel), Label)
                        If czyZamienniki = False Then
                            If czyPowiazane = True Then
                                lPokazTxt.Visible = True
                                lbPowiazane.Visible = True
                                lbZamienniki.Visible = False
                                lPrzec.Visible = False
                            Else
                                cellZamienniki.Visible = False
                            End If
                        ElseIf czyPowiazane = True Then
                            lPrzec.Visible = True
                            lPokazTxt.Visible = True
                            lbPowiazane.Visible = True
                        Else 'czyPowiazane = False
                            lPrzec.Visible = False
                            lPokazTxt.Visible = True
                            lbPowiazane.Visible = False
                        End If
                        lbPowiazane.CommandArgument = e.Row.RowIndex
                    End If
                End If
            End If

            ' The novelty badge and its hover tooltip are shown only when CZY_NOWOSC is exactly 1.
            iNowosc = CType(e.Row.FindControl("iNew"), System.Web.UI.WebControls.Image)
            If Klucze(gvArtykuly, e.Row).Item("CZY_NOWOSC") = 1 Then
                iNowosc.Visible = True
                iNowosc.Attributes.Add("onmouseover", " tooltip('Nowość');")
                iNowosc.Attributes.Add("onmouseout", " exit();")
            Else
                iNowosc.Visible = False
            End If
            'art niepodzielny

            If Klucze(gvArtykuly, e.Row).Item("PODZIELNA") = 0 Then
                ' For an indivisible article (PODZIELNA = 0) the extender's ValidChars is emptied,
                ' so the quantity box accepts only the characters of the extender's base filter
                ' and none of the extra characters the markup may add.
                CType(e.Row.FindControl("ftbE"), AjaxControlToolkit.FilteredTextBoxExtender).ValidChars = ""
            End If

            ' bPokaz is the picture/description button that the classic layout configures. It
            ' stays visible only when the row has a picture, a description, or CzyLinki converts
            ' to a positive number; otherwise it is hidden in the final Else branch.
            Dim bPokaz As Image = CType(e.Row.FindControl("bPokaz"), System.Web.UI.WebControls.Image)
            If Klucze(gvArtykuly, e.Row).Item("JEST_ZDJECIE") <> 0 OrElse Klucze(gvArtykuly, e.Row).Item("JEST_OPIS") <> 0 OrElse CDec(CzyLinki) > 0 Then 'jezeli jest zdjecie nie musimy sprawdzac pliku bo to blad taki moga byc artykuly bez indeksu 
                'wypelnianie komórki ze zdjęciem danymi siwykaz na 1 poz i na drugiej opis
                'wersja standardowa pokazuje panel opiusua i zdjecia
                If GlobalMod.Param(34) = "TAK" Then
                    ' In the standard layout the name-and-description panel gets the
                    ' click-to-details script; in the classic layout the row cell at index wPanel
                    ' (1 or 2) gets it instead.
                    cellNazwOpis.Attributes.Add("onmouseover", " tooltip('Kliknij aby zobaczyć szczegóły');window.document.body.style.cursor = 'pointer';this.style.color='#E87B14';")
                    cellNazwOpis.Attributes.Add("onmouseout", " exit();window.document.body.style.cursor = 'default';this.style.color='';")
                    cellNazwOpis.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString & "');")
                Else
                    e.Row.Cells(wPanel).Attributes.Add("onmouseover", " tooltip('Kliknij aby zobaczyć szczegóły');window.document.body.style.cursor = 'pointer';this.style.color='#E87B14';")
                    e.Row.Cells(wPanel).Attributes.Add("onmouseout", " exit();window.document.body.style.cursor = 'default';this.style.color='';")
                    e.Row.Cells(wPanel).Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString & "');")
                End If

                ' Picture present: the result depends on whether there is also a description and
                ' which layout is active, giving four cases.
                If Klucze(gvArtykuly, e.Row).Item("JEST_ZDJECIE") <> 0 Then

                    iZdjecie = CType(e.Row.FindControl("imgZdjecie"), System.Web.UI.WebControls.Image)
                    'wypelnianie komórki ze zdjęciem danymi siwykaz

                    If Klucze(gvArtykuly, e.Row).Item("JEST_OPIS") <> 0 Then
                        Dim wOpis As Integer
                        ' wOpis is the maximum excerpt length taken from Param(36); a value of 0
                        ' turns the excerpt off.
                        wOpis = GlobalMod.Param(36)
                        If GlobalMod.Param(34) = "NIE" Then 'jeśli wersja klasyczna pokazuj panel z nazwą i opisem
                            ' The classic layout only swaps the button icon: fotoopis for picture
                            ' and description, foto for picture only, and opis for description
                            ' only or when only CzyLinki is positive.
                            bPokaz.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString & "');")

                            bPokaz.ImageUrl = "~/Obrazki/fotoopis.gif"
                            bPokaz.Attributes.Add("onmouseover", "tooltip('Kliknij aby zobaczyć szczegóły');")
                            bPokaz.Attributes.Add("onmouseout", "exit();")
                        Else
                            'jesli nie ma pliku to wyswietl obrazek nieistniejacy gdyz nie obsluzymy tego innym kodem
                            If GlobalMod.Param(73) = "NIE" Then
                                ' With Param(73) = "NIE" the thumbnail
                                ' ~/Obrazki/mini/<INDEKS_KATALOGOWY>/1.jpg is checked on disk and
                                ' linked directly when it exists. When it is missing, or when
                                ' Param(73) has any other value, the picture is requested from
                                ' zdjeciemini.aspx with the index as id. The disk check runs for
                                ' every data row each time rows are created.
                                Dim SciezkaD As String = Current.Server.MapPath("~/Obrazki/mini/" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY") & "/" & "1.jpg") 'This is the path of the file.
                                Dim FileExist As Boolean
                                FileExist = File.Exists(SciezkaD)
                                If FileExist Then
                                    iZdjecie.ImageUrl = "~/Obrazki/mini/" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY") & "/" & "1.jpg"
                                Else
                                    iZdjecie.ImageUrl = "~/zdjeciemini.aspx?id=" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY")
                                End If
                            Else
                                iZdjecie.ImageUrl = "~/zdjeciemini.aspx?id=" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY")
                            End If
                            Dim cellOpis As Panel = CType(e.Row.FindControl("cellOpis"), System.Web.UI.WebControls.Panel)
                            cellOpis.Visible = True
                            'odczyt opisu
                            Dim lOpis As Label = CType(e.Row.FindControl("lOpis"), System.Web.UI.WebControls.Label)
                            ' OdczytajOpis is called with the catalogue index and the warehouse
                            ' ID. In the returned table, column 0 is compared with "OPIS" and
                            ' column 2 supplies the description text.
                            Dim dtOp As DataTable = OdczytajOpis(Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY"), Klucze(gvArtykuly, e.Row).Item("ID_MAGAZYNU"))
                            ' If no row matches "OPIS", poz stays 0 and the text of the first row
                            ' is used.
                            If poz = 0 Then
                                If dtOp.Rows.Count > 0 Then
                                    'odczyt pozycji opisu
                                    For i As Integer = 0 To dtOp.Rows.Count - 1
                                        If dtOp.Rows(i).Item(0).ToString = "OPIS" Then
                                            poz = i
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If

                            ' Worked example: with wOpis = 50, an 80-character description becomes
                            ' its first 50 characters plus " ... ", and the result is passed to
                            ' ZawinTekst. A 30-character description is passed whole. With wOpis =
                            ' 0 or an empty table, lOpis keeps its markup text.
                            If wOpis <> 0 AndAlso dtOp.Rows.Count > 0 Then

                                If dtOp.Rows(poz).Item(2).ToString.Length > wOpis Then
                                    lOpis.Text = ZawinTekst(dtOp.Rows(poz).Item(2).ToString.Substring(0, wOpis) & " ... ")
                                Else
                                    lOpis.Text = ZawinTekst(dtOp.Rows(poz).Item(2).ToString)
                                End If
                            End If

                        End If
                    Else
                        ' Picture without a description: the classic layout shows the foto icon,
                        ' and the standard layout only sets the thumbnail URL, by the same
                        ' Param(73) rule as above.
                        If GlobalMod.Param(34) = "NIE" Then
                            bPokaz.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString & "');")
                            bPokaz.ImageUrl = "~/Obrazki/foto.gif"
                            bPokaz.Attributes.Add("onmouseover", "tooltip('Kliknij aby zobaczyć szczegóły');")
                            bPokaz.Attributes.Add("onmouseout", "exit();")
                        Else
                            If GlobalMod.Param(73) = "NIE" Then
                                Dim SciezkaD As String = Current.Server.MapPath("~/Obrazki/mini/" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY") & "/" & "1.jpg") 'This is the path of the file.
                                Dim FileExist As Boolean
                                FileExist = File.Exists(SciezkaD)
                                If FileExist Then
                                    iZdjecie.ImageUrl = "~/Obrazki/mini/" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY") & "/" & "1.jpg"
                                Else
                                    iZdjecie.ImageUrl = "~/zdjeciemini.aspx?id=" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY")
                                End If
                            Else
                                iZdjecie.ImageUrl = "~/zdjeciemini.aspx?id=" & Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY")
                            End If
                        End If
                    End If

                    'wyswietlanie jesli jest opis a nie ma zdjęcia
                ElseIf Klucze(gvArtykuly, e.Row).Item("JEST_OPIS") <> 0 Then
                    ' Description but no picture.
                    If GlobalMod.Param(34) = "NIE" Then
                        bPokaz.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString & "');")
                        bPokaz.ImageUrl = "~/Obrazki/opis.gif"
                        bPokaz.Attributes.Add("onmouseover", "tooltip('Kliknij aby zobaczyć szczegóły');")
                        bPokaz.Attributes.Add("onmouseout", "exit();")

                        Dim lNazw As Label = CType(e.Row.FindControl("lNazwa" & wPanel), System.Web.UI.WebControls.Label)
                    Else
                        ' In the standard layout a square nophoto placeholder, sized by Param(35),
                        ' stands in for the picture. The description excerpt is filled exactly as
                        ' in the picture-and-description case, but uses poz1 as its row position.
                        iZdjecie = CType(e.Row.FindControl("imgZdjecie"), System.Web.UI.WebControls.Image)

                        wImg = GlobalMod.Param(35)
                        iZdjecie.Height = wImg
                        iZdjecie.Width = wImg
                        iZdjecie.ImageUrl = "~/Obrazki/nophoto.jpg"
                        Dim cellOpis As Panel = CType(e.Row.FindControl("cellOpis"), System.Web.UI.WebControls.Panel)
                        cellOpis.Visible = True
                        'odczyt opisu
                        Dim lOpis As Label = CType(e.Row.FindControl("lOpis"), System.Web.UI.WebControls.Label)
                        Dim dtOp As DataTable = OdczytajOpis(Klucze(gvArtykuly, e.Row).Item("INDEKS_KATALOGOWY"), Klucze(gvArtykuly, e.Row).Item("ID_MAGAZYNU"))
                        If poz1 = 0 Then
                            If dtOp.Rows.Count > 0 Then
                                'odczyt pozycji opisu

                                For i As Integer = 0 To dtOp.Rows.Count - 1
                                    If dtOp.Rows(i).Item(0).ToString = "OPIS" Then
                                        poz1 = i
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        Dim wOpis As Integer = GlobalMod.Param(36)
                        If wOpis <> 0 AndAlso dtOp.Rows.Count > 0 Then

                            If dtOp.Rows(poz1).Item(2).ToString.Length > wOpis Then
                                lOpis.Text = ZawinTekst(dtOp.Rows(poz1).Item(2).ToString.Substring(0, wOpis) & " ... ")
                            Else
                                lOpis.Text = ZawinTekst(dtOp.Rows(poz1).Item(2).ToString)
                            End If
                        End If
                    End If

                Else
                    'wyswietlanie jesli nie ma ani opisu ani nie ma zdjecia
                    If GlobalMod.Param(34) = "NIE" Then
                        ' Reached when there is neither a picture nor a description and only
                        ' CzyLinki is positive. The classic layout still offers the opis button;
                        ' the standard layout shows the placeholder and hides the description
                        ' panel.
                        bPokaz.Attributes.Add("onclick", "move();PanelClick('" & upArtykul.ClientID & "','" & Klucze(gvArtykuly, e.Row).Values("INDEKS_KATALOGOWY").ToString & "');")
                        bPokaz.ImageUrl = "~/Obrazki/opis.gif"
                        bPokaz.Attributes.Add("onmouseover", "tooltip('Kliknij aby zobaczyć szczegóły');")
                        bPokaz.Attributes.Add("onmouseout", "exit();")
                    Else
                        iZdjecie = CType(e.Row.FindControl("imgZdjecie"), System.Web.UI.WebControls.Image)
                        wImg = GlobalMod.Param(35)
                        iZdjecie.Height = wImg
                        iZdjecie.Width = wImg
                        iZdjecie.ImageUrl = "~/Obrazki/nophoto.jpg"
                        Dim cellOpis As Panel = CType(e.Row.FindControl("cellOpis"), System.Web.UI.WebControls.Panel)
                        cellOpis.Visible = False
                    End If

                End If
            Else

                ' No picture, no description and no positive CzyLinki: the button is hidden, and
                ' only the standard layout swaps in the square placeholder.
                bPokaz.Visible = False
                'jesli nie ma zdjecia i jest wersja standardowa
                If GlobalMod.Param(34) = "TAK" Then
                    iZdjecie = CType(e.Row.FindControl("imgZdjecie"), System.Web.UI.WebControls.Image)
                    wImg = GlobalMod.Param(35)
                    iZdjecie.Height = wImg
                    iZdjecie.Width = wImg
                    iZdjecie.ImageUrl = "~/Obrazki/nophoto.jpg"
                    Dim cellOpis As Panel = CType(e.Row.FindControl("cellOpis"), System.Web.UI.WebControls.Panel)
                    cellOpis.Visible = False
                End If
            End If

            bDodaj = CType(e.Row.FindControl("bDodaj"), ImageButton)
            ' The add-to-basket button carries the row index as its command argument, so the
            ' postback it raises can be tied to this row.
            bDodaj.CommandArgument = e.Row.RowIndex
            tbIlosc = CType(e.Row.FindControl("tbIlosc"), TextBox)
            ' Selling is blocked in two ways with the same effect (button hidden, imgZabron shown,
            ' quantity box cleared and disabled). It applies to the whole session when
            ' CzyBlokowacSprzedaz is TAK, or per article when Param(68) is TAK and DOSTEPNE is 0.
            ' The session check comes first, so the availability check is skipped when it applies.
            If Current.Session("CzyBlokowacSprzedaz") = "TAK" Then
                bDodaj.Visible = False
                Dim Zabron As Image = CType(e.Row.FindControl("imgZabron"), System.Web.UI.WebControls.Image)
                Zabron.Visible = True
                tbIlosc.Text = ""
                tbIlosc.Enabled = False
            Else
                If GlobalMod.Param(68) = "TAK" Then 'blokowanie dostepnosci
                    If Klucze(gvArtykuly, e.Row).Item("DOSTEPNE") = 0 Then
                        bDodaj.Visible = False
                        Dim Zabron As Image = CType(e.Row.FindControl("imgZabron"), System.Web.UI.WebControls.Image)
                        Zabron.Visible = True
                        tbIlosc.Text = ""
                        tbIlosc.Enabled = False
                    End If
                End If
            End If


            ' The promotion badge appears only when CZY_PROMOCJA is 1. For RODZAJ_PROMOCJI "P" the
            ' badge keeps its markup picture, and its tooltip shows the end date and the net and
            ' gross promotional prices. Any other value switches to the sale picture, with no end
            ' date in the tooltip. Both cases mark cells 14 and 15 with the przekresl class, so
            ' these positional indexes must follow the grid's column order.
            iPromocja = CType(e.Row.FindControl("iFoto"), System.Web.UI.WebControls.Image)
            If Klucze(gvArtykuly, e.Row).Item("CZY_PROMOCJA") = 1 Then
                If Klucze(gvArtykuly, e.Row).Item("RODZAJ_PROMOCJI") = "P" Then
                    iPromocja.Attributes.Add("onmouseover", "tooltip('<b>Cena promocyjna</b><BR> do " & Klucze(gvArtykuly, e.Row).Values("PROMOCJA_DO").ToString & "<br>netto: " & Klucze(gvArtykuly, e.Row).Values("CENA_PROMOCJI_N").ToString & "<br>brutto: " & Klucze(gvArtykuly, e.Row).Values("CENA_PROMOCJI_B").ToString & "');")
                    iPromocja.Attributes.Add("onmouseout", "exit();")
                    e.Row.Cells(14).CssClass = "przekresl"
                    e.Row.Cells(15).CssClass = "przekresl"
                Else 'wyprzedaz
                    iPromocja.ImageUrl = "~/Obrazki/wyprzedaz.gif"
                    iPromocja.Attributes.Add("onmouseover", "tooltip('<b>Cena wyprzedaży</b><BR> netto: " & Klucze(gvArtykuly, e.Row).Values("CENA_PROMOCJI_N").ToString & "<br>brutto: " & Klucze(gvArtykuly, e.Row).Values("CENA_PROMOCJI_B").ToString & "');")
                    iPromocja.Attributes.Add("onmouseout", "exit();")
                    e.Row.Cells(14).CssClass = "przekresl"
                    e.Row.Cells(15).CssClass = "przekresl"
                End If
            Else
                iPromocja.Visible = False
            End If
            ' The points badge is handled only when the session has CzyProgLojal TAK, the
            ' programme type equal to the exact text "Punkty za artykuły", and CzyFaktury TAK. It
            ' is then shown when both PRG_ILOSC and PRG_LOJAL are positive, with PRG_ILOSC as the
            ' point count in the tooltip. Outside those session settings iPkt keeps its markup
            ' visibility.
            If Current.Session("CzyProgLojal") = "TAK" And Current.Session("RodzProgLojal") = "Punkty za artykuły" AndAlso Current.Session("CzyFaktury") = "TAK" Then
                If Klucze(gvArtykuly, e.Row).Item("PRG_ILOSC") > 0 And Klucze(gvArtykuly, e.Row).Item("PRG_LOJAL") > 0 Then
                    Dim iPkt As Web.UI.WebControls.Image = CType(e.Row.FindControl("iPkt"), System.Web.UI.WebControls.Image)
                    iPkt.Visible = True
                    iPkt.Attributes.Add("onmouseover", "tooltip('Ilość punktów za zakup: <b> " & Klucze(gvArtykuly, e.Row).Values("PRG_ILOSC") & "</b>');")
                    iPkt.Attributes.Add("onmouseout", "exit();")

                Else
                    Dim iPkt As Web.UI.WebControls.Image = CType(e.Row.FindControl("iPkt"), System.Web.UI.WebControls.Image)
                    iPkt.Visible = False
                End If
            End If
        ElseIf e.Row.RowType = DataControlRowType.Header Then
            ' Header row: the discount column's link gets its tooltip only while cbRabaty is
            ' visible.
            If cbRabaty.Visible Then
                Dim lRab As LinkButton = CType(e.Row.FindControl("l1Txt"), LinkButton)
                lRab.Attributes.Add("onmouseover", "tooltip('Rabat');")
                lRab.Attributes.Add("onmouseout", "exit();")
            End If
            For Each tc As TableCell In e.Row.Cells
                If tc.HasControls Then
                    'tests for the presence of a LinkButton Control in 
                    'the cell and assigning it to a variable of the 
                    'same type
                    If tc.Controls(0).ToString = "System.Web.UI.LiteralControl" Then
                        Continue For
                    End If
                    Dim link As LinkButton = CType(tc.Controls(0), LinkButton)
                    If link IsNot Nothing Then
                        Dim ctrl As New Image

                        'check to see the state of the GridViewSortDirection
                        If GridViewSortDirection = "ASC" Then
                            ctrl.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf GridViewSortDirection = "DESC" Then
                            ctrl.ImageUrl = "~/Obrazki/sort_d.gif"
                        End If
                        'check to see if the link in the cell is that which needs the sort directional graphic 
                        If GridViewSortExpression = link.CommandArgument Then
                            tc.Controls.AddAt(0, New LiteralControl(" "))
                            tc.Controls.AddAt(0, ctrl)
                        End If
                    End If
                End If
            Next
        End If
    End Sub

End Class
