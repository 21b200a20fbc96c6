' Code-behind for the shop page that puts articles into a session-bound basket, lists replacement
' or related articles in the article grid, and logs shop events through stored procedures. The
' page keeps its state in Session: idSesji, idKoszyka, idUzytkownika and the flags CzyCeny and
' CzyMagazyny. gvArtykuly_RowCommand is the main entry point. When needed it creates the session
' record and the basket, stores their ids in Session, then logs event 3 and adds the article line.
' DodajZdarzenie reads those same Session keys, so it must run after they are set.
' OdczytInfoKoszyk then resets the summary labels and the basket link in the master page from the
' stored basket id.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Web
Imports System.Collections.Generic
Imports System.Web.HttpServerUtility
Imports System.Math

Partial Public Class sklep

    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shows or hides the basket summary, the checkout and empty-basket links, and the master
    ''' page's lbKoszyk anchor, depending on whether Session holds a basket id.
    ''' </summary>
    Private Sub OdczytInfoKoszyk()
        Dim idKoszyka As Decimal
        ' A missing idSesji compares equal to "" under late-bound comparison, so with no session
        ' nothing on the page changes.
        If HttpContext.Current.Session("idSesji") <> "" Then
            ' A missing idKoszyka converts to 0, which selects the empty-basket branch below.
            idKoszyka = HttpContext.Current.Session("idKoszyka")
            If idKoszyka <> 0 Then
                Me.lTowary.Visible = True
                Me.l1.Visible = True
                Me.l2.Visible = True
                ' When CzyCeny is "NIE", the price label and the controls around it stay hidden,
                ' while the article count stays visible.
                If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                    Me.l2a.Visible = False
                    Me.lCena.Visible = False
                    Me.l3.Visible = False
                Else
                    Me.l2a.Visible = True
                    Me.l3.Visible = True
                    Me.lCena.Visible = True
                End If
                lbRealizuj.Visible = True
                lbRealizuj2.Visible = True
                lbOproznij.Visible = True
                lbOproznij2.Visible = True
                Me.lInfoKoszyk.Visible = False
                ' SumujKoszyk gets the stored basket id once the labels are visible, so the totals
                ' come from the database rather than from the running sums built in
                ' gvArtykuly_RowCommand.
                SumujKoszyk(idKoszyka)
                ' The anchor lives in the master page, so it is found by a recursive search rather
                ' than as a field of this page.
                Dim lbKoszyk As HtmlControls.HtmlAnchor = FindControlRecursive(Me.Master, "lbKoszyk")
                lbKoszyk.Visible = True
            Else
                Me.lTowary.Visible = False
                Me.lCena.Visible = False
                Me.l1.Visible = False
                Me.l2.Visible = False
                Me.l2a.Visible = False
                Me.l3.Visible = False
                lbRealizuj.Visible = False
                lbRealizuj2.Visible = False
                lbOproznij.Visible = False
                lbOproznij2.Visible = False
                Me.lInfoKoszyk.Visible = True
                Dim lbKoszyk As HtmlControls.HtmlAnchor = FindControlRecursive(Me.Master, "lbKoszyk")
                lbKoszyk.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the stock list from SH_SelectDistinctMagazyn into dlMagazyny and restores the
    ''' selection from Session("Magazyn"), falling back to Param(16).
    ''' </summary>
    Protected Sub WypelnijMagazyny()
        Dim magazyn As String
        Dim adapter As New SqlDataAdapter
        ' The connection is opened here and closed in Finally, so no connection is left open even
        ' when Fill throws.
        Dim thisConnection As SqlConnection = Conn
        Dim thisCommand As New SqlCommand("SH_SelectDistinctMagazyn", thisConnection)
        thisCommand.CommandType = CommandType.StoredProcedure
        Dim param0 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param0.Value = Bazamag
        thisCommand.Parameters.Add(param0)
        adapter.SelectCommand = thisCommand
        Dim Tabelka As New DataTable
        Try
            thisConnection.Open()
            adapter.Fill(Tabelka)
        Finally
            adapter.Dispose()
            If thisConnection.State = ConnectionState.Open Then
                thisConnection.Close()
            End If
            ' Binding sits inside Finally. If Fill fails, the table is empty, nothing is bound,
            ' and the exception still propagates after this block.
            If Tabelka.Rows.Count > 0 Then
                Me.dlMagazyny.DataSource = Tabelka
                Me.dlMagazyny.DataValueField = "ID_MAGAZYNU"
                Me.dlMagazyny.DataTextField = "NAZWA"
                Me.dlMagazyny.DataBind()
                If HttpContext.Current.Session("Magazyn") Is Nothing Then
                    magazyn = ""
                Else
                    magazyn = HttpContext.Current.Session("Magazyn")
                End If
                ' An empty or missing session value selects Param(16) directly, without checking
                ' that the list contains it.
                If magazyn = "" Then
                    Me.dlMagazyny.SelectedValue = Param(16)
                Else
                    ' A stored value is applied only when a list item has that exact value.
                    ' Otherwise the list keeps its default first item, for example after the stock
                    ' list changed.
                    For Each li As ListItem In Me.dlMagazyny.Items
                        If li.Value = magazyn Then
                            Me.dlMagazyny.SelectedValue = magazyn
                        End If
                    Next
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Handles three grid commands: "Dodaj" adds the row's article to the basket, while
    ''' "Zamienniki" and "Powiazane" rebind the grid with the replacements or related articles of
    ''' that row.
    ''' </summary>
    Private Sub gvArtykuly_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvArtykuly.RowCommand
        Dim ilosc As Decimal
        Try
            If e.CommandName = "Dodaj" Then
                Me.lError.Text = ""
                ' CommandArgument carries the row index, which is used both for DataKeys and for
                ' finding controls in the same row.
                Dim _Index As Integer = Convert.ToInt32(e.CommandArgument)
                Dim idArt As Integer = Convert.ToInt32(gvArtykuly.DataKeys(_Index).Value)
                Dim tb As TextBox = CType(gvArtykuly.Rows(_Index).FindControl("tbIlosc"), TextBox)
                ' An empty quantity box counts as one piece, so "Dodaj" with a blank box adds 1.
                If tb.Text.Trim = "" Then
                    tb.Text = "1"
                End If
                ilosc = CType(tb.Text, Decimal)
                ' Zero or negative quantities add nothing, but upInfoKoszyk is still refreshed at
                ' the end.
                If ilosc <= 0 Then
                Else
                    ' After the first add attempt, the stock selector is disabled and its panel
                    ' refreshed, so the selection cannot change once the basket has been created
                    ' for it.
                    If dlMagazyny.Enabled = True Then
                        dlMagazyny.Enabled = False
                        upMagazyny.Update()
                    End If
                    Dim idSesji As String = HttpContext.Current.Session("idSesji")
                    Dim idKoszyka As Decimal = HttpContext.Current.Session("idKoszyka")
                    Dim idUzytkownika As Decimal = HttpContext.Current.Session("idUzytkownika")
                    Dim _dlJednostka As DropDownList = CType(gvArtykuly.Rows(_Index).FindControl("dlJednostka"), DropDownList)
                    Dim _jednostka() As String
                    ' The unit dropdown value is a ";"-separated string. Element 0 is passed as
                    ' the unit id and element 4 is tested as 0 or not to choose an integer or
                    ' decimal quantity.
                    _jednostka = _dlJednostka.SelectedValue.ToString.Split(";")
                    If idSesji <> "" Then
                        ' There is a session but no basket yet. The basket is created for the
                        ' selected stock when CzyMagazyny is "TAK", otherwise for Param(16), and
                        ' its id is then read back by session id.
                        If idKoszyka = 0 Then
                            If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                                DodajKoszyk(idSesji, dlMagazyny.SelectedValue)
                            Else
                                DodajKoszyk(idSesji, Param(16))
                            End If
                            idKoszyka = OdczytIdKoszyka(idSesji)
                            HttpContext.Current.Session.Add("idKoszyka", idKoszyka)
                            ' Event 3 is logged only after idKoszyka is in Session, because
                            ' DodajZdarzenie sends the session's basket id with the event.
                            DodajZdarzenie(3)
                            ' A logged-in user gets the new basket linked to the account and the
                            ' master's basket table hidden. An anonymous user gets message 3
                            ' instead.
                            If idUzytkownika > 0 Then
                                Call AktualizujIdUzytkownikaKoszyk()
                                Call UkryjInfooKoszykach()
                            Else
                                ZaladujKomunikat(3)
                            End If
                            Dim jednostka() As String = _dlJednostka.SelectedValue.ToString.Split(";")
                            ' When Param(49) is "W", divisibility and unit come from the row's
                            ' unit dropdown. Otherwise they come from the grid's PODZIELNA and
                            ' ID_JEDNOSTKI data keys.
                            If Param(49) = "W" Then
                                ' A non-divisible unit passes the quantity converted to Integer,
                                ' so fractional text is not stored as a fraction. A divisible one
                                ' keeps the Decimal.
                                If CType(jednostka(4), Byte) = 0 Then
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Integer), CType(_jednostka(0), Decimal))
                                Else
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Decimal), CType(_jednostka(0), Decimal))
                                End If
                            Else
                                If CType(gvArtykuly.DataKeys(_Index)("PODZIELNA"), Byte) = 0 Then
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Integer), CType(gvArtykuly.DataKeys(_Index)("ID_JEDNOSTKI"), Decimal))
                                Else
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Decimal), CType(gvArtykuly.DataKeys(_Index)("ID_JEDNOSTKI"), Decimal))
                                End If
                            End If
                            Dim lbKoszyk As HtmlControls.HtmlAnchor = FindControlRecursive(Me.Master, "lbKoszyk")
                            ' The basket link and the checkout and empty links follow the session
                            ' basket id, which was just stored above.
                            If HttpContext.Current.Session("idKoszyka") = 0 Then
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
                            ' The running total adds gross price times quantity to the current
                            ' label text. Example: lCena "30", CENA_BRUTTO 12.5, quantity 2 gives
                            ' 30 + 25 = 55.
                            Dim lIlosc As Decimal = CType(tb.Text, Decimal)
                            Dim cena As Decimal = CType(gvArtykuly.DataKeys(_Index)("CENA_BRUTTO"), Decimal)
                            Me.lTowary.Visible = True
                            Me.l1.Visible = True
                            Me.l2.Visible = True
                            If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                                Me.l2a.Visible = False
                                Me.lCena.Visible = False
                                Me.l3.Visible = False
                            Else
                                Me.l2a.Visible = True
                                Me.l3.Visible = True
                                Me.lCena.Visible = True
                            End If
                            Me.lInfoKoszyk.Visible = False
                            ' String plus number is numeric addition in VB, so "3" becomes 4. The
                            ' counter counts add actions, not pieces.
                            lTowary.Text += 1
                            Me.lCena.Text = cena * lIlosc + CType(Me.lCena.Text, Decimal)
                            ' This call and the one after the branch both run on this path, so the
                            ' summary is recalculated twice for a newly created basket.
                            OdczytInfoKoszyk()
                            tb.Text = ""
                            Me.lError.Text = ""
                        Else
                            ' The basket already exists, so only the line is added, using the same
                            ' unit and divisibility rules as above.
                            Dim jednostka() As String = _dlJednostka.SelectedValue.ToString.Split(";")
                            If Param(49) = "W" Then
                                If CType(jednostka(4), Byte) = 0 Then
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Integer), CType(_jednostka(0), Decimal))
                                Else
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Decimal), CType(_jednostka(0), Decimal))
                                End If
                            Else
                                If CType(gvArtykuly.DataKeys(_Index)("PODZIELNA"), Byte) = 0 Then
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Integer), CType(gvArtykuly.DataKeys(_Index)("ID_JEDNOSTKI"), Decimal))
                                Else
                                    DodajDoKoszyka(idKoszyka, idArt, CType(tb.Text, Decimal), CType(gvArtykuly.DataKeys(_Index)("ID_JEDNOSTKI"), Decimal))
                                End If
                            End If
                            Dim lbKoszyk As HtmlControls.HtmlAnchor = FindControlRecursive(Me.Master, "lbKoszyk")
                            If HttpContext.Current.Session("idKoszyka") = 0 Then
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
                            Dim ilosc2 As Decimal = CType(tb.Text, Decimal)
                            lTowary.Text += 1
                            Dim cena As Decimal = CType(gvArtykuly.DataKeys(_Index)("CENA_BRUTTO"), Decimal)
                            ' The label text must parse as a number. An empty label would throw
                            ' InvalidCastException here and show the quantity error message.
                            Me.lCena.Text = CType(Me.lCena.Text, Decimal) + cena * ilosc2
                            tb.Text = ""
                            Me.lError.Text = ""
                        End If
                    Else
                        ' There is no session yet. The user id stays 0 for anonymous visitors and
                        ' is taken from Session otherwise.
                        Dim _uzytkownik As Decimal = 0
                        If idUzytkownika = 0 Then
                        Else
                            _uzytkownik = HttpContext.Current.Session("idUzytkownika")
                        End If
                        ' The forwarded-for header is preferred. Only when it is empty is
                        ' REMOTE_ADDR used, with colons stripped, so "::1" is stored as "1".
                        Dim _adr As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
                        If _adr = "" Then
                            _adr = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
                        End If
                        ' ZapiszSesje creates the session record and returns its id. IP and
                        ' idSesji go into Session before the basket is created, because
                        ' DodajKoszyk and DodajZdarzenie rely on them.
                        idSesji = ZapiszSesje(_uzytkownik, CType(_adr, String))
                        HttpContext.Current.Session.Add("IP", _adr)
                        HttpContext.Current.Session.Add("idSesji", idSesji)
                        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                            DodajKoszyk(idSesji, dlMagazyny.SelectedValue)
                        Else
                            DodajKoszyk(idSesji, Param(16))
                        End If
                        idKoszyka = OdczytIdKoszyka(idSesji)
                        HttpContext.Current.Session.Add("idKoszyka", idKoszyka)
                        If _uzytkownik > 0 Then
                            Call AktualizujIdUzytkownikaKoszyk()
                            Call UkryjInfooKoszykach()
                        Else
                            ZaladujKomunikat(3)
                        End If
                        ' On this path, event 3 is logged after the user and message handling, but
                        ' still after idKoszyka has been stored.
                        Call DodajZdarzenie(3)
                        Dim jednostka() As String = _dlJednostka.SelectedValue.ToString.Split(";")
                        If Param(49) = "W" Then
                            If CType(jednostka(4), Byte) = 0 Then
                                ' The basket id is read again from the database by session id, not
                                ' taken from the local idKoszyka, which holds the same value read
                                ' just above.
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), idArt, CType(tb.Text, Integer), CType(_jednostka(0), Decimal))
                            Else
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), idArt, CType(tb.Text, Decimal), CType(_jednostka(0), Decimal))
                            End If
                        Else
                            If CType(gvArtykuly.DataKeys(_Index)("PODZIELNA"), Byte) = 0 Then
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), idArt, CType(tb.Text, Integer), CType(gvArtykuly.DataKeys(_Index)("ID_JEDNOSTKI"), Decimal))
                            Else
                                DodajDoKoszyka(OdczytIdKoszyka(HttpContext.Current.Session("idSesji")), idArt, CType(tb.Text, Decimal), CType(gvArtykuly.DataKeys(_Index)("ID_JEDNOSTKI"), Decimal))
                            End If
                        End If
                        Dim lbKoszyk As HtmlControls.HtmlAnchor = FindControlRecursive(Me.Master, "lbKoszyk")
                        If HttpContext.Current.Session("idKoszyka") = 0 Then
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
                        ' The label updates mirror the existing-session path, so the first add on
                        ' a new session immediately shows one line and its gross value.
                        Dim lIlosc As Decimal = CType(tb.Text, Decimal)
                        Dim cena As Decimal = CType(gvArtykuly.DataKeys(_Index)("CENA_BRUTTO"), Decimal)
                        Me.lTowary.Visible = True
                        Me.l1.Visible = True
                        Me.l2.Visible = True
                        Me.lInfoKoszyk.Visible = False
                        If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                            Me.l2a.Visible = False
                            Me.lCena.Visible = False
                            Me.l3.Visible = False
                        Else
                            Me.l2a.Visible = True
                            Me.l3.Visible = True
                            Me.lCena.Visible = True
                        End If
                        lTowary.Text += 1
                        Me.lCena.Text = CType(Me.lCena.Text, Decimal) + cena * lIlosc
                        tb.Text = ""
                        Me.lError.Text = ""
                    End If
                    ' Runs for every positive-quantity add and replaces the running label values
                    ' with the state derived from Session and SumujKoszyk.
                    OdczytInfoKoszyk()
                End If
                ' The summary panel is refreshed even when nothing was added, so the error text or
                ' cleared state is shown.
                upInfoKoszyk.Update()
            ElseIf e.CommandName = "Zamienniki" Then
                ' Only one list mode is kept in Session at a time: the related-articles key is
                ' dropped and zamiennik holds the current article id.
                Dim _Index As Integer = Convert.ToInt32(e.CommandArgument)
                Dim idArt As Integer = Convert.ToInt32(gvArtykuly.DataKeys(_Index).Value)
                ' A missing key compares as not greater than 0, so Remove is skipped when nothing
                ' is stored.
                If HttpContext.Current.Session("powiazane") > 0 Then
                    HttpContext.Current.Session.Remove("powiazane")
                End If
                If HttpContext.Current.Session("zamiennik") > 0 Then
                    HttpContext.Current.Session.Remove("zamiennik")
                    HttpContext.Current.Session.Add("zamiennik", idArt)
                Else
                    HttpContext.Current.Session.Add("zamiennik", idArt)
                End If
                Me.lWybKatTxt.Visible = False
                Me.lZamiennik.Visible = True
                Me.lZamiennik.Text = "Lista zamienników dla artykułu: "
                ' Param(17) = "NIE" shows the short article name in the header, and any other
                ' value shows the long name.
                If Param(17) = "NIE" Then
                    lWybKat.Text = CType(gvArtykuly.DataKeys(_Index)("NAZWA"), String)
                Else
                    lWybKat.Text = CType(gvArtykuly.DataKeys(_Index)("NAZWA_DLUGA"), String)
                End If
                GridViewSortExpression = "KOLEJNOSC"
                ' The grid is rebound from page 1, sorted by KOLEJNOSC ascending, with the user's
                ' page size, replacing whatever listing it held.
                gvArtykuly.DataSource = OdczytZamiennikow(1, GridViewSortExpression, "ASC", idArt)
                gvArtykuly.PageSize = ilWierszyListaUsr
                gvArtykuly.DataBind()
                If gvArtykuly.Rows.Count < 1 Then
                    Me.lbDodajWypelnione.Visible = False
                    Me.lbDodajWypelnione2.Visible = False
                    Me.lError.Text = "Brak artykułów spełniających wybrane kryteria"
                Else
                    Me.lbDodajWypelnione.Visible = True
                    Me.lbDodajWypelnione2.Visible = True
                End If
                ' With no rows, the fill-in buttons are hidden and an error is shown. The filter
                ' view switches to v2 in either case.
                mvFiltry.SetActiveView(v2)
                UpdatePanel5.Update()
                UpdatePanel1.Update()
            ElseIf e.CommandName = "Powiazane" Then
                Dim _Index As Integer = Convert.ToInt32(e.CommandArgument)
                Dim idArt As Integer = Convert.ToInt32(gvArtykuly.DataKeys(_Index).Value)
                ' This mirrors "Zamienniki" with the Session keys swapped: zamiennik is dropped
                ' and powiazane holds the article id.
                If HttpContext.Current.Session("zamiennik") > 0 Then
                    HttpContext.Current.Session.Remove("zamiennik")
                End If
                If HttpContext.Current.Session("powiazane") > 0 Then
                    HttpContext.Current.Session.Remove("powiazane")
                    HttpContext.Current.Session.Add("powiazane", idArt)
                Else
                    HttpContext.Current.Session.Add("powiazane", idArt)
                End If
                Me.lWybKatTxt.Visible = False
                Me.lZamiennik.Visible = True
                Me.lZamiennik.Text = "Lista artykułów powiązanych z "
                If Param(17) = "NIE" Then
                    lWybKat.Text = CType(gvArtykuly.DataKeys(_Index)("NAZWA"), String)
                Else
                    lWybKat.Text = CType(gvArtykuly.DataKeys(_Index)("NAZWA_DLUGA"), String)
                End If
                GridViewSortExpression = "KOLEJNOSC"
                gvArtykuly.DataSource = OdczytArtPowiazanych(1, GridViewSortExpression, "ASC", idArt)
                gvArtykuly.PageSize = ilWierszyListaUsr
                gvArtykuly.DataBind()
                If gvArtykuly.Rows.Count < 1 Then
                    Me.lbDodajWypelnione.Visible = False
                    Me.lbDodajWypelnione2.Visible = False
                    Me.lError.Text = "Brak artykułów spełniających wybrane kryteria"
                Else
                    Me.lbDodajWypelnione.Visible = True
                    Me.lbDodajWypelnione2.Visible = True
                End If
                ' The related-articles listing switches the filter view to v3, and both panels are
                ' refreshed for the partial postback.
                mvFiltry.SetActiveView(v3)
                UpdatePanel5.Update()
                UpdatePanel1.Update()
            End If
        Catch EX As System.InvalidCastException
            Me.lError.Text = "Wpisano niepoprawną ilość"
        Catch Ex As System.FormatException
            Me.lError.Text = "Wpisano niepoprawną ilość"
        End Try
    End Sub

    ''' <summary>
    ''' Fills the master page's lKoszyki label with the text from ListaNiepotwierdzonychKoszykow and
    ''' shows tabKoszyki only when that text is not empty.
    ''' </summary>
    Protected Sub PokazKoszykiwMagazynach()
        Dim _tekst As String
        Dim _LblKoszyk As Label = CType(FindControlRecursive(Me.Master, "lKoszyki"), Label)
        ' The label style is set before the visibility check, so it applies even when the table
        ' ends up hidden.
        _LblKoszyk.CssClass = Komunikaty.Styl(8)
        Dim tabKoszyki As Table = CType(FindControlRecursive(Me.Master, "tabKoszyki"), Table)
        _tekst = ListaNiepotwierdzonychKoszykow()
        If _tekst <> "" Then
            tabKoszyki.Visible = True
            _LblKoszyk.Text = _tekst
        Else
            _LblKoszyk.Text = ""
            tabKoszyki.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the master page's tabKoszyki table. It is called after a logged-in user's new basket
    ''' has been linked to the account.
    ''' </summary>
    Protected Sub UkryjInfooKoszykach()
        Dim _tabInfoKoszyki As Table = CType(FindControlRecursive(Master, "tabKoszyki"), Table)
        _tabInfoKoszyki.Visible = False
    End Sub

    ''' <summary>
    ''' Inserts an event through SH_InsertZdarzenie for the current session, user and basket. The
    ''' procedure returns a time and a user name as output parameters.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal)
        Dim thisConnection As SqlConnection = Conn
        Dim thisCommand As New SqlCommand("SH_InsertZdarzenie", thisConnection)
        Dim _czas As SqlParameter
        Dim _nazwa As SqlParameter
        Dim _idKoszyka As SqlParameter
        Dim _idSesji As SqlParameter
        Dim _idzdarzenia As SqlParameter
        Dim _idUzytkownika As SqlParameter
        thisCommand.CommandType = CommandType.StoredProcedure
        ' idSesji is read from Session, so the event can only be tied to a session that was stored
        ' before this call.
        _idSesji = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        _idSesji.Value = HttpContext.Current.Session("idSesji")
        thisCommand.Parameters.Add(_idSesji)
        _idzdarzenia = New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        _idzdarzenia.Value = idZdarzenia
        thisCommand.Parameters.Add(_idzdarzenia)
        _idUzytkownika = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' A missing user id is sent as 0, while a missing basket id is sent as DBNull. The two
        ' absent values reach the procedure in different forms.
        If HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            _idUzytkownika.Value = 0
        Else
            _idUzytkownika.Value = HttpContext.Current.Session("idUzytkownika")
        End If
        thisCommand.Parameters.Add(_idUzytkownika)
        ' @czas (19 characters) and @uzytkownik (81 characters) are outputs. Their values are
        ' readable only after ExecuteNonQuery returns.
        _czas = New SqlParameter("@czas", SqlDbType.VarChar, 19)
        _czas.Direction = ParameterDirection.Output
        thisCommand.Parameters.Add(_czas)
        _nazwa = New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        _nazwa.Direction = ParameterDirection.Output
        thisCommand.Parameters.Add(_nazwa)
        _idKoszyka = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        _idKoszyka.Value = IIf(HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, HttpContext.Current.Session("idKoszyka"))
        thisCommand.Parameters.Add(_idKoszyka)
        Try
            thisConnection.Open()
            thisCommand.ExecuteNonQuery()
            ' Only events 7 and 8 build an Email from the returned user name and time, together
            ' with the session's CzyPokazywacRabat flag, and then send mail.
            If idZdarzenia = 7 Or idZdarzenia = 8 Then
                Dim tresc As Email = New Email(HttpContext.Current.Session("idSesji"), idZdarzenia, _nazwa.Value, _czas.Value, "", HttpContext.Current.Session("CzyPokazywacRabat"), "")
                Email.WyslijMaila()
            End If
        Finally
            ' The connection is closed whether the insert or the mail step throws. The exception
            ' itself still propagates to the caller.
            If thisConnection.State = ConnectionState.Open Then
                thisConnection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the floating-point remainder of number1 divided by number2.
    ''' </summary>
    Private Function Modd(ByVal number1 As Double, ByVal number2 As Double) As Double
        Dim reszta As Double
        ' VB Mod on Double keeps the sign of number1 and allows fractions: 7.5 Mod 2 gives 1.5, -7
        ' Mod 3 gives -1, and a zero divisor gives NaN rather than an exception.
        reszta = number1 Mod number2
        Return reszta
    End Function

End Class
