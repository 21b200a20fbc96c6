' Shows one placed order read-only: header data, line items in a grid whose columns are shown or
' hidden by session flags and global parameters, per-line description panels, and a button that
' copies the order into the shopping cart. On first load Page_Load takes the order id from
' Session("id") and moves it into ViewState, and the IdZamowienia property then supplies it to
' every order-specific stored procedure call. Postbacks keep the id, but a fresh request finds
' none. Each data method opens the shared GlobalMod connection, runs one stored procedure and
' closes the connection in Finally. Grid row commands open and close description panels, using the
' visibility of column 0 as the marker that a panel is open.
Imports system.data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext

Public Class podgladzam
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Read from configuration through OperacjeXml each time the page object is built, that is, on
    ''' every request.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "<db-user>"
    Dim haslo As String = "<db-password>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' The title is global parameter 22 followed by a fixed suffix.
        Page.Header.Title = GlobalMod.Param(22) & " - zawartość zamówienia"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A new session has none of the flags read below. Response.Redirect with one argument ends
        ' the response, so nothing further runs.
        If HttpContext.Current.Session.IsNewSession Then
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If

        If Not Page.IsPostBack Then

            If ViewState("id") Is Nothing Then 'jak wejdę do tej podstrony otwierając nową zakładkę
                ' Written through the property setter into ViewState and then removed from the
                ' session, so only this page's own postbacks still carry the id.
                IdZamowienia = CStr(HttpContext.Current.Session("id"))
                HttpContext.Current.Session.Remove("id")
            End If
            ' A reload finds the id already taken from the session; as podgladwz, to the start page.
            If IdZamowienia = "" Then HttpContext.Current.Response.Redirect("~/default.aspx")
            ' Runs after the id is settled; it reads row 0 of the header result, so an id with no
            ' header row fails here.
            WczytajDane()


            ' Pola dodatkowe z impex'u
            Dim dt As DataTable = OdczytPolListy()
            ' The number of rows from OdczytPolListy decides columns 3 and 4, each header coming
            ' from the fourth field (index 3) of a row. Example: 2 or more rows show both columns,
            ' headed by rows 0 and 1; any further rows are ignored.
            If dt.Rows.Count = 0 Then
                gvZamowienie.Columns(3).Visible = False
                gvZamowienie.Columns(4).Visible = False
            ElseIf dt.Rows.Count = 1 Then
                gvZamowienie.Columns(3).Visible = True
                gvZamowienie.Columns(3).HeaderText = dt.Rows(0)(3).ToString
                gvZamowienie.Columns(4).Visible = False
            Else
                gvZamowienie.Columns(3).Visible = True
                gvZamowienie.Columns(3).HeaderText = dt.Rows(0)(3).ToString
                gvZamowienie.Columns(4).Visible = True
                gvZamowienie.Columns(4).HeaderText = dt.Rows(1)(3).ToString
            End If

            ' Bound only on the first load; on postback the grid rebuilds its rows from view state
            ' instead.
            gvZamowienie.DataSource = OdczytZamowienia()
            gvZamowienie.DataBind()

            ' Only the exact value TAK shows column 6; a missing flag hides it.
            If HttpContext.Current.Session("CzyStanRealizacji") = "TAK" Then
                gvZamowienie.Columns(6).Visible = True
            Else
                gvZamowienie.Columns(6).Visible = False
            End If

            If HttpContext.Current.Session("CzyFaktury") = "TAK" Then
                gvZamowienie.Columns(12).Visible = True
            Else
                gvZamowienie.Columns(12).Visible = False
            End If

            'ceny
            If HttpContext.Current.Session("CzyCeny") = "NIE" Then ' jesli nie ma ceny
                ' Prices are hidden only when CzyCeny is exactly NIE, so a missing flag shows
                ' columns 8 to 10.
                gvZamowienie.Columns(8).Visible = False
                gvZamowienie.Columns(9).Visible = False
                gvZamowienie.Columns(10).Visible = False
                gvZamowienie.Columns(11).Visible = False
            Else
                gvZamowienie.Columns(8).Visible = True
                gvZamowienie.Columns(9).Visible = True
                gvZamowienie.Columns(10).Visible = True
                ' Column 11 needs both visible prices and CzyPokazywacRabat equal to TAK.
                If HttpContext.Current.Session("CzyPokazywacRabat") = "TAK" Then ' jesli ma rabat
                    gvZamowienie.Columns(11).Visible = True
                Else
                    gvZamowienie.Columns(11).Visible = False
                End If
            End If

            ' The same parameter 51 decides in RowCreated whether the description buttons are
            ' wired.
            If GlobalMod.Param(51) = "TAK" Then
                gvZamowienie.Columns(2).Visible = True
            Else
                gvZamowienie.Columns(2).Visible = False
            End If
        End If
    End Sub
#Region " właściwości"
    Private Property IdZamowienia() As String
        Get
            ' Prefers the ViewState copy and falls back to Session("id") when ViewState holds
            ' none. Both arms of IIf are evaluated, but only the chosen one is returned.
            IdZamowienia = IIf(ViewState("id") = Nothing, HttpContext.Current.Session("id"), ViewState("id"))
        End Get
        Set(value As String)
            ' The setter writes ViewState only and never touches the session.
            ViewState("id") = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Returns the order's line items. The string id goes into a Decimal parameter, so it is
    ''' converted when the command runs.
    ''' </summary>
    Protected Function OdczytZamowienia() As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim query As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectPozycjeZamUser", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim bazaParameter As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazaParameter.Value = bazamag
        cmd.Parameters.Add(bazaParameter)

        Dim idZamowieniaParameter As New SqlParameter("@id_zamowienia_mag", SqlDbType.Decimal, 16)
        idZamowieniaParameter.Value = IdZamowienia
        cmd.Parameters.Add(idZamowieniaParameter)

        query.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            ' Fill would open the connection itself; the explicit Open/Close pair, with the Open
            ' check in Finally, closes it even when Fill throws, and the exception still reaches
            ' the caller.
            conn.Open()
            query.Fill(dt)
        Finally
            query.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        OdczytZamowienia = dt

    End Function
    Protected Function OdczytZamowieniaInfo() As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim query As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectParamZamowienia", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim bazaParameter As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazaParameter.Value = bazamag
        cmd.Parameters.Add(bazaParameter)

        Dim idZamowieniaParameter As New SqlParameter("@id_zamowienia", SqlDbType.Decimal, 16)

        idZamowieniaParameter.Value = IdZamowienia
        cmd.Parameters.Add(idZamowieniaParameter)

        query.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            conn.Open()
            query.Fill(dt)
        Finally
            query.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        OdczytZamowieniaInfo = dt
    End Function
    Private Sub WczytajDane()

        Dim dt As DataTable = OdczytZamowieniaInfo()

        lData.Text = dt.Rows(0).Item("data")
        ' OrElse short-circuits, so a DBNull numer is never compared with an empty string.
        ' Example: numer DBNull or "" shows numer_mag; numer "Z/5" shows "Z/5".
        If IsDBNull(dt.Rows(0).Item("numer")) OrElse dt.Rows(0).Item("numer") = "" Then
            lNumer.Text = dt.Rows(0).Item("numer_mag")
        Else
            lNumer.Text = dt.Rows(0).Item("numer")
        End If
        ' Notes pass through ZawinTekst so their line breaks survive in HTML.
        lUwagi.Text = ZawinTekst(dt.Rows(0).Item("uwagi"))


        If HttpContext.Current.Session("CzyCeny") = "NIE" Then ' jesli nie ma ceny
            lWartoscTxt.Visible = False
            lWartosc.Visible = False
        Else
            lWartoscTxt.Visible = True
            lWartosc.Visible = True
            ' The gross value is shown in its default string form with a currency suffix.
            lWartosc.Text = dt.Rows(0).Item("wartosc_brutto") & " zł"
        End If


    End Sub
    ''' <summary>
    ''' Encodes first and replaces second, so the inserted &lt;br/&gt; tags are not escaped
    ''' themselves. Example: "a" &amp; NewLine &amp; "b&lt;" becomes "a&lt;br/&gt;b&amp;lt;". Only
    ''' the full Environment.NewLine sequence is replaced.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim cr As String = System.Environment.NewLine
        Dim cr2 As String = System.Web.HttpUtility.HtmlEncode(tekst).Replace(cr, "<br/>")
        Return cr2
    End Function

    ''' <summary>
    ''' Opis toggles a row's description panel and Zamknij closes it. Column 0, which holds the
    ''' arrow, is visible exactly while the handlers here have a panel open.
    ''' </summary>
    Private Sub gvZamowienie_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvZamowienie.RowCommand
        If e.CommandName = "Opis" Then
            ' The row index placed in CommandArgument by RowCreated.
            Dim index = Convert.ToInt32(e.CommandArgument)
            ' A visible column 0 means some row's panel is open; the loop finds it by its visible
            ' arrow.
            If gvZamowienie.Columns(0).Visible = True Then
                ' jesli jest polkolumna strzałka widoczna
                Dim strzalka As Image

                For Each item As GridViewRow In gvZamowienie.Rows
                    strzalka = CType(item.FindControl("imgStrzalka"), Image)
                    If strzalka.Visible Then ' to jest ten, który ma włączony opis - odszukaj go
                        ' Clicking the same row again closes its panel and hides column 0, which
                        ' makes the button a toggle.
                        If item.RowIndex = index Then ' ten sam wiersz 
                            Dim pOpis As Panel = CType(item.FindControl("pOpis"), Panel)
                            pOpis.Visible = False
                            strzalka.Visible = False
                            gvZamowienie.Columns(0).Visible = False
                        Else ' inny wiersz - zamknij poprzedni opis i włącz w innym
                            ' A different row: the old panel closes, column 0 stays visible and
                            ' the clicked row opens. Exit For stops the scan once the switch is
                            ' done.
                            strzalka.Visible = False
                            Dim pOpis As Panel = CType(item.FindControl("pOpis"), Panel)
                            pOpis.Visible = False

                            ZaladujpOpis(index)
                            Exit For
                        End If
                    End If
                Next
            Else           ' jesli nie ma wiersza 
                ' No panel is open, so the arrow column is shown before loading the clicked row.
                gvZamowienie.Columns(0).Visible = True
                ZaladujpOpis(index)
            End If

        ElseIf e.CommandName = "Zamknij" Then
            ' Closes only the given row's panel and arrow and hides column 0; that row is the one
            ' ZaladujpOpis opened.
            Dim rowIndex = Convert.ToInt32(e.CommandArgument)
            Dim pOpis As Panel = CType(gvZamowienie.Rows(rowIndex).FindControl("pOpis"), Panel)
            pOpis.Visible = False
            gvZamowienie.Columns(0).Visible = False
            Dim strzalka As Image = CType(gvZamowienie.Rows(rowIndex).FindControl("imgStrzalka"), Image)
            strzalka.Visible = False
        End If
    End Sub
    Private Sub ZaladujpOpis(ByVal rowIndex As Integer)
        ' The line id comes from the grid's data key, is converted to Integer and then widened to
        ' Decimal for OdczytajOpis.
        Dim id As Integer = Convert.ToInt32(gvZamowienie.DataKeys(rowIndex)("ID_POZYCJI_ZAMOWIENIA").ToString)

        Dim pOpis As Panel = CType(gvZamowienie.Rows(rowIndex).FindControl("pOpis"), Panel)
        ' Panel, arrow, description text and label are all taken from the same row found by
        ' rowIndex.
        pOpis.Visible = True
        pOpis.CssClass = "pOpis"
        Dim strzalka As Image = CType(gvZamowienie.Rows(rowIndex).FindControl("imgStrzalka"), Image)
        strzalka.Visible = True

        Dim tbOpis As TextBox = CType(gvZamowienie.Rows(rowIndex).FindControl("tbOpis"), TextBox)
        tbOpis.Text = OdczytajOpis(id)
        ' Focus goes to the description box so the opened text is ready for reading.
        tbOpis.Focus()

        Dim lOpis As Label = CType(gvZamowienie.Rows(rowIndex).FindControl("lOpis"), Label)
        ' The label repeats the text of cell 1 of that row.
        lOpis.Text = gvZamowienie.Rows(rowIndex).Cells(1).Text

    End Sub

    ''' <summary>
    ''' Returns the first field of the first row, or an empty string when the procedure returns no
    ''' rows.
    ''' </summary>
    Protected Function OdczytajOpis(ByVal idPozycji As Decimal) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectPozycjaZamowieniaOpis", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim idPozycjiParameter As New SqlParameter("@id_pozycji_zamowienia", SqlDbType.Decimal, 14)
        idPozycjiParameter.Value = idPozycji
        cmd.Parameters.Add(idPozycjiParameter)

        Dim bazaParameter As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazaParameter.Value = bazamag
        cmd.Parameters.Add(bazaParameter)

        Dim dt As New DataTable
        Dim query As New System.Data.SqlClient.SqlDataAdapter
        query.SelectCommand = cmd
        Try
            conn.Open()
            query.Fill(dt)
        Finally
            query.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If dt.Rows.Count > 0 Then
            OdczytajOpis = dt.Rows(0)(0).ToString
        Else : OdczytajOpis = ""
        End If
    End Function
    ''' <summary>
    ''' RowCreated fires both when binding and when rows are rebuilt from view state on postback, so
    ''' the button arguments are set again on every request.
    ''' </summary>
    Private Sub gvZamowienie_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvZamowienie.RowCreated

        ' przycisk opis
        If e.Row.RowType = DataControlRowType.DataRow Then
            If GlobalMod.Param(51) = "TAK" Then
                Dim ib As ImageButton = CType(e.Row.FindControl("bOpis"), ImageButton)
                ' Stores the row index so RowCommand can map the click back to its row and data
                ' key.
                ib.CommandArgument = e.Row.RowIndex

                Dim ibZamknij As ImageButton = CType(e.Row.FindControl("ibZamknij"), ImageButton)
                ibZamknij.CommandArgument = e.Row.RowIndex

                ' The button is shown only when the row's JEST_OPIS value, read through
                ' GlobalMod.Klucze, is above zero.
                If GlobalMod.Klucze(gvZamowienie, e.Row)("JEST_OPIS") > 0 Then ' czy jest opis
                    ib.Visible = True
                    ib.ImageUrl = "~/Obrazki/opis_pozycji_jest.gif"
                    ib.ToolTip = "Pokaż opis pozycji"
                Else
                    ib.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads one parameter through an output parameter after ExecuteNonQuery; a DBNull result
    ''' becomes an empty string.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectParametr", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim idParametrParameter As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        idParametrParameter.Value = parametr
        cmd.Parameters.Add(idParametrParameter)

        Dim wartoscParametrParameter As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        wartoscParametrParameter.Direction = System.Data.ParameterDirection.Output
        cmd.Parameters.Add(wartoscParametrParameter)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If IsDBNull(wartoscParametrParameter.Value) Then
            OdczytParametru = ""
        Else
            OdczytParametru = CType(wartoscParametrParameter.Value, String)
        End If
    End Function

    ''' <summary>
    ''' Takes no parameters; Page_Load uses the row count and field 3 of the rows to set up columns
    ''' 3 and 4.
    ''' </summary>
    Private Function OdczytPolListy() As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectPolaListyArtkulow", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim query As New SqlDataAdapter
        query.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            conn.Open()
            query.Fill(dt)
        Finally
            query.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        OdczytPolListy = dt
    End Function
    ''' <summary>
    ''' Copies the order's items into the cart and goes to the cart page, or shows a message when
    ''' the procedure returns 0.
    ''' </summary>
    Private Sub lbKopiuj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbKopiuj.Click
        ' A missing session value converts to 0, which means there is no cart yet.
        Dim idKoszyka As Decimal = HttpContext.Current.Session("idKoszyka")
        ' A sent order ends the shop session, so the copy opens a new one as the catalogue's add does.
        If HttpContext.Current.Session("idSesji") = "" Then HttpContext.Current.Session.Add("idSesji", CType(Master, Main).ZapiszSesje(HttpContext.Current.Session("idUzytkownika"), HttpContext.Current.Session("IP")))
        ' Without a cart, the id returned by the copy becomes the session's cart. With a cart, the
        ' items go into it and only a zero result matters.
        If idKoszyka = 0 Then
            Dim id_koszyka As Decimal = SqlKopiujPozycje()
            If id_koszyka > 0 Then
                HttpContext.Current.Session.Add("idKoszyka", id_koszyka)
                HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx")
            Else
                lInfo.CssClass = "obszKomWazne"
                lInfo.Text = "Tego zamówienia nie można skopiowac, gdyż pochodzi z innego magazynu niż aktualnie wybrany"
            End If
        Else
            Dim id_koszyka As Decimal = SqlKopiujPozycje()
            If id_koszyka = 0 Then
                lInfo.CssClass = "obszKomWazne"
                lInfo.Text = "Tego zamówienia nie można skopiowac, gdyż pochodzi z innego magazynu niż aktualnie wybrany"
            Else
                HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the cart id from the output parameter, or 0 when it comes back DBNull; the click
    ''' handler treats 0 as a refused copy.
    ''' </summary>
    Protected Function SqlKopiujPozycje() As Decimal
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_KopiujZamowienieNaKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim idUzytkownikaParameter As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        idUzytkownikaParameter.Value = HttpContext.Current.Session("IdUzytkownika")
        cmd.Parameters.Add(idUzytkownikaParameter)

        Dim idSesjiParameter As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesjiParameter.Value = HttpContext.Current.Session("IdSesji")
        cmd.Parameters.Add(idSesjiParameter)

        Dim idZamowieniaParameter As New SqlParameter("@id_zamowienia_mag", SqlDbType.Decimal, 12)
        idZamowieniaParameter.Value = IdZamowienia
        cmd.Parameters.Add(idZamowieniaParameter)

        Dim idMagazynuParameter As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        idMagazynuParameter.Value = HttpContext.Current.Session("Magazyn")
        cmd.Parameters.Add(idMagazynuParameter)

        Dim bazaParameter As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazaParameter.Value = bazamag
        cmd.Parameters.Add(bazaParameter)

        Dim czyPromoParameter As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing CzyPromo is sent as an empty string instead of DBNull.
        czyPromoParameter.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        cmd.Parameters.Add(czyPromoParameter)

        Dim czyGrupyCenParameter As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        ' Any value other than TAK, including a missing one, is sent as NIE.
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            czyGrupyCenParameter.Value = "TAK"
        Else
            czyGrupyCenParameter.Value = "NIE"
        End If
        cmd.Parameters.Add(czyGrupyCenParameter)

        Dim IdKlientaParameter As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A user id of 0 sends client 0 and a discount of 0 in place of the session values.
        If HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            IdKlientaParameter.Value = HttpContext.Current.Session("IdKlienta")
        Else
            IdKlientaParameter.Value = 0
        End If
        cmd.Parameters.Add(IdKlientaParameter)

        Dim RabatParameter As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        If HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            RabatParameter.Value = HttpContext.Current.Session("RabatKontr")
        Else
            RabatParameter.Value = 0
        End If
        cmd.Parameters.Add(RabatParameter)

        Dim idKoszykaParameter As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        idKoszykaParameter.Direction = System.Data.ParameterDirection.Output
        cmd.Parameters.Add(idKoszykaParameter)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If Not IsDBNull(idKoszykaParameter.Value) Then
            SqlKopiujPozycje = CType(idKoszykaParameter.Value, Decimal)
        Else
            SqlKopiujPozycje = 0
        End If
    End Function
 
End Class
