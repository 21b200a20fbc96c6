' Lists shop orders in a GridView, either those placed by the logged-in user or, when the session
' allows it, those placed by every user of that user's client company. Stored procedures fill a
' DataTable, and every postback reads it again. The table is then wrapped in a DataView that
' filters by order number and day range and sorts by the column and direction kept in ViewState.
' Row buttons either open a preview page through session "id" or copy an order into the basket
' through another procedure and then redirect there. Session flags set elsewhere choose the
' procedure and the visible columns.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.SqlClient
Imports System.Reflection


Partial Public Class zamowienia
    Inherits System.Web.UI.Page

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "dbuser"
    Dim haslo As String = "<password>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    Dim param48 As String = GlobalMod.Param(48)

    Private Sub zamowienia_Init(sender As Object, e As EventArgs) Handles Me.Init
        Page.Header.Title = GlobalMod.Param(22) & " - lista zamówień" 'Pobiera parametr 22 opisujący sklep
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' An expired session has lost the user values read below. Redirect ends the request, so
        ' none of the code after it runs.
        If HttpContext.Current.Session.IsNewSession Then 'sprawdza czy przekroczony
            Dim strScript As String = "~/Info/info.aspx?id=28"
            HttpContext.Current.Response.Redirect(strScript)
        End If
        ' The grid is bound here only on the first request. On postbacks the paging, sorting and
        ' filter handlers rebind it. The default sort, DATA descending, is stored so that the
        ' header arrow and later paging use it, but this first bind shows rows in the order the
        ' procedure returns them.
        If Not IsPostBack Then
            GridViewSortDirection = "DESC"
            GridViewSortExpression = "DATA"
            ' A session with no positive user id leaves the grid unbound.
            If HttpContext.Current.Session("idUzytkownika") > 0 Then
                If HttpContext.Current.Session("CzyWszystkieZamowienia") = "TAK" Then
                    'Pobiera zamówienia złożone przez wszystkich użytkowników firmy danego klienta
                    lZamtxt.Text = "Lista zamówień złożonych przez wszystkich użytkowników Twojej firmy"
                    ' Column 8 is shown only in the company-wide list.
                    gvZamowienia.Columns(8).Visible = True
                    If param48 = "TAK" Then
                        gvZamowienia.Columns(2).Visible = True
                    Else
                        gvZamowienia.Columns(2).Visible = False
                    End If
                    gvZamowienia.DataSource = OdczytZamowienKlienta()
                    ' The page size is taken from ilWierszyZestUsr in both branches.
                    gvZamowienia.PageSize = ilWierszyZestUsr
                    gvZamowienia.DataBind()
                Else
                    lZamtxt.Text = "Lista zamówień złożonych przez Ciebie "
                    gvZamowienia.Columns(8).Visible = False

                    gvZamowienia.DataSource = OdczytZamowien()
                    gvZamowienia.PageSize = ilWierszyZestUsr
                    gvZamowienia.DataBind()
                End If
            End If

            'Przy symnowych widzialnosciach
            If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                gvZamowienia.Columns(5).Visible = False
                gvZamowienia.Columns(6).Visible = False
            Else
                gvZamowienia.Columns(5).Visible = True
                gvZamowienia.Columns(6).Visible = True
            End If
            'Przy symnowych widzialnosciach
            If HttpContext.Current.Session("CzyStanRealizacji") = "TAK" Then
                gvZamowienia.Columns(7).Visible = True
            Else
                gvZamowienia.Columns(7).Visible = False
            End If

        End If
    End Sub

