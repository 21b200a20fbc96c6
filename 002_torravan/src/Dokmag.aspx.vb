' Shows a logged-in customer, in the gvDokmag grid, the warehouse documents returned by the
' SH_SelectWzKlient stored procedure, with paging, column sorting and optional filtering by number
' text and a date range. Every bind reloads the table from the database through OdczytDokumentow.
' SortDataTable and OdswiezZawartosc then wrap that table in a DataView that carries a RowFilter
' and, when sorting, a Sort string. The sort column and direction are kept in ViewState, so they
' survive postbacks and are shared by the sorting, paging and header-drawing handlers. Choosing a
' row stores its data key in Session("id") and redirects to podgladwz.aspx.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class dokmag
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These field initialisers run each time a page instance is created, which happens on every
    ''' request, so the configuration values are read again on each postback.
    ''' </summary>
    Private serwer As String = OperacjeXml.Odczytaj("serwer")
    Private baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private uzytkownik As String = "dbuser"
    Private haslo As String = "<password>"
    Private bazamag As String = OperacjeXml.Odczytaj("bazamag")
    Private param50 As String = Param(50)

    Private Sub dokmag_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        Page.Header.Title = Param(22) & " - dokumenty magazynowe"
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' A new session sends the user to the info page. Response.Redirect with one argument ends
        ' the current response, so nothing below runs in that case.
        If HttpContext.Current.Session.IsNewSession Then HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        If Not Page.IsPostBack Then
            ' The starting sort is DATA descending. It is stored in ViewState, so the header arrow
            ' drawn in gvDokmag_RowCreated and later paging both see it.
            GridViewSortDirection = "DESC"
            GridViewSortExpression = "DATA"

            ' The list is loaded only when a user id above zero is in the session. Otherwise the
            ' grid stays unbound.
            If HttpContext.Current.Session("idUzytkownika") > 0 Then
                lZamtxt.Text = "Lista dokumentów magazynowych zrealizowanych dla twojej firmy Twojej firmy"
                gvDokmag.DataSource = OdczytDokumentow()
                gvDokmag.PageSize = ilWierszyZestUsr
                gvDokmag.DataBind()
            End If
            ' Columns are addressed by index, so reordering columns in the markup changes which
            ' two are hidden when CzyCeny is "NIE".
            If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                gvDokmag.Columns(4).Visible = False
                gvDokmag.Columns(5).Visible = False
            Else
                gvDokmag.Columns(4).Visible = True
                gvDokmag.Columns(5).Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs SH_SelectWzKlient for the warehouse database and the session user, and returns the
    ''' whole result. As a side effect it sets lInfo to "Brak dokumentów." when there are no rows
    ''' and writes the row count to lCount. Callers that filter afterwards overwrite lCount with the
    ''' filtered count.
    ''' </summary>
    Private Function OdczytDokumentow() As DataTable
        Dim da As New SqlDataAdapter
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectWzKlient", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param.Value = bazamag
        cmd.Parameters.Add(param)
        Dim param1 = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        param1.Value = HttpContext.Current.Session("idUzytkownika")
        cmd.Parameters.Add(param1)

        da.SelectCommand = cmd

        Dim tbl As New DataTable

        Try
            polaczenie.Open()
            da.Fill(tbl)

        Finally
            da.Dispose()
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()
            ' This runs in the Finally block, so the message is set even if Fill throws, in which
            ' case tbl is still empty.
            If tbl.Rows.Count = 0 Then
                lInfo.Text = "Brak dokumentów."
            Else
                lInfo.Text = ""
            End If
        End Try
        lCount.Text = tbl.Rows.Count
        Return tbl
    End Function
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectParametr", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param = New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        param.Value = parametr
        cmd.Parameters.Add(param)
        Dim param2 = New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        param2.Direction = ParameterDirection.Output
        cmd.Parameters.Add(param2)
        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()
        End Try

        Dim wartosc As String
        If IsDBNull(param2.Value) Then
            wartosc = ""
        Else
            wartosc = param2.Value
        End If
        Return wartosc
    End Function
    Private Sub gvUzytkownicy_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvDokmag.RowCommand

        If e.CommandName = "Podglad" Then
            ' CommandArgument holds the row index set in gvDokmag_RowCreated, so it indexes both
            ' Rows and DataKeys of the current page.
            Dim rowIndex As Integer = Convert.ToInt32(e.CommandArgument)
            Dim selectedRow As GridViewRow = gvDokmag.Rows(rowIndex)
            Dim id As Integer = Convert.ToInt32(gvDokmag.DataKeys(rowIndex).Value)
            ' The data key of the chosen row is handed to podgladwz.aspx through Session("id")
            ' rather than through the query string.
            HttpContext.Current.Session.Add("id", id)
            HttpContext.Current.Response.Redirect("~/podgladwz.aspx")

        End If
    End Sub
    ''' <summary>
    ''' Uses VB Mod on doubles, so the result keeps the sign of number1. For example, 7.5 and 2 give
    ''' 1.5, and -7.5 and 2 give -1.5.
    ''' </summary>
    Private Function Modd(ByVal number1 As Double, ByVal number2 As Double) As Double
        Dim n As Double
        n = number1 Mod number2
        Return n
    End Function

    Protected Sub gvDokmag_RowCreated(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvDokmag.RowCreated
        If e.Row.RowType = DataControlRowType.DataRow Then
            e.Row.Cells(1).ToolTip = "Zawartość dokumentu"
            Dim Numerlb As LinkButton = CType(e.Row.FindControl("lbNumer"), LinkButton)
            ' Both the number link and the image button carry the row index, so either one raises
            ' the "Podglad" command for the same row.
            Numerlb.CommandArgument = e.Row.RowIndex
            Dim lb As ImageButton = CType(e.Row.FindControl("bPodglad"), ImageButton)
            lb.CommandArgument = e.Row.RowIndex
            lb.Attributes("onmouseover") = "window.document.body.style.cursor = 'pointer';"
            lb.Attributes("onmouseout") = "window.document.body.style.cursor = 'default';"
        ElseIf e.Row.RowType = DataControlRowType.Header Then
            For Each cell As TableCell In e.Row.Cells
                If cell.HasControls Then
                    ' Only a header cell whose first control is the sort LinkButton receives the
                    ' arrow. Its CommandArgument is the sort expression compared below.
                    Dim sortLinkButton As LinkButton = CType(cell.Controls(0), LinkButton)
                    If sortLinkButton IsNot Nothing Then
                        Dim sortImage As New Image()
                        If (GridViewSortDirection = "ASC") Then
                            sortImage.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf (GridViewSortDirection = "DESC") Then
                            sortImage.ImageUrl = "~/Obrazki/sort_d.gif"
                        End If
                        ' The image and a space are inserted at position 0 in that order, so the
                        ' arrow ends up before the link text of the currently sorted column.
                        If GridViewSortExpression = sortLinkButton.CommandArgument Then
                            cell.Controls.AddAt(0, New LiteralControl(" "))
                            cell.Controls.AddAt(0, sortImage)
                        End If
                    End If
                End If
            Next
        End If
    End Sub


    Private Property GridViewSortDirection() As String
        Get
            ' When nothing is stored in ViewState yet, the direction reads as "ASC".
            Return IIf(ViewState("SortDirection") = Nothing, "ASC", ViewState("SortDirection"))
        End Get
        Set(ByVal value As String)
            ViewState("SortDirection") = value
        End Set
    End Property

    Private Property GridViewSortExpression() As String
        Get
            Return IIf(ViewState("SortExpression") = Nothing, String.Empty, ViewState("SortExpression"))
        End Get
        Set(ByVal value As String)
            ViewState("SortExpression") = value
        End Set
    End Property

    ''' <summary>
    ''' Flips the stored direction between ASC and DESC, saves it, and returns the new value. Any
    ''' other stored value is returned unchanged.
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

    Protected Sub gvDokmag_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        ' Paging reloads the data and passes True, so the current direction is reused without
        ' being flipped before the new page index is applied.
        gvDokmag.DataSource = SortDataTable(OdczytDokumentow, True)
        gvDokmag.PageIndex = e.NewPageIndex
        gvDokmag.DataBind()
    End Sub

    ''' <summary>
    ''' Builds a DataView over dt with the same number and date filters as OdswiezZawartosc. When a
    ''' sort column is set, it also adds a Sort string such as "DATA DESC". An invalid date here is
    ''' silently replaced: a bad start date becomes dr, and a bad end date becomes today. No error
    ''' message is shown.
    ''' </summary>
    Protected Function SortDataTable(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView

        If Not dt Is Nothing Then
            Dim numerZam As String = Uzytkownicy.EscapeLike(tbNumerZam.Text)
            ' The typed text is escaped by Uzytkownicy.EscapeLike and wrapped in % on both sides,
            ' so any number that contains the text matches.
            Dim filtr As String = "(numer LIKE '%" & numerZam & "%' OR NUMER LIKE '%" & numerZam & "%')"
            Dim dataV As DataView = New DataView(dt)
            If GridViewSortExpression <> String.Empty Then
                Dim SortDir As String = ""
                Dim ti As Integer
                Dim tk As Integer
                Dim tp As Integer
                If isPageIndexChanging Then
                    SortDir = GridViewSortDirection
                Else
                    ' A sort click passes False, so GetSortDirection flips and saves the direction
                    ' here. This is a second flip after any flip already made in gvDokmag_Sorting.
                    SortDir = GetSortDirection()
                End If

                Dim sortparam2 As String = ""
                Dim dr As Date
                Dim dd As Date
                Dim dk As Date
                If (cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim <> "" Or tbData2.Text.Trim <> "")) Then
                    dr = "1800.12.28"
                    If tbData1.Text.Trim = "" OrElse Not IsDate(tbData1.Text.Trim) Then

                        dd = "1800.12.28"
                    Else

                        dd = CDate(tbData1.Text.Trim)
                    End If
                    If tbData2.Text.Trim = "" OrElse Not IsDate(tbData2.Text.Trim) Then
                        Dim dm As Date = Date.Today
                        dk = dm

                    Else

                        dk = CDate(tbData2.Text.Trim)
                    End If

                    ' Both bounds become whole-day counts from dr, the unit the filter compares
                    ' against data_n. A missing start date gives ti = 0.
                    ti = DateDiff(DateInterval.Day, dr, dd)
                    tk = DateDiff(DateInterval.Day, dr, dk)
                    ' Reversed bounds are swapped. For example, ti = 105 and tk = 100 become ti =
                    ' 100 and tk = 105.
                    If ti > tk Then
                        tp = tk
                        tk = ti
                        ti = tp
                    End If
                    If cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim <> "" Then
                        ' The strict comparisons against ti - 1 and tk + 1 make both ends
                        ' inclusive. With ti = 100 and tk = 105, the filter is "data_n > 99 AND
                        ' data_n < 106", which keeps days 100 to 105.
                        dataV.RowFilter = "data_n > " & ti - 1 & " AND data_n < " & tk + 1 & " AND " & filtr
                    Else
                        dataV.RowFilter = "data_n > " & ti - 1 & " AND data_n < " & tk + 1
                    End If
                ElseIf (cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim <> "") Then
                    dataV.RowFilter = filtr
                End If
                dataV.Sort = GridViewSortExpression.ToString() & " " & SortDir
            Else
                Dim sortparam2 As String = ""
                Dim dr As Date
                Dim dd As Date
                Dim dk As Date
                Dim ti As Integer
                Dim tk As Integer
                Dim tp As Integer
                ' Without a sort column, either date alone is also enough to filter.
                If (cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim <> "" Or tbData2.Text.Trim <> "")) Then
                    dr = "1800.12.28"
                    If tbData1.Text.Trim = "" OrElse Not IsDate(tbData1.Text.Trim) Then

                        dd = "1800.12.28"
                    Else

                        dd = CDate(tbData1.Text.Trim)
                    End If
                    If tbData2.Text.Trim = "" OrElse Not IsDate(tbData2.Text.Trim) Then
                        Dim dm As Date = Date.Today
                        dk = dm

                    Else

                        dk = CDate(tbData2.Text.Trim)
                    End If

                    ti = DateDiff(DateInterval.Day, dr, dd)
                    tk = DateDiff(DateInterval.Day, dr, dk)
                    If ti > tk Then
                        tp = tk
                        tk = ti
                        ti = tp
                    End If
                    If cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim <> "" Then
                        dataV.RowFilter = "data_n > " & ti - 1 & " AND data_n < " & tk + 1 & " AND " & filtr
                    Else
                        dataV.RowFilter = "data_n > " & ti - 1 & " AND data_n < " & tk + 1
                    End If
                ElseIf (cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim <> "") Then

                    dataV.RowFilter = filtr
                End If

            End If
            ' lCount shows the filtered row count, replacing the unfiltered count set by
            ' OdczytDokumentow.
            lCount.Text = dataV.Count
            Return dataV
        Else
            ' A Nothing table gives an empty DataView and a count of 0.
            lCount.Text = "0"
            Return New DataView()
        End If
    End Function
    Protected Sub gvDokmag_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs)
        ' Clicking the column that is already sorted leaves the direction alone here, and
        ' SortDataTable flips it once. Switching to another column flips it here and again in
        ' SortDataTable, so the new column starts with the previous direction.
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()

        End If
        GridViewSortExpression = e.SortExpression
        ' The page index read before binding is assigned back after DataBind.
        Dim pageIndex As Integer = gvDokmag.PageIndex
        Dim dw As New DataView()
        dw = SortDataTable(OdczytDokumentow, False)
        gvDokmag.DataSource = dw
        gvDokmag.DataBind()
        gvDokmag.PageIndex = pageIndex
    End Sub
    Protected Sub bFiltruj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bFiltruj.Click
        lBladDaty.Text = ""
        ' Clearing the sort expression means later paging goes through the unsorted branch of
        ' SortDataTable, which keeps the filters.
        GridViewSortExpression = ""
        If cpeFiltrNumeru.ClientState = "false" Then
            ' Date filtering is requested only when cpeFiltrNumeru.ClientState is "false" and at
            ' least one date box has text.
            If Not tbData1.Text.Trim = "" Or Not tbData2.Text.Trim = "" Then
                OdswiezZawartosc(True)
            Else
                OdswiezZawartosc(False)
            End If
        Else
            OdswiezZawartosc(False)
        End If
    End Sub
    ''' <summary>
    ''' Reloads the data and applies the number filter. When filtrDat is True, it also applies the
    ''' inclusive date-day filter, then binds the grid. Unlike SortDataTable, it validates typed
    ''' dates and stops before binding if one is not a date.
    ''' </summary>
    Protected Sub OdswiezZawartosc(ByVal filtrDat As Boolean)
        Dim dataV As DataView
        dataV = New DataView(OdczytDokumentow)
        Dim numerZam As String = Uzytkownicy.EscapeLike(tbNumerZam.Text)
        Dim filtr As String = "(numer LIKE '%" & numerZam & "%' OR NUMER LIKE '%" & numerZam & "%')"


        If filtrDat Then


            Dim sortparam2 As String = ""
            Dim dr As Date
            Dim dd As Date
            Dim dk As Date
            Dim tk As Integer
            Dim ti As Integer
            Dim tp As Integer


            dr = "1800.12.28"
            If tbData1.Text.Trim = "" Then

                dd = "1800.12.28"
            Else
                ' Each given date is checked here. An invalid date shows the message and
                ' leaves the grid as it was.
                If Not IsDate(tbData1.Text.Trim) Then
                    lBladDaty.Text = "Błędny format daty. (rrrr.MM.dd)"
                    Exit Sub
                Else

                    dd = CDate(tbData1.Text.Trim)
                End If
            End If
            ' An empty end date means today, so filling in only a start date selects everything
            ' from that day up to today.
            If tbData2.Text.Trim = "" Then
                Dim dm As Date = Date.Today
                dk = dm

            ElseIf Not IsDate(tbData2.Text.Trim) Then
                lBladDaty.Text = "Błędny format daty. (rrrr.MM.dd)"
                Exit Sub
            Else

                dk = CDate(tbData2.Text.Trim)
            End If

            ti = DateDiff(DateInterval.Day, dr, dd)
            tk = DateDiff(DateInterval.Day, dr, dk)
            If ti > tk Then
                tp = tk
                tk = ti
                ti = tp
            End If
            ' The number filter is combined with the date range by AND. Without date filtering, it
            ' is applied alone in the ElseIf below, only when cpeFiltrNumeru.ClientState is
            ' "false".
            If cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim <> "" Then
                dataV.RowFilter = "data_n > " & ti - 1 & " AND data_n < " & tk + 1 & " AND " & filtr
            Else
                dataV.RowFilter = "data_n > " & ti - 1 & " AND data_n < " & tk + 1
            End If
        ElseIf (cpeFiltrNumeru.ClientState = "false" And tbNumerZam.Text.Trim <> "") Then

            dataV.RowFilter = filtr
        End If
        lCount.Text = dataV.Count
        gvDokmag.DataSource = dataV
        gvDokmag.DataBind()

        ' This overrides the lInfo text set by OdczytDokumentow when the filters leave no rows.
        If gvDokmag.Rows.Count < 1 Then lInfo.Text = "Brak zamówień spełniających wybrane kryteria"

    End Sub
    ''' <summary>
    ''' The text boxes are cleared before the checks below, so the date test is always false and
    ''' each path calls OdswiezZawartosc(False). With the number box also empty, no filter applies
    ''' and the full list is bound.
    ''' </summary>
    Private Sub bResetuj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bResetuj.Click
        tbData1.Text = ""
        tbData2.Text = ""
        tbNumerZam.Text = ""
        lBladDaty.Text = ""
        GridViewSortExpression = ""
        If cpeFiltrNumeru.ClientState = "false" Then
            If Not tbData1.Text.Trim = "" Or Not tbData2.Text.Trim = "" Then
                OdswiezZawartosc(True)
            Else
                OdswiezZawartosc(False)
            End If
        Else
            OdswiezZawartosc(False)
        End If

    End Sub
End Class
