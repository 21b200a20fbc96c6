' Shows the signed-in customer's invoices in a paged, sortable GridView, with optional date-range
' and number filters and a per-row panel of payments. Invoice rows are fetched again from
' SH_SelectFakturyKlient on every bind: first load, paging, sorting and filtering. They are then
' narrowed by a DataView RowFilter and Sort, not in SQL. The sort column and direction live in
' ViewState behind two properties that GetSortDirection flips, and RowCreated reads them to draw
' the header arrow. Row buttons carry their row index as CommandArgument, which RowCommand maps
' back to the DataKeys id to open a preview page or load payments. Session values decide whether
' the list is shown and which money and loyalty columns appear.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class faktury
    Inherits System.Web.UI.Page

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "dbuser"
    Dim haslo As String = "<password>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")


    Private Sub faktury_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        Me.Page.Header.Title = GlobalMod.Param(22) & " - lista faktur"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Response.Redirect ends the response by default, so a new session never reaches the
        ' binding code below.
        If Web.HttpContext.Current.Session.IsNewSession Then
            Web.HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If

        ' Only the first request binds here; postbacks rebind in the event handlers. When
        ' idUzytkownika is not positive, nothing is bound and the grid stays empty.
        If Not Page.IsPostBack Then
            If Web.HttpContext.Current.Session("idUzytkownika") > 0 Then
                If Web.HttpContext.Current.Session("CzyRozrachunki") = "TAK" Then
                    'kwota do zaplaty, zaplacono, pozostalo, dni, zaplata, splac
                    gvFaktury.Columns(5).Visible = True
                    gvFaktury.Columns(6).Visible = True
                    gvFaktury.Columns(7).Visible = True
                    gvFaktury.Columns(8).Visible = True
                    gvFaktury.Columns(9).Visible = True
                    gvFaktury.Columns(10).Visible = True
                Else
                    'kwota do zaplaty, zaplacono, pozostalo, dni, zaplata, splac
                    gvFaktury.Columns(5).Visible = False
                    gvFaktury.Columns(6).Visible = False
                    gvFaktury.Columns(7).Visible = False
                    gvFaktury.Columns(8).Visible = False
                    gvFaktury.Columns(9).Visible = False
                    gvFaktury.Columns(10).Visible = False
                End If
                ' Column 11 follows the CzyProgLojal flag, independently of the six settlement
                ' columns above.
                If Web.HttpContext.Current.Session("CzyProgLojal") = "TAK" Then
                    gvFaktury.Columns(11).Visible = True
                Else
                    gvFaktury.Columns(11).Visible = False
                End If
                ' The first bind uses the procedure's row order unsorted, but storing DATA/DESC
                ' here makes RowCreated draw the arrow on the column whose CommandArgument is
                ' DATA. It also makes later paging sort by DATA descending.
                GridViewSortDirection = "DESC"
                GridViewSortExpression = "DATA"
                gvFaktury.DataSource = OdczytFaktur()
                ' PageSize must be set before DataBind so the first page already has
                ' Data.ilWierszyZestUsr rows.
                gvFaktury.PageSize = Data.ilWierszyZestUsr
                gvFaktury.DataBind()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fetches all invoices for the session's user and also writes lInfo and lCount as side
    ''' effects; every rebind path in the page calls it first.
    ''' </summary>
    Private Function OdczytFaktur() As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectFakturyKlient", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramBazaM As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaM.Value = bazamag
        cmd.Parameters.Add(paramBazaM)
        Dim paramId As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        paramId.Value = Web.HttpContext.Current.Session("idUzytkownika")
        cmd.Parameters.Add(paramId)
        da.SelectCommand = cmd
        Dim tabela As New DataTable
        Try
            conn.Open()
            da.Fill(tabela)
        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            If tabela.Rows.Count = 0 Then
                lInfo.Text = "Brak faktur."
            Else
                lInfo.Text = ""
            End If
        End Try
        ' This is the unfiltered total; SortDataTable and OdswiezZawartosc overwrite it with the
        ' filtered count.
        lCount.Text = tabela.Rows.Count
        Return tabela
    End Function

    Protected Function OdczytParametru(ByVal parametr As Integer) As String

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectParametr", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramId As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        paramId.Value = parametr
        cmd.Parameters.Add(paramId)
        Dim paramWart As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        paramWart.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramWart)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        If IsDBNull(paramWart.Value) Then
            Return ""
        Else
            Return paramWart.Value
        End If
    End Function

    ''' <summary>
    ''' Returns the payments of one document; RowCommand calls it only when a row's payment panel is
    ''' opened.
    ''' </summary>
    Protected Function OdczytajZaplaty(ByVal idDok As Integer) As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectZaplaty", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramBazaM As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazaM.Value = bazamag
        cmd.Parameters.Add(paramBazaM)
        Dim paramId As New SqlParameter("@id_dokumentu_handlowego", SqlDbType.Decimal, 9)
        paramId.Value = idDok
        cmd.Parameters.Add(paramId)
        Dim da As New SqlDataAdapter
        da.SelectCommand = cmd
        Dim tabela As New DataTable
        Try
            conn.Open()
            da.Fill(tabela)
        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        Return tabela
    End Function


    ''' <summary>
    ''' Both commands depend on CommandArgument holding the row index set in RowCreated;
    ''' DataKeys(idx) then gives that row's invoice id.
    ''' </summary>
    Private Sub gvFaktury_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvFaktury.RowCommand
        If e.CommandName = "Podglad" Then
            Dim idx As Integer = Convert.ToInt32(e.CommandArgument)
            Dim selRow As GridViewRow = gvFaktury.Rows(idx)
            Dim id As Integer = Convert.ToInt32(gvFaktury.DataKeys(idx).Value)

            ' The id reaches podgladfak.aspx through the Session key "id"; Session.Add replaces
            ' any earlier value under that key.
            Web.HttpContext.Current.Session.Add("id", id)
            Web.HttpContext.Current.Response.Redirect("~/podgladfak.aspx")
        ElseIf e.CommandName = "Zaplaty" Then
            Dim idx As Integer = Convert.ToInt32(e.CommandArgument)
            Dim selRow As GridViewRow = gvFaktury.Rows(idx)
            Dim id As Integer = Convert.ToInt32(gvFaktury.DataKeys(idx).Value)
            Dim bZaplaty As ImageButton = DirectCast(selRow.FindControl("bZaplaty"), ImageButton)
            Dim pZaplaty As Panel = DirectCast(selRow.FindControl("pZaplaty"), Panel)
            Dim gvZaplaty As GridView = DirectCast(pZaplaty.FindControl("gvZaplaty"), GridView)
            ' Hiding just closes the panel without a query, while showing re-reads the payments
            ' each time so the nested grid is current.
            If pZaplaty.Visible Then
                pZaplaty.Visible = False
                bZaplaty.ToolTip = "Pokaż zapłaty"
            ElseIf Not pZaplaty.Visible Then
                gvZaplaty.DataSource = OdczytajZaplaty(id)
                gvZaplaty.DataBind()
                pZaplaty.Visible = True
                bZaplaty.ToolTip = "Ukryj zapłaty"
            End If
        End If
    End Sub

    Private Function Modd(ByVal number1 As Double, ByVal number2 As Double) As Double
        Return number1 Mod number2
    End Function

    ''' <summary>
    ''' RowCreated also fires when the grid is rebuilt from ViewState on a postback without
    ''' DataBind, so the per-row wiring here still holds for command clicks.
    ''' </summary>
    Protected Sub gvZamowienia_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvFaktury.RowCreated

        If e.Row.RowType = DataControlRowType.DataRow Then
            e.Row.Cells(1).ToolTip = "Zawartość faktury"
            Dim imgUwaga As Image = DirectCast(e.Row.FindControl("imgUwaga"), Image)
            'Platnosc po terminie
            If GlobalMod.Klucze(gvFaktury, e.Row).Item("PO_TERMINIE") = 0 Then
                imgUwaga.Visible = False
            Else
                Dim lTerminPlat As Label = DirectCast(e.Row.FindControl("lTerminPlat"), Label)
                lTerminPlat.ToolTip = "Przeterminowana"
            End If

            Dim bPodglad As ImageButton = DirectCast(e.Row.FindControl("bPodglad"), ImageButton)
            ' The row index is stored as CommandArgument so RowCommand can find the row and its
            ' data key.
            bPodglad.CommandArgument = e.Row.RowIndex
            bPodglad.Attributes("onmouseover") = "window.document.body.style.cursor = 'pointer'"
            bPodglad.Attributes("onmouseout") = "window.document.body.style.cursor = 'default';"

            Dim lbNumer As LinkButton = DirectCast(e.Row.FindControl("lbNumer"), LinkButton)
            lbNumer.CommandArgument = e.Row.RowIndex

            If Web.HttpContext.Current.Session("czyRozrachunki") = "TAK" Then
                Dim bZaplaty As ImageButton = DirectCast(e.Row.FindControl("bZaplaty"), ImageButton)
                bZaplaty.CommandArgument = e.Row.RowIndex
                bZaplaty.Attributes("onmouseover") = "window.document.body.style.cursor = 'pointer'"
                bZaplaty.Attributes("onmouseout") = "window.document.body.style.cursor = 'default';"
            End If
        ElseIf e.Row.RowType = DataControlRowType.Header Then

            ' Header cells with a sort link get an arrow only when the link's CommandArgument
            ' equals the stored sort expression: sort_g for ASC, sort_d for DESC.
            For Each cell As TableCell In e.Row.Cells
                If cell.HasControls() Then
                    Dim linkButton As LinkButton = DirectCast(cell.Controls(0), LinkButton)
                    If linkButton IsNot Nothing Then
                        Dim image As New Image()
                        If GridViewSortDirection = "ASC" Then
                            image.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf GridViewSortDirection = "DESC" Then
                            image.ImageUrl = "~/Obrazki/sort_d.gif"
                        End If
                        If GridViewSortExpression = linkButton.CommandArgument Then
                            ' Both inserts go to position 0, so the space goes first and the image
                            ' lands in front of it, giving image, space, link.
                            cell.Controls.AddAt(0, New LiteralControl(" "))
                            cell.Controls.AddAt(0, image)
                        End If
                    End If
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Falls back to "ASC" when ViewState holds nothing, so the first flip yields "DESC".
    ''' </summary>
    Private Property GridViewSortDirection() As String
        Get
            Return IIf(ViewState("SortDirection") = Nothing, "ASC", ViewState("SortDirection"))
        End Get
        Set(ByVal value As String)
            ViewState("SortDirection") = value
        End Set
    End Property

    ''' <summary>
    ''' Falls back to an empty string; SortDataTable treats an empty expression as "no sort".
    ''' </summary>
    Private Property GridViewSortExpression() As String
        Get
            Return IIf(ViewState("SortExpression") = Nothing, String.Empty, ViewState("SortExpression"))
        End Get
        Set(ByVal value As String)
            ViewState("SortExpression") = value
        End Set
    End Property

    ''' <summary>
    ''' Flips the stored direction and returns the new value, for example stored "DESC" becomes and
    ''' returns "ASC". A value other than ASC or DESC is returned unchanged.
    ''' </summary>
    Private Function GetSortDirection() As String
        Select Case GridViewSortDirection
            Case "ASC"
                GridViewSortDirection = "DESC"
            Case "DESC"
                GridViewSortDirection = "ASC"
        End Select

        Return GridViewSortDirection
    End Function

    Protected Sub gvFaktury_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs)
        ' Passing True keeps the stored direction, so moving between pages re-applies the current
        ' filters and order without reversing it.
        gvFaktury.DataSource = SortDataTable(OdczytFaktur(), True)
        gvFaktury.PageIndex = e.NewPageIndex
        gvFaktury.DataBind()
    End Sub

    ''' <summary>
    ''' Builds a view over dt with the current filter fields. When a sort column is stored, it adds
    ''' a Sort that uses the stored direction for paging or a freshly flipped one for sorting.
    ''' lCount gets the filtered count; a Nothing table gives an empty view and "0".
    ''' </summary>
    Protected Function SortDataTable(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView
        If dt IsNot Nothing Then
            Dim dataView As New DataView(dt)
            If GridViewSortExpression <> String.Empty Then
                Dim sortDirection As String = ""
                If isPageIndexChanging Then
                    sortDirection = GridViewSortDirection
                Else
                    sortDirection = GetSortDirection()
                End If
                Dim filtr As String = ""
                ' Unlike OdswiezZawartosc, an empty or unparsable date falls back silently here:
                ' the start becomes the base date (day 0) and the end becomes today.
                If cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim <> "" Or tbData2.Text.Trim <> "") Then
                    Dim data1, data2 As Date
                    Dim dni1, dni2 As Integer
                    Dim dataStd As Date = "1800.12.28"
                    If tbData1.Text.Trim = "" OrElse Not IsDate(tbData1.Text.Trim) Then
                        data1 = "1800.12.28"
                    Else
                        data1 = tbData1.Text.Trim
                    End If

                    If tbData2.Text.Trim = "" OrElse Not IsDate(tbData2.Text.Trim) Then
                        Dim data3 As Date = Today()
                        data2 = data3
                    Else
                        data2 = tbData2.Text.Trim
                    End If

                    ' data_n is compared with day counts from the base date 1800.12.28, so both
                    ' bounds become whole day numbers.
                    dni1 = DateDiff(DateInterval.Day, dataStd, data1)
                    dni2 = DateDiff(DateInterval.Day, dataStd, data2)

                    ' The swap lets the two dates be entered in either order.
                    If dni1 > dni2 Then
                        Dim templ As Integer = dni2
                        dni2 = dni1
                        dni1 = templ
                    End If

                    If cpeFiltrNumeru.ClientState = "false" And tbNumerFakt.Text.Trim <> "" Then
                        ' Each bound is widened by one, which makes the range inclusive: dni1=10
                        ' and dni2=20 give data_n > 9 AND data_n < 21, that is days 10 to 20. The
                        ' number text goes through Uzytkownicy.EscapeLike before it is placed in
                        ' the LIKE pattern.
                        dataView.RowFilter = "data_n > " & dni1 - 1 & " AND data_n < " & dni2 + 1 & " AND numer LIKE '%" & Uzytkownicy.EscapeLike(tbNumerFakt.Text) & "%'"
                    Else
                        dataView.RowFilter = "data_n > " & dni1 - 1 & " AND data_n < " & dni2 + 1
                    End If

                ElseIf cpeFiltrNumeru.ClientState = "false" And tbNumerFakt.Text.Trim <> "" Then
                    dataView.RowFilter = "NUMER LIKE '%" & Uzytkownicy.EscapeLike(tbNumerFakt.Text) & "%'"
                End If
                ' This produces a sort string such as "DATA DESC".
                dataView.Sort = GridViewSortExpression.ToString() & " " & sortDirection
            Else
                Dim filtr As String = ""
                ' Without a sort column, the date filter is applied here when either date is
                ' given, as in the sorted branch above.
                If cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim <> "" Or tbData2.Text.Trim <> "") Then
                    Dim data1, data2 As Date
                    Dim dni1, dni2 As Integer
                    Dim dataStd As Date = "1800.12.28"
                    If tbData1.Text.Trim = "" OrElse Not IsDate(tbData1.Text.Trim) Then
                        data1 = "1800.12.28"
                    Else
                        data1 = tbData1.Text.Trim
                    End If

                    If tbData2.Text.Trim = "" OrElse Not IsDate(tbData2.Text.Trim) Then
                        Dim data3 As Date = Today()
                        data2 = data3
                    Else
                        data2 = tbData2.Text.Trim
                    End If

                    dni1 = DateDiff(DateInterval.Day, dataStd, data1)
                    dni2 = DateDiff(DateInterval.Day, dataStd, data2)

                    If dni1 > dni2 Then
                        Dim templ As Integer = dni2
                        dni2 = dni1
                        dni1 = templ
                    End If

                    If cpeFiltrNumeru.ClientState = "false" And tbNumerFakt.Text.Trim <> "" Then
                        dataView.RowFilter = "data_n > " & dni1 - 1 & " AND data_n < " & dni2 + 1 & " AND numer LIKE '%" & Uzytkownicy.EscapeLike(tbNumerFakt.Text) & "%'"
                    Else
                        dataView.RowFilter = "data_n > " & dni1 - 1 & " AND data_n < " & dni2 + 1
                    End If

                ElseIf cpeFiltrNumeru.ClientState = "false" And tbNumerFakt.Text.Trim <> "" Then
                    dataView.RowFilter = "numer LIKE '%" & Uzytkownicy.EscapeLike(tbNumerFakt.Text) & "%'"
                End If
            End If
            ' The count is taken after RowFilter, so it shows the filtered rows over all pages.
            lCount.Text = dataView.Count
            Return dataView
        Else
            lCount.Text = "0"
            Return New DataView()
        End If
    End Function

    Protected Sub gvFaktury_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        ' Clicking the column already stored skips the flip here, and SortDataTable(False) flips
        ' once, so the order reverses. Clicking a new column flips here and again inside
        ' SortDataTable, so the previous direction carries over to the new column.
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If
        GridViewSortExpression = e.SortExpression
        ' The page index is saved before the rebind and restored after it.
        Dim tx As Integer = gvFaktury.PageIndex
        Dim sortedView As New DataView()
        sortedView = SortDataTable(OdczytFaktur(), False)
        gvFaktury.DataSource = sortedView
        gvFaktury.DataBind()
        gvFaktury.PageIndex = tx
    End Sub

    ''' <summary>
    ''' RowDataBound runs only during DataBind, when the cells hold freshly bound text.
    ''' </summary>
    Private Sub gvFaktury_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvFaktury.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            If Web.HttpContext.Current.Session("czyRozrachunki") = "TAK" Then
                Dim bZaplaty As ImageButton = DirectCast(e.Row.FindControl("bZaplaty"), ImageButton)
                bZaplaty.CommandArgument = e.Row.RowIndex
                ' Only an amount of exactly 0 hides the payments button. An empty cell leaves the
                ' button visible.
                If e.Row.Cells(7).Text <> "" Then
                    Dim zaplata As Decimal
                    zaplata = CDec(e.Row.Cells(7).Text)
                    If zaplata = 0 Then
                        bZaplaty.Visible = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the sort expression removes the header arrow and sends later paging through
    ''' SortDataTable's unsorted branch.
    ''' </summary>
    Private Sub bFiltruj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFiltruj.Click
        lBladDaty.Text = ""
        GridViewSortExpression = ""
        ' Dates count only when cpeFiltrNumeru.ClientState is "false" and at least one date box is
        ' filled; otherwise only the number filter can apply.
        If cpeFiltrNumeru.ClientState = "false" Then
            If tbData1.Text.Trim <> "" Or tbData2.Text.Trim <> "" Then
                OdswiezZawartosc(True)
            Else
                OdswiezZawartosc(False)
            End If
        Else
            OdswiezZawartosc(False)
        End If
    End Sub

    ''' <summary>
    ''' Refetches the invoices, applies the date and/or number filter and rebinds. Unlike
    ''' SortDataTable, it sets no Sort and rejects unparsable dates with a message.
    ''' </summary>
    Protected Sub OdswiezZawartosc(ByVal filtrDat As Boolean)
        Dim dataView As New DataView(OdczytFaktur())
        Dim filtr As String = ""
        If filtrDat Then
            Dim data1, data2 As Date
            Dim dni1, dni2 As Integer
            Dim dataStd As Date = "1800.12.28"
            ' An empty start uses the base date and an empty end uses today, so one filled box
            ' gives an open-ended range.
            If tbData1.Text.Trim = "" Then
                data1 = "1800.12.28"
            Else
                ' Each date is checked here. On failure, the method exits before the
                ' grid is rebound, so the grid keeps its previous rows.
                If Not IsDate(tbData1.Text.Trim) Then
                    ' When it exits here, lCount still shows the unfiltered total that
                    ' OdczytFaktur just wrote.
                    lBladDaty.Text = "Błędny format daty. (rrrr.MM.dd)"
                    Exit Sub
                End If
                data1 = tbData1.Text.Trim
            End If
            If tbData2.Text.Trim = "" Then
                Dim data3 As Date = Today()
                data2 = data3
            Else
                If Not IsDate(tbData2.Text.Trim) Then
                    lBladDaty.Text = "Błędny format daty. (rrrr.MM.dd)"
                    Exit Sub
                End If
                data2 = tbData2.Text.Trim
            End If
            dni1 = DateDiff(DateInterval.Day, dataStd, data1)
            dni2 = DateDiff(DateInterval.Day, dataStd, data2)
            If dni1 > dni2 Then
                Dim templ As Integer = dni2
                dni2 = dni1
                dni1 = templ
            End If
            If cpeFiltrNumeru.ClientState = "false" And tbNumerFakt.Text.Trim <> "" Then
                dataView.RowFilter = "data_n > " & dni1 - 1 & " AND data_n < " & dni2 + 1 & " AND numer LIKE '%" & Uzytkownicy.EscapeLike(tbNumerFakt.Text) & "%'"
            Else
                dataView.RowFilter = "data_n > " & dni1 - 1 & " AND data_n < " & dni2 + 1
            End If
        ElseIf cpeFiltrNumeru.ClientState = "false" And tbNumerFakt.Text.Trim <> "" Then
            dataView.RowFilter = "numer LIKE '%" & Uzytkownicy.EscapeLike(tbNumerFakt.Text) & "%'"
        End If

        lCount.Text = dataView.Count
        gvFaktury.DataSource = dataView
        gvFaktury.DataBind()
        ' When no rows pass the filter, this replaces the "Brak faktur." text from OdczytFaktur;
        ' otherwise lInfo keeps what OdczytFaktur set.
        If gvFaktury.Rows.Count < 1 Then
            lInfo.Text = "Brak faktur spełniających wybrane kryteria"
        End If
    End Sub

    Private Sub bResetuj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bResetuj.Click
        lBladDaty.Text = ""
        GridViewSortExpression = ""
        tbData1.Text = ""
        tbData2.Text = ""
        tbNumerFakt.Text = ""
        ' The boxes were cleared just above, so the refresh always runs with filtrDat False and an
        ' empty number, showing every invoice unsorted.
        If cpeFiltrNumeru.ClientState = "false" Then
            If tbData1.Text.Trim <> "" Or tbData2.Text.Trim <> "" Then
                OdswiezZawartosc(True)
            Else
                OdswiezZawartosc(False)
            End If
        Else
            OdswiezZawartosc(False)
        End If
    End Sub
End Class