#Region "Wczytanie listy zamówień"

    ''' <summary>
    ''' Runs SH_SelectZamowieniaUser for the session user and returns the rows in a new table. The
    ''' table's numer, NUMER_MAG, data_n and DATA columns are what the filters and sorting below
    ''' refer to.
    ''' </summary>
    Private Function OdczytZamowien() As DataTable
        Dim cn As SqlConnection = Conn
        Dim cmd As SqlCommand
        Dim da As New SqlDataAdapter
        Dim dt As DataTable = Nothing

        cmd = New SqlCommand("SH_SelectZamowieniaUser", cn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim para1 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        para1.Value = bazamag
        cmd.Parameters.Add(para1)

        Dim para2 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        para2.Value = HttpContext.Current.Session("idUzytkownika")
        cmd.Parameters.Add(para2)

        da.SelectCommand = cmd
        ' The table is created before Try, so the Finally block can count its rows even when Fill
        ' throws. The exception still propagates afterwards.
        dt = New DataTable
        Try
            cn.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            ' This message is written in Finally, so it appears even when the read failed and left
            ' the table empty.
            If dt.Rows.Count = 0 Then
                lInfo.CssClass = "obszKomNeutral"
                lInfo.Text = "Brak zamówień."
            Else
                lInfo.Text = ""
            End If
        End Try
        ' Shows the unfiltered row count. SortDataTable and OdswiezZawartosc overwrite it with the
        ' filtered count.
        lCount.Text = dt.Rows.Count
        Return dt
    End Function

    ''' <summary>
    ''' Same flow as OdczytZamowien, but it selects by the session client id and passes param48 to
    ''' the procedure.
    ''' </summary>
    Private Function OdczytZamowienKlienta() As DataTable
        Dim cn As SqlConnection = Conn
        Dim cmd As SqlCommand
        Dim da As New SqlDataAdapter
        Dim dt As DataTable = Nothing

        cmd = New SqlCommand("SH_SelectZamowieniaKlient", cn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim para1 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        para1.Value = bazamag
        cmd.Parameters.Add(para1)

        Dim para4 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        para4.Value = HttpContext.Current.Session("idKlienta")
        cmd.Parameters.Add(para4)

        Dim para3 As New SqlParameter("@czy_zamowienia_mag", SqlDbType.VarChar, 50)
        para3.Value = param48
        cmd.Parameters.Add(para3)

        da.SelectCommand = cmd
        dt = New DataTable
        Try
            cn.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            If dt.Rows.Count = 0 Then
                lInfo.CssClass = "obszKomNeutral"
                lInfo.Text = "Brak zamówień."
            Else
                lInfo.Text = ""
            End If
        End Try
        lCount.Text = dt.Rows.Count
        Return dt
    End Function

    ''' <summary>
    ''' Reads one parameter value through the output parameter of SH_SelectParametr. A database NULL
    ''' comes back as an empty string.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim cn As SqlConnection = Conn
        Dim cmd As SqlCommand
        Dim retval As String
        cmd = New SqlCommand("SH_SelectParametr", cn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim para1 As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        para1.Value = parametr
        cmd.Parameters.Add(para1)

        Dim para2 As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        para2.Direction = ParameterDirection.Output
        cmd.Parameters.Add(para2)

        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        If IsDBNull(para2.Value) Then
            retval = ""
        Else
            retval = para2.Value
        End If
        Return retval
    End Function

    ''' <summary>
    ''' CommandArgument holds the row index that gvZamowienia_RowCreated wrote into each button.
    ''' That index picks the order id out of DataKeys for the current grid page.
    ''' </summary>
    Private Sub gvUzytkownicy_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvZamowienia.RowCommand
        If e.CommandName = "Podglad" Then
            Dim inx As Integer = Convert.ToInt32(e.CommandArgument)
            Dim rowKlient As GridViewRow = gvZamowienia.Rows(inx)

            Dim myId As Integer = Convert.ToInt32(gvZamowienia.DataKeys(inx).Value)
            ' The preview page is given the order id through session "id", not through the query
            ' string.
            HttpContext.Current.Session.Add("id", myId)

            Dim strScript As String = "~/podgladzam.aspx"
            HttpContext.Current.Response.Redirect(strScript)

        ElseIf e.CommandName = "Kopiuj" Then
            ' A missing session basket converts to 0, which the branch below treats as having no
            ' basket yet.
            Dim idKoszyka As Decimal = HttpContext.Current.Session("idKoszyka")
            Dim inx As Integer = Convert.ToInt32(e.CommandArgument)
            Dim rowKlient As GridViewRow = gvZamowienia.Rows(inx)

            Dim myId As Integer = Convert.ToInt32(gvZamowienia.DataKeys(inx).Value)
            ' A sent order ends the shop session, so the copy opens a new one as the catalogue's add does.
            If HttpContext.Current.Session("idSesji") = "" Then HttpContext.Current.Session.Add("idSesji", CType(Master, Main).ZapiszSesje(HttpContext.Current.Session("idUzytkownika"), HttpContext.Current.Session("IP")))
            ' With no basket, a positive id returned by the copy becomes the session basket before
            ' the redirect. A returned 0 means the procedure gave no basket id, and the page
            ' reports it as an order from a different warehouse.
            If idKoszyka = 0 Then
                Dim idKos As Decimal = SqlKopiujPozycje(myId)
                If idKos > 0 Then
                    HttpContext.Current.Session.Add("idKoszyka", idKos)
                    Dim strScript As String = "~/Koszyk/koszyk.aspx"
                    HttpContext.Current.Response.Redirect(strScript)
                Else
                    lInfo.CssClass = "obszKomWazne"
                    lInfo.Text = "Tego zamówienia nie można skopiowac, gdyż pochodzi z innego magazynu niż aktualnie wybrany"
                End If
            Else
                ' With an existing basket, the returned id is only checked for 0. The session
                ' basket id is left as it was.
                Dim idKo As Decimal = SqlKopiujPozycje(myId)
                If idKo = 0 Then
                    lInfo.CssClass = "obszKomWazne"
                    lInfo.Text = "Tego zamówienia nie można skopiowac, gdyż pochodzi z innego magazynu niż aktualnie wybrany"
                Else
                    Dim strScript As String = "~/Koszyk/koszyk.aspx"
                    HttpContext.Current.Response.Redirect(strScript)
                End If
            End If
        ElseIf e.CommandName = "Wyslij" Then
        End If

    End Sub

    ''' <summary>
    ''' Returns the floating-point remainder using VB Mod. For example, Modd(7.5, 2) gives 1.5.
    ''' </summary>
    Private Function Modd(ByVal number1 As Double, ByVal number2 As Double) As Double

        Dim number11 As Double, number22 As Double

        number11 = number1
        number22 = number2

        Modd = number11 Mod number22

    End Function

    ''' <summary>
    ''' Runs for every row the grid creates, including rows rebuilt from view state on postback. The
    ''' row's STAN_REALIZ value is read from its data keys through GlobalMod.Klucze.
    ''' </summary>
    Protected Sub gvZamowienia_RowCreated(sender As Object, e As GridViewRowEventArgs) Handles gvZamowienia.RowCreated
        If e.Row.RowType = DataControlRowType.DataRow Then

            ' Cancelled orders show their numbers as plain labels and lose the preview and copy
            ' buttons, so these rows cannot raise any row command.
            If GlobalMod.Klucze(gvZamowienia, e.Row).Item("STAN_REALIZ") = "anulowane" Then

                Dim ln As LinkButton = e.Row.FindControl("lbNumer")
                ln.Visible = False
                Dim lm As LinkButton = e.Row.FindControl("lbNumerMag")
                lm.Visible = False
                Dim l As Label = e.Row.FindControl("lNumerMag")
                l.Visible = True
                Dim lNum As Label = e.Row.FindControl("lNumer")
                lNum.Visible = True
                Dim imgZam As ImageButton = e.Row.FindControl("bPodglad")
                imgZam.Visible = False
                Dim imgKop As ImageButton = e.Row.FindControl("ibKopiuj")
                imgKop.Visible = False
            Else
                ' For active orders the labels are hidden and each command control carries the row
                ' index, which gvUzytkownicy_RowCommand uses to find the order id.
                Dim lm As Label = e.Row.FindControl("lNumerMag")
                lm.Visible = False
                Dim l As Label = e.Row.FindControl("lNumer")
                l.Visible = False

                e.Row.Cells(1).ToolTip = "Zawartość zamówienia"
                ' The warehouse-number link in column 2 gets a command argument only when that
                ' column is in use.
                If param48 = "TAK" Then
                    e.Row.Cells(2).ToolTip = "Zawartość zamówienia"
                    Dim lm2 As LinkButton = e.Row.FindControl("lbNumerMag")
                    lm2.CommandArgument = e.Row.RowIndex
                End If
                Dim ln As LinkButton = e.Row.FindControl("lbNumer")
                ln.CommandArgument = e.Row.RowIndex
                Dim imgZam As ImageButton = e.Row.FindControl("bPodglad")
                imgZam.CommandArgument = e.Row.RowIndex
                imgZam.Attributes("onmouseover") = "window.document.body.style.cursor = 'pointer';"
                imgZam.Attributes("onmouseout") = "window.document.body.style.cursor = 'default';"
                Dim imgKop As ImageButton = e.Row.FindControl("ibKopiuj")
                imgKop.CommandArgument = e.Row.RowIndex
            End If
        ElseIf e.Row.RowType = DataControlRowType.Header Then

            ' In header cells the first child control is treated as the sort link. The arrow image
            ' and a space go in front of it only for the column whose sort argument equals the
            ' stored sort expression. For example, a stored ASC shows sort_g.gif.
            For Each cell As TableCell In e.Row.Cells
                If cell.HasControls Then
                    Dim myLinkButton As LinkButton = DirectCast(cell.Controls(0), LinkButton)
                    If (myLinkButton IsNot Nothing) Then
                        Dim sortImage As New Image()
                        If GridViewSortDirection = "ASC" Then
                            sortImage.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf GridViewSortDirection = "DESC" Then
                            sortImage.ImageUrl = "~/Obrazki/sort_d.gif"
                        End If
                        If GridViewSortExpression = myLinkButton.CommandArgument Then
                            cell.Controls.AddAt(0, New LiteralControl(" "))
                            cell.Controls.AddAt(0, sortImage)
                        End If
                    End If
                End If
            Next


        End If

    End Sub

    ''' <summary>
    ''' Backed by ViewState so the direction survives postbacks. An unset value reads as "ASC".
    ''' </summary>
    Private Property GridViewSortDirection() As String
        Get
            Return IIf(ViewState("SortDirection") = Nothing, "ASC", ViewState("SortDirection"))
        End Get
        Set(value As String)
            ViewState("SortDirection") = value
        End Set
    End Property

    ''' <summary>
    ''' An unset value reads as empty, and SortDataTable then applies no sort at all.
    ''' </summary>
    Private Property GridViewSortExpression() As String
        Get
            Return IIf(ViewState("SortExpression") = Nothing, String.Empty, ViewState("SortExpression"))
        End Get
        Set(value As String)
            ViewState("SortExpression") = value
        End Set
    End Property

    ''' <summary>
    ''' Flips the stored direction and returns the new value, so ASC becomes DESC and DESC becomes
    ''' ASC. Any other stored value is returned unchanged.
    ''' </summary>
    Private Function GetSortDirection() As String
        Select Case (GridViewSortDirection)
            Case "ASC"
                GridViewSortDirection = "DESC"
            Case "DESC"
                GridViewSortDirection = "ASC"
        End Select

        Return GridViewSortDirection
    End Function

    ''' <summary>
    ''' Paging reads the data again and reapplies the current filters and sort. Passing True keeps
    ''' the stored direction instead of flipping it.
    ''' </summary>
    Protected Sub gvZamowienia_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs)
        If HttpContext.Current.Session("CzyWszystkieZamowienia") = "TAK" Then
            gvZamowienia.DataSource = Me.SortDataTable(OdczytZamowienKlienta(), True)
            gvZamowienia.PageIndex = e.NewPageIndex
            gvZamowienia.DataBind()
        Else
            gvZamowienia.DataSource = Me.SortDataTable(OdczytZamowien(), True)
            gvZamowienia.PageIndex = e.NewPageIndex
            gvZamowienia.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Filters apply only while cpeFiltrNumeru's client state is "false". The number text goes
    ''' through Uzytkownicy.EscapeLike before being put into the LIKE pattern. When
    ''' GridViewSortExpression is empty, the sort branch is skipped and only the filters run.
    ''' </summary>
    Protected Function SortDataTable(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView
        If Not dt Is Nothing Then
            Dim filtr As String
            Dim numerZam As String = Uzytkownicy.EscapeLike(tbNumerZam.Text)
            If param48 = "TAK" Then
                filtr = "(numer LIKE '%" + numerZam + "%' OR NUMER_MAG LIKE '%" + numerZam + "%')"
            Else
                filtr = "numer LIKE '%" + numerZam + "%'"
            End If
            'TWORZENIE WIDOKU
            Dim dataView = New DataView(dt)
            If GridViewSortExpression <> String.Empty Then 'Sortowanie

                Dim sortingDirection As String = String.Empty
                ' Sorting events pass False, so the direction flips here. Paging passes True, so
                ' the stored direction is kept.
                If isPageIndexChanging Then

                    sortingDirection = GridViewSortDirection

                Else
                    sortingDirection = GetSortDirection() 'Zmiana kierunku sortowania
                End If
                'SZUKANIE WG DATY
                Dim kryt As String = ""
                ' When either date is invalid, DatyPoprawne writes the error label, the date
                ' filter is skipped and the ElseIf below still applies the number filter.
                If cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim() <> "" Or tbData2.Text.Trim() <> "") AndAlso DatyPoprawne() Then

                    Dim d0 As DateTime = CDate("1800.12.28")
                    Dim d11 As DateTime
                    If tbData1.Text.Trim() = "" Then
                        d11 = CDate("1800.12.28")
                    Else
                        d11 = CDate(tbData1.Text.Trim())
                    End If

                    Dim d22 As DateTime
                    If tbData2.Text.Trim() = "" Then
                        d22 = DateTime.Today
                        d22 = d22
                    Else
                        d22 = CDate(tbData2.Text.Trim())
                    End If

                    Dim x1 As Integer
                    Dim x2 As Integer
                    ' Both ends are turned into day counts from the same base date d0. An empty
                    ' start uses d0 itself, giving 0, and an empty end uses today. Reversed ends
                    ' are swapped.
                    x1 = DateDiff(DateInterval.Day, d0, d11)
                    x2 = DateDiff(DateInterval.Day, d0, d22)

                    If x1 > x2 Then
                        Dim x As Integer
                        x = x2
                        x2 = x1
                        x1 = x
                    End If

                    If cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim() <> "" Then
                        ' The strict bounds make the range inclusive. For example, x1 = 100 and x2
                        ' = 105 give "data_n > 99 AND data_n < 106", which keeps data_n values 100
                        ' through 105.
                        dataView.RowFilter = "data_n > " + CStr(x1 - 1) + " AND data_n < " + CStr(x2 + 1) + " AND " + filtr
                    Else
                        dataView.RowFilter = "data_n > " + CStr(x1 - 1) + " AND data_n < " + CStr(x2 + 1)
                    End If

                ElseIf cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim() <> "" Then '****ustawienie filtru
                    dataView.RowFilter = filtr
                End If

                ' Produces a sort string such as "DATA DESC".
                dataView.Sort = Me.GridViewSortExpression.ToString() + " " + sortingDirection

            Else

                'SZUKANIE WG DATY
                Dim kryt As String = ""
                ' Without a sort expression, the date range applies here when either date is
                ' filled in.
                If cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim() <> "" Or tbData2.Text.Trim() <> "") AndAlso DatyPoprawne() Then

                    Dim d0 As DateTime = CDate("1800.12.28")
                    Dim d11 As DateTime
                    If tbData1.Text.Trim() = "" Then
                        d11 = CDate("1800.12.28")
                    Else
                        d11 = CDate(tbData1.Text.Trim())
                    End If

                    Dim d22 As DateTime
                    If tbData2.Text.Trim() = "" Then
                        d22 = DateTime.Today
                        d22 = d22
                    Else
                        d22 = CDate(tbData2.Text.Trim())
                    End If

                    Dim x1 As Integer
                    Dim x2 As Integer
                    x1 = DateDiff(DateInterval.Day, d0, d11)
                    x2 = DateDiff(DateInterval.Day, d0, d22)

                    If x1 > x2 Then
                        Dim x As Integer
                        x = x2
                        x2 = x1
                        x1 = x
                    End If

                    If cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim() <> "" Then
                        dataView.RowFilter = "data_n > " + CStr(x1 - 1) + " AND data_n < " + CStr(x2 + 1) + " AND " + filtr
                    Else
                        dataView.RowFilter = "data_n > " + CStr(x1 - 1) + " AND data_n < " + CStr(x2 + 1)
                    End If

                ElseIf cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim() <> "" Then '****ustawienie filtru
                    dataView.RowFilter = filtr
                End If
            End If
            ' Shows the count after filtering, replacing the total set by the read function.
            lCount.Text = dataView.Count
            Return dataView
        Else
            lCount.Text = "0"
            Return New DataView()
        End If
    End Function

    ''' <summary>
    ''' Clicking the same column leaves the direction alone here, and SortDataTable then flips it,
    ''' so ASC becomes DESC. Clicking a new column flips it here and again in SortDataTable. For
    ''' example, a stored ASC becomes DESC and then ASC again, so a new column keeps the previous
    ''' direction.
    ''' </summary>
    Protected Sub gvZamowienia_Sorting(sender As Object, e As GridViewSortEventArgs)
        If GridViewSortExpression = e.SortExpression Then

        Else
            GridViewSortDirection = GetSortDirection()
        End If
        GridViewSortExpression = e.SortExpression

        Dim pageIndex As Integer = gvZamowienia.PageIndex
        Dim sortedView As New DataView()
        If HttpContext.Current.Session("CzyWszystkieZamowienia") = "TAK" Then
            sortedView = Me.SortDataTable(OdczytZamowienKlienta(), False)
        Else
            sortedView = Me.SortDataTable(OdczytZamowien(), False)
        End If
        gvZamowienia.DataSource = sortedView
        gvZamowienia.DataBind()
        ' The page index is assigned after binding. The rebind itself uses whatever index the grid
        ' already had.
        gvZamowienia.PageIndex = pageIndex
    End Sub

    ''' <summary>
    ''' Clearing the sort expression makes the filtered list come out in table order. The date
    ''' filter is requested only when the filter panel state is "false" and at least one date is
    ''' filled in.
    ''' </summary>
    Protected Sub bFiltruj_Click(sender As Object, e As EventArgs) Handles bFiltruj.Click
        lBladDaty.Text = ""
        GridViewSortExpression = ""
        If cpeFiltrNumeru.ClientState = "false" Then
            If tbData1.Text.Trim() <> "" Or tbData2.Text.Trim() <> "" Then
                OdswiezZawartosc(True)
            Else
                OdswiezZawartosc(False)
            End If
        Else
            OdswiezZawartosc(False)
        End If
    End Sub

    ''' <summary>
    ''' Reads the orders again and binds a filtered view without sorting. This path validates each
    ''' date itself and exits before binding on bad input, which leaves the grid as it was.
    ''' </summary>
    Protected Sub OdswiezZawartosc(filtrDat As Boolean)
        Dim ewentualnaData2 As DateTime
        Dim dataview As DataView
        If HttpContext.Current.Session("CzyWszystkieZamowienia") = "TAK" Then
            dataview = New DataView(OdczytZamowienKlienta())
        Else
            dataview = New DataView(OdczytZamowien())
        End If

        Dim filtr As String
        Dim numerZam As String = Uzytkownicy.EscapeLike(tbNumerZam.Text)
        If param48 = "TAK" Then
            filtr = "(numer LIKE '%" + numerZam + "%' OR NUMER_MAG LIKE '%" + numerZam + "%')"
        Else
            filtr = "numer LIKE '%" + numerZam + "%'"
        End If

        'SZUKANIE WG DATY
        Dim kryt As String = ""

        If filtrDat = True Then

            Dim d0 As DateTime = CDate("1800.12.28")
            Dim d11 As DateTime
            If tbData1.Text.Trim() = "" Then
                d11 = CDate("1800.12.28")
            Else
                If Not IsDate(tbData1.Text.Trim()) Then
                    lBladDaty.Text = "Błędny format daty. (rrrr.MM.dd)"
                    Exit Sub
                Else
                    d11 = CDate(tbData1.Text.Trim())
                End If
            End If

            Dim d22 As DateTime
            If tbData2.Text.Trim() = "" Then
                d22 = DateTime.Today
                ewentualnaData2 = d22
            Else
                If Not IsDate(tbData2.Text.Trim()) Then
                    lBladDaty.Text = "Błędny format daty. (rrrr.MM.dd)"
                    Exit Sub
                End If
                d22 = CDate(tbData2.Text.Trim())
            End If

            Dim x1 As Integer
            Dim x2 As Integer
            x1 = DateDiff(DateInterval.Day, d0, d11)
            x2 = DateDiff(DateInterval.Day, d0, d22)

            ' Reversed ends are swapped, so a start date later than the end date still gives a
            ' valid inclusive range.
            If x1 > x2 Then
                Dim x As Integer
                x = x2
                x2 = x1
                x1 = x
            End If

            If cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim() <> "" Then
                dataview.RowFilter = "data_n > " + CStr(x1 - 1) + " AND data_n < " + CStr(x2 + 1) + " AND " + filtr
            Else
                dataview.RowFilter = "data_n > " + CStr(x1 - 1) + " AND data_n < " + CStr(x2 + 1)
            End If

        ElseIf cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim() <> "" Then '****ustawienie filtru
            dataview.RowFilter = filtr
        End If

        lCount.Text = dataview.Count
        gvZamowienia.DataSource = dataview
        gvZamowienia.DataBind()
        ' This overrides the message from the read function when the filters exclude every row.
        If gvZamowienia.Rows.Count < 1 Then
            lInfo.CssClass = "obszKomNeutral"
            lInfo.Text = "Brak zamówień spełniających wybrane kryteria"
        End If
    End Sub

    ''' <summary>
    ''' Both date boxes are emptied first, so the check below always calls OdswiezZawartosc(False).
    ''' With the number box also empty, no filter is set and the whole list comes back unsorted.
    ''' </summary>
    Private Sub bResetuj_Click(sender As Object, e As EventArgs) Handles bResetuj.Click
        tbData1.Text = ""
        tbData2.Text = ""
        tbNumerZam.Text = ""
        lBladDaty.Text = ""

        GridViewSortExpression = ""

        If cpeFiltrNumeru.ClientState = "false" Then
            If tbData1.Text.Trim() <> "" Or tbData2.Text.Trim() <> "" Then
                OdswiezZawartosc(True)
            Else
                OdswiezZawartosc(False)
            End If
        Else
            OdswiezZawartosc(False)
        End If
    End Sub

    ''' <summary>
    ''' Copies an order's lines into the basket through SH_KopiujZamowienieNaKoszyk and returns the
    ''' basket id from the output parameter, or 0 when the procedure leaves it NULL. ASP.NET session
    ''' keys ignore case, so "IdUzytkownika" here reads the same value as "idUzytkownika".
    ''' </summary>
    Protected Function SqlKopiujPozycje(ByVal idZamowienia As Decimal) As Decimal
        Dim cn As SqlConnection = Conn
        Dim cmd As SqlCommand

        cmd = New SqlCommand("SH_KopiujZamowienieNaKoszyk", cn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim para6 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        para6.Value = HttpContext.Current.Session("IdUzytkownika")
        cmd.Parameters.Add(para6)

        Dim para5 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        para5.Value = HttpContext.Current.Session("IdSesji")
        cmd.Parameters.Add(para5)

        Dim para4 As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        para4.Value = HttpContext.Current.Session("Magazyn")
        cmd.Parameters.Add(para4)

        Dim para8 As New SqlParameter("@id_zamowienia_mag", SqlDbType.Decimal, 12)
        para8.Value = idZamowienia
        cmd.Parameters.Add(para8)

        Dim para1 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        para1.Value = bazamag
        cmd.Parameters.Add(para1)

        Dim para2 As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing promotion flag is sent as an empty string instead of NULL.
        para2.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        cmd.Parameters.Add(para2)

        Dim para7 As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            para7.Value = "TAK"
        Else
            para7.Value = "NIE"
        End If
        cmd.Parameters.Add(para7)

        Dim para3 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' A session with user id 0 sends 0 for both the client id and the client discount.
        If HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            para3.Value = HttpContext.Current.Session("IdKlienta")
        Else
            para3.Value = 0
        End If
        cmd.Parameters.Add(para3)

        Dim para9 As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        If HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            para9.Value = HttpContext.Current.Session("RabatKontr")
        Else
            para9.Value = 0
        End If
        cmd.Parameters.Add(para9)

        Dim para As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        para.Direction = ParameterDirection.Output
        cmd.Parameters.Add(para)

        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

        If Not IsDBNull(para.Value) Then
            Return CDec(para.Value)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns True when each date box is either empty or accepted by IsDate. On failure it writes
    ''' the date-format message to lBladDaty, which SortDataTable relies on when it skips the date
    ''' filter.
    ''' </summary>
    Private Function DatyPoprawne() As Boolean
        If (tbData1.Text.Trim() <> "" AndAlso Not IsDate(tbData1.Text.Trim())) OrElse (tbData2.Text.Trim() <> "" AndAlso Not IsDate(tbData2.Text.Trim())) Then
            lBladDaty.Text = "Błędny format daty. (rrrr.MM.dd)"
            Return False
        End If
        Return True
    End Function

#End Region

End Class
