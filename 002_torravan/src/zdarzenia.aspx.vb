' Shows an event log with filtering, sorting and paging, and lets an administrator edit the e-mail
' address stored for each event definition. Each grid action re-reads all events through
' SH_SelectZdarzenia and passes the first result table to SortDataTable. SortDataTable builds a
' DataView RowFilter and Sort from the filter controls and from the sort column and direction kept
' in ViewState, updates the count label and returns the view for binding. GetSortDirection flips
' the stored direction each time it is called, so the order of calls in the sorting handlers
' decides the final direction. The e-mail edits are saved row by row through
' SH_UpdateDefinicjeZdarzen.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Collections.Hashtable
Imports System.Web.Mail
Imports System.Data.SqlDbType


Public Class zdarzenia

    Inherits System.Web.UI.Page

    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow10 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell10 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents cpeFiltrNumeruH As Global.AjaxControlToolkit.CollapsiblePanelExtender
    Protected WithEvents pNFiltrNumeruH As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents pFiltrNumeruH As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents gvDefinicjeZdarzen As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents bZapisz As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableRow11 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell11 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow5 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow6 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell6 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents cpeFiltrNumeru As Global.AjaxControlToolkit.CollapsiblePanelExtender
    Protected WithEvents pNFiltrNumeru As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents pFiltrNumeru As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents dlFiltrZam As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents tbNumerZam As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents tbData1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents imgOd As Global.System.Web.UI.WebControls.Image
    Protected WithEvents calendar1 As Global.AjaxControlToolkit.CalendarExtender
    Protected WithEvents tbData2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents imgDo As Global.System.Web.UI.WebControls.Image
    Protected WithEvents calendar2 As Global.AjaxControlToolkit.CalendarExtender
    Protected WithEvents dlStatus As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents bFiltruj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents bResetuj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lInfoFiltr As Global.System.Web.UI.WebControls.Label
    Protected WithEvents stan As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents gvZdarzenia As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents TableRow8 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lIlosc As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableRow9 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell8 As Global.System.Web.UI.WebControls.TableCell

    ''' <summary>
    ''' Field initializers run whenever a page object is created, so these settings are read through
    ''' OperacjeXml.Odczytaj on every request.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "db_user"
    Dim haslo As String = "<password>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    ''' <summary>
    ''' Request.Params searches the query string, form, cookies and server variables; the value is
    ''' Nothing when no "id" is present, and Page_Load then shows the unfiltered list.
    ''' </summary>
    Dim idS As String = HttpContext.Current.Request.Params("id")


    ''' <summary>
    ''' Initial data binding happens only on the first request; postbacks rebuild the event grid in
    ''' the button, paging and sorting handlers instead.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            gvDefinicjeZdarzen.DataSource = OdczytajDefinicjeZdarzen()
            gvDefinicjeZdarzen.DataBind()

            ' The stored procedure returns two result sets: table 0 holds the event rows, and
            ' table 1 holds the event names that fill dlStatus.
            Dim ds As DataSet = OdczytajZdarzenia()

            dlStatus.DataSource = ds.Tables(1)
            dlStatus.DataTextField = "NAZWA_ZDARZENIA"
            dlStatus.DataBind()
            ' Setting SelectedValue after DataBind requires table 1 to contain a row named
            ' "Wszystkie zdarzenia"; SortDataTable treats that entry as "no event-name filter".
            dlStatus.SelectedValue = "Wszystkie zdarzenia"

            ' With an id in the request, the filter panel opens with the ID_SESJI column chosen
            ' and the id typed in, so the first view shows only that session's events.
            If Not idS Is Nothing Then
                cpeFiltrNumeru.Collapsed = False
                dlFiltrZam.SelectedValue = "ID_SESJI"
                tbNumerZam.Text = idS

                ' Newest-first by CZAS is set before binding, so RowCreatedEvent draws the
                ' descending arrow on the CZAS header.
                Me.GridViewSortDirection = "DESC"
                Me.GridViewSortExpression = "CZAS"

                gvZdarzenia.PageSize = ilWierszyZestAdm
                gvZdarzenia.PageIndex = 0

                ' Passing True keeps the stored DESC direction; with False, SortDataTable would
                ' flip it to ASC.
                gvZdarzenia.DataSource = SortDataTable(OdczytajZdarzenia().Tables(0), True)

                gvZdarzenia.DataBind()

            Else

                Me.GridViewSortDirection = "DESC"
                Me.GridViewSortExpression = "CZAS"

                gvZdarzenia.PageSize = ilWierszyZestAdm
                gvZdarzenia.PageIndex = 0

                ' This branch binds the raw table without SortDataTable, so the count is set here
                ' from all rows of table 0.
                lIlosc.Text = "Ilość zdarzeń: " & ds.Tables(0).Rows.Count

                gvZdarzenia.DataSource = ds.Tables(0)

                gvZdarzenia.DataBind()

            End If

        Else
            ' Messages from a previous postback are cleared here; the handlers that run after Load
            ' may set them again.
            lInfoFiltr.Text = ""
            lInfo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Paging queries the database again and re-applies the current filter and sort before moving
    ''' to the requested page.
    ''' </summary>
    Protected Sub gvZdarzenia_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        ' When a typed date is invalid, the grid keeps its current page and DatyPoprawne has
        ' already set the error message.
        If Not DatyPoprawne() Then Return
        'Sortowanie 
        gvZdarzenia.DataSource = SortDataTable(OdczytajZdarzenia().Tables(0), True)
        gvZdarzenia.PageIndex = e.NewPageIndex
        gvZdarzenia.DataBind()

    End Sub

    ''' <summary>
    ''' Clicking the column that is already sorted toggles the direction, because SortDataTable(...,
    ''' False) flips it once. Clicking a new column flips it here and again in SortDataTable, so the
    ''' previous direction is kept. Example: with CZAS DESC, clicking CZAS gives ASC, and then
    ''' clicking another column keeps ASC.
    ''' </summary>
    Protected Sub gvZdarzenia_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs)
        If Not DatyPoprawne() Then Return
        'Sortowanie
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If

        GridViewSortExpression = e.SortExpression

        ' A new order starts again from the first page.
        gvZdarzenia.PageIndex = 0

        gvZdarzenia.DataSource = SortDataTable(OdczytajZdarzenia().Tables(0), False)
        gvZdarzenia.DataBind()
    End Sub

    Private Function DatyPoprawne() As Boolean
        ' Dates are read only while the filter panel is open (ClientState "false").
        If cpeFiltrNumeru.ClientState <> "false" Then Return True
        ' Empty boxes pass, because SortDataTable then puts the boundary date or today in their
        ' place. IsDate and the later String-to-Date conversion both follow the current culture.
        If (tbData1.Text.Trim() <> "" AndAlso Not IsDate(tbData1.Text.Trim())) Or _
           (tbData2.Text.Trim() <> "" AndAlso Not IsDate(tbData2.Text.Trim())) Then
            Me.lInfoFiltr.Text = "Błędny format daty. (rrrr.MM.dd)"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Adds the sort arrow to the header cell whose link button's CommandArgument matches the
    ''' stored sort expression; data rows are left unchanged.
    ''' </summary>
    Protected Sub RowCreatedEvent(ByVal e As GridViewRowEventArgs)

        If e.Row.RowType = DataControlRowType.DataRow Then

        ElseIf e.Row.RowType = DataControlRowType.Header Then
            'Do sortowania
            Dim cell As TableCell
            For Each cell In e.Row.Cells
                If cell.HasControls Then
                    ' Any header cell that has child controls must have a LinkButton as its first
                    ' control; DirectCast throws on any other control type.
                    Dim button As LinkButton = DirectCast(cell.Controls(0), LinkButton)
                    If Not button Is Nothing Then
                        Dim image As New System.Web.UI.WebControls.Image()

                        ' A direction other than ASC or DESC leaves the image without a URL.
                        If GridViewSortDirection = "ASC" Then
                            image.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf GridViewSortDirection = "DESC" Then
                            image.ImageUrl = "~/Obrazki/sort_d.gif"
                        End If

                        If GridViewSortExpression = button.CommandArgument Then
                            ' Both inserts go to index 0, so the cell ends up as image, space,
                            ' then the original link.
                            cell.Controls.AddAt(0, New LiteralControl(" "))
                            cell.Controls.AddAt(0, image)
                        End If
                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' A missing ViewState entry reads as "ASC".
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
    ''' An empty value makes SortDataTable filter without setting dv.Sort; bResetuj_Click relies on
    ''' this.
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
    ''' The new direction is stored as well as returned, so two calls in one request cancel out.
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

        ''' <summary>
        ''' Returns a filtered, optionally sorted view of dt and writes its row count to lIlosc.
        ''' isPageIndexChanging = True keeps the stored direction; False flips it through
        ''' GetSortDirection.
        ''' </summary>
        Protected Function SortDataTable(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView
        If Not dt Is Nothing Then
            'Wyszukiwanie.
            Dim filtr_sql As String

            ' The text filter always uses the column chosen in dlFiltrZam; an event name is added
            ' only when a specific one is selected.
            If dlStatus.SelectedValue = "Wszystkie zdarzenia" Then
                ' Single quotes are doubled and [ ] * % bracketed so the typed text stays a plain
                ' DataView filter literal. The column name comes straight from dlFiltrZam. An empty
                ' search box gives LIKE '%%', which keeps every non-null value.
                filtr_sql = dlFiltrZam.SelectedValue & " LIKE '%" & Uzytkownicy.EscapeLike(tbNumerZam.Text) & "%'"
            Else
                ' Single quotes in the event name are doubled so that the name stays one string
                ' literal in the RowFilter expression.
                filtr_sql = dlFiltrZam.SelectedValue & " LIKE '%" & Uzytkownicy.EscapeLike(tbNumerZam.Text) & "%' AND " & _
                     "NAZWA_ZDARZENIA = '" & Replace(dlStatus.SelectedValue, "'", "''") & "' "

            End If


            Dim dv As New DataView(dt)

            If GridViewSortExpression <> String.Empty Then
                Dim sep As String = ""
                ' This flip happens only when a sort expression exists; the unsorted branch never
                ' changes the stored direction.
                If isPageIndexChanging Then
                    sep = GridViewSortDirection
                Else
                    sep = GetSortDirection()
                End If

                Dim sep1 As String = ""
                ' Dates count only while the filter panel is open and at least one date box has
                ' text; the non-short-circuit And still evaluates both sides.
                If cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim() <> "" Or tbData2.Text.Trim() <> "") Then


                    ' The filter compares DATA_N against day counts measured from this date, so
                    ' the same date must be the day zero for both bounds.
                    Dim wartoscGraniczna As DateTime = CDate("1800.12.28")
                    Dim dataP As DateTime
                    ' A missing start date becomes the boundary date itself (day 0), and a missing
                    ' end date becomes today, which leaves the range open on that side.
                    If tbData1.Text.Trim() = "" Then dataP = wartoscGraniczna Else dataP = tbData1.Text.Trim()
                    Dim dataK As DateTime
                    If tbData2.Text.Trim() = "" Then dataK = Today() Else dataK = tbData2.Text.Trim()
                    Dim dni_p As Integer = DateDiff(DateInterval.Day, wartoscGraniczna, dataP)
                    Dim dni_k As Integer = DateDiff(DateInterval.Day, wartoscGraniczna, dataK)
                    ' Reversed dates are swapped, so a range typed backwards still selects the
                    ' same days.
                    If dni_p > dni_k Then
                        Dim tmp As Integer = dni_k
                        dni_k = dni_p
                        dni_p = tmp
                    End If

                    If cpeFiltrNumeru.ClientState = "false" Then

                        ' The strict comparisons make both ends inclusive: with dni_p = 100 and
                        ' dni_k = 105 the filter is "DATA_N > 99 AND DATA_N < 106", which keeps
                        ' days 100 through 105.
                        dv.RowFilter = "DATA_N > " & dni_p - 1 & " AND DATA_N < " & dni_k + 1 & " AND " & filtr_sql

                    Else
                        dv.RowFilter = "DATA_N > " & dni_p - 1 & " AND DATA_N < " & dni_k + 1

                    End If

                ElseIf cpeFiltrNumeru.ClientState = "false" Or cpeFiltrNumeru.ClientState Is Nothing Then

                    ' Without dates, the text and event-name filter applies when the panel is open
                    ' or has no client state; a collapsed panel leaves RowFilter empty and shows
                    ' every row.
                    dv.RowFilter = filtr_sql

                End If

                ' The resulting sort is, for example, "CZAS DESC".
                dv.Sort = GridViewSortExpression.ToString() & " " & sep

            Else
                'Filtrowanie bez sortowania
                Dim sep2 As String = ""

                ' Without a sort expression, the date range applies here when either date is
                ' filled in.
                If cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim() <> "" Or tbData2.Text.Trim() <> "") Then

                    Dim wartoscGraniczna As DateTime = CDate("1800.12.28")
                    Dim dataP As DateTime
                    If tbData1.Text.Trim() = "" Then dataP = wartoscGraniczna Else dataP = tbData1.Text.Trim()
                    Dim dataK As DateTime
                    If tbData2.Text.Trim() = "" Then dataK = Today() Else dataK = tbData2.Text.Trim()
                    Dim dni_p As Integer = DateDiff(DateInterval.Day, wartoscGraniczna, dataP)
                    Dim dni_k As Integer = DateDiff(DateInterval.Day, wartoscGraniczna, dataK)
                    If dni_p > dni_k Then
                        Dim tmp As Integer = dni_k
                        dni_k = dni_p
                        dni_p = tmp
                    End If

                    If cpeFiltrNumeru.ClientState = "false" Then

                        dv.RowFilter = "DATA_N > " & dni_p - 1 & " AND DATA_N < " & dni_k + 1 & " AND " & filtr_sql

                    Else
                        dv.RowFilter = "DATA_N > " & dni_p - 1 & " AND DATA_N < " & dni_k + 1

                    End If

                ElseIf cpeFiltrNumeru.ClientState = "false" Or cpeFiltrNumeru.ClientState Is Nothing Then

                    dv.RowFilter = filtr_sql

                End If


            End If

            ' DataView.Count reflects RowFilter, so the label shows the filtered total and not the
            ' page size.
            lIlosc.Text = "Ilość zdarzeń: " & dv.Count
            Return dv
        Else
            ' An empty DataView binds as an empty grid.
            lIlosc.Text = "Ilość zdarzeń: 0"
            Return New DataView()
        End If
    End Function

    Protected Sub gvZdarzenia_RowCreated(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvZdarzenia.RowCreated
        RowCreatedEvent(e)
    End Sub

    ''' <summary>
    ''' Checks each date separately and stops at the first invalid one, so the grid keeps its
    ''' previous data.
    ''' </summary>
    Private Sub bFiltruj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFiltruj.Click

        If tbData1.Text.Trim() <> "" Then
            If Not IsDate(tbData1.Text.Trim()) Then
                Me.lInfoFiltr.Text = "Błędny format daty. (rrrr.MM.dd)"
                Return
            End If
        End If
        If tbData2.Text.Trim() <> "" Then
            If Not IsDate(tbData2.Text.Trim()) Then
                Me.lInfoFiltr.Text = "Błędny format daty. (rrrr.MM.dd)"
                Return
            End If
        End If


        ' The filtered result may have fewer pages than before, so display restarts at page 0.
        gvZdarzenia.PageIndex = 0

        gvZdarzenia.DataSource = SortDataTable(OdczytajZdarzenia().Tables(0), True)
        gvZdarzenia.DataBind()

    End Sub

    ''' <summary>
    ''' Clears every filter input and the sort column; the stored direction stays for the next sort.
    ''' </summary>
    Private Sub bResetuj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bResetuj.Click
        tbData1.Text = ""
        tbData2.Text = ""
        tbNumerZam.Text = ""
        dlStatus.SelectedValue = "Wszystkie zdarzenia"

        ' With no sort expression, SortDataTable takes its unsorted branch. An empty search box
        ' still gives LIKE '%%', which drops rows whose selected column is null when the panel is
        ' open.
        GridViewSortExpression = ""
        gvZdarzenia.DataSource = SortDataTable(OdczytajZdarzenia().Tables(0), True)
        gvZdarzenia.DataBind()

    End Sub

    ''' <summary>
    ''' Runs SH_SelectParametr for the given id and returns the value of its 50-character output
    ''' parameter, or "" when the database returns NULL.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String

            Dim sql_conn As SqlConnection = GlobalMod.Conn
            Dim sql_comm As SqlCommand
            Dim sql_param1, sql_param2 As SqlParameter

            sql_comm = New SqlCommand("SH_SelectParametr", sql_conn)
            sql_comm.CommandType = CommandType.StoredProcedure

            'Założenie parametru numer 1.
            sql_param1 = New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
            sql_param1.Value = parametr
            sql_comm.Parameters.Add(sql_param1)

            'Założenie parametru numer 2.
            sql_param2 = New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
            sql_param2.Direction = ParameterDirection.Output
            sql_comm.Parameters.Add(sql_param2)

        Try
            sql_conn.Open()
            sql_comm.ExecuteNonQuery()
        Finally
            If sql_conn.State = ConnectionState.Open Then sql_conn.Close()
        End Try

        ' The output value is readable after the connection has closed because ExecuteNonQuery has
        ' already filled it in.
        If IsDBNull(sql_param2.Value) Then
            Return ""
        Else
            Return sql_param2.Value
        End If

    End Function

    ''' <summary>
    ''' Returns every result set of SH_SelectZdarzenia as its own table, in order; Page_Load uses
    ''' tables 0 and 1, and the other callers use table 0.
    ''' </summary>
    Private Function OdczytajZdarzenia() As DataSet

        Dim sql_dtadapt As New SqlDataAdapter
        Dim sql_conn As SqlConnection = GlobalMod.Conn
        Dim sql_comm As SqlCommand
        Dim sql_dset As DataSet

        'Przypisanie połączenia i komendy.
        sql_comm = New SqlCommand("SH_SelectZdarzenia", sql_conn)
        sql_comm.CommandType = CommandType.StoredProcedure
        sql_dtadapt.SelectCommand = sql_comm

        sql_dset = New DataSet

        'Wypełnienie datasetu i zamknięcie połączenia.
        Try
            ' Fill leaves open a connection that was already open, so the Finally block closes it
            ' whether or not Fill succeeds.
            sql_conn.Open()
            sql_dtadapt.Fill(sql_dset)
        Finally
            If sql_conn.State = ConnectionState.Open Then sql_conn.Close()
        End Try
        Return sql_dset

    End Function

    ''' <summary>
    ''' Only the first result set of SH_SelectDefinicjeZdarzen goes into the returned table.
    ''' </summary>
    Private Function OdczytajDefinicjeZdarzen() As DataTable

        Dim sql_dtadapt As New SqlDataAdapter
        Dim sql_conn As SqlConnection = GlobalMod.Conn
        Dim sql_comm As SqlCommand
        Dim sql_dtable As DataTable

        'Przypisanie połączenia i komendy.
        sql_comm = New SqlCommand("SH_SelectDefinicjeZdarzen", sql_conn)
        sql_comm.CommandType = CommandType.StoredProcedure
        sql_dtadapt.SelectCommand = sql_comm

        sql_dtable = New DataTable

        'Wypełnienie datasetu i zamknięcie połączenia.
        Try
            sql_conn.Open()
            sql_dtadapt.Fill(sql_dtable)
        Finally
            If sql_conn.State = ConnectionState.Open Then sql_conn.Close()
        End Try

        Return sql_dtable

    End Function

    ''' <summary>
    ''' Sends one definition id and its e-mail address to SH_UpdateDefinicjeZdarzen; the connection
    ''' is opened and closed for each call.
    ''' </summary>
    Private Sub UaktualnijDefinicjeZdarzen(ByVal idDefinicji As Decimal, _
                                           ByVal email As String)

        Dim sql_dtadapt As New SqlDataAdapter
        Dim sql_conn As SqlConnection = GlobalMod.Conn
        Dim sql_comm As SqlCommand
        Dim sql_param1, sql_param2 As SqlParameter

        sql_comm = New SqlCommand("SH_UpdateDefinicjeZdarzen", sql_conn)
        sql_comm.CommandType = CommandType.StoredProcedure

        'Utworzenie i dodanie parametrów do komendy update.
        sql_param2 = New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 14)
        sql_param2.Value = idDefinicji
        sql_comm.Parameters.Add(sql_param2)

        sql_param1 = New SqlParameter("@adres_email", SqlDbType.VarChar, 100)
        sql_param1.Value = email
        sql_comm.Parameters.Add(sql_param1)

        sql_dtadapt.SelectCommand = sql_comm

        Try
            sql_conn.Open()
            sql_comm.ExecuteNonQuery()
        Finally
            If sql_conn.State = ConnectionState.Open Then sql_conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Saves every row of the definitions grid, including unchanged ones, with one database call
    ''' per row; an empty box saves an empty string.
    ''' </summary>
    Private Sub bZapisz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZapisz.Click
        Try
            lInfo.Text = ""
            For Each v As GridViewRow In gvDefinicjeZdarzen.Rows
                Dim istniejeTBEmail As TextBox = DirectCast(v.FindControl("tbEmail"), TextBox)
                ' Requires ID_DEFINICJI_ZDARZENIA among the grid's data keys and a tbEmail TextBox
                ' in each row; either missing item throws, and the Catch reports it.
                UaktualnijDefinicjeZdarzen(CDec(gvDefinicjeZdarzen.DataKeys(v.RowIndex).Item("ID_DEFINICJI_ZDARZENIA")), _
                                           istniejeTBEmail.Text.ToString().Trim())
            Next

        Catch ex As Exception
            ' Rows saved before the failure stay saved; the message reports only the first error.
            lInfo.Text = ex.Message
        End Try
    End Sub


End Class
