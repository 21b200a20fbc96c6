' Shows administrative statistics. A drop-down is filled with the list of reports, and one of
' several grids is filled from its own stored procedure. On the first request, Page_Load binds the
' list and either the baskets grid or the active-sessions grid. After that, each paging or sorting
' handler runs its query again, passes the rows through a sort helper, and rebinds the grid. The
' sort column and direction live in ViewState and are shared by all the grids; RowCreated handlers
' read them to put a direction image in the sorted header. Every loader opens the connection from
' Conn, fills a table, closes the connection and writes the row count to lIlosc.
Imports System.Web
Imports System.Web.HttpServerUtility
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class zestawienia
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' On the first request the drop-down is bound and one grid is shown. On postbacks nothing is
    ''' rebound here; the paging and sorting handlers reload their own data.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            dlStatystyki.DataSource = OdczytZestawien()
            dlStatystyki.DataTextField = "NAZWA_ZESTAWIENIA"
            dlStatystyki.DataValueField = "ID_ZESTAWIENIA"
            dlStatystyki.DataBind()

            ' When idStrony equals 6, value 6 is also selected in the drop-down so that it matches
            ' the baskets view being shown. Any other value falls back to the active-sessions
            ' view.
            If idStrony = 6 Then
                dlStatystyki.SelectedValue = 6
                mvStatystyki.SetActiveView(Me.vKoszyki)
                gvKoszyki.PageSize = ilWierszyZestAdm
                gvKoszyki.DataSource = StatKoszyki()
                gvKoszyki.DataBind()

            Else
                mvStatystyki.SetActiveView(vAktywneSesje)
                gvAktywneSesje.PageSize = ilWierszyZestAdm
                gvAktywneSesje.DataSource = StatSesja()
                gvAktywneSesje.DataBind()
            End If
        Else
            ' Labels keep their text across postbacks, so messages from the previous request are
            ' cleared here, before the control event handlers run and may set new ones.
            lInfoZam.Text = ""
            linfoHist.Text = ""
            lInfo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Reads the list of reports with no parameters; Page_Load binds its NAZWA_ZESTAWIENIA and
    ''' ID_ZESTAWIENIA columns to the drop-down.
    ''' </summary>
    Private Function OdczytZestawien() As DataTable
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_SelectZestawienia", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure

        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataTable
        Try
            ' The connection is opened explicitly, so Fill leaves it open and the Finally block
            ' has to close it. The state check covers the case where Open itself fails.
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            daSelect.Dispose()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        Return tabelaIstniejace
    End Function


    ''' <summary>
    ''' Sends bazamag and Param entries 11 and 37, each as varchar(50). Unlike the other loaders, it
    ''' clears lIlosc instead of showing a row count.
    ''' </summary>
    Private Function StatIlosciowa() As DataTable
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_StatArtykuly", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure

        Dim parameterBazamag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parameterBazamag.Value = bazamag
        cmdSelect.Parameters.Add(parameterBazamag)

        Dim parameterIdFirmy As New SqlParameter("@id_firmy", SqlDbType.VarChar, 50)
        parameterIdFirmy.Value = Param(11)
        cmdSelect.Parameters.Add(parameterIdFirmy)

        Dim parameterpoleOpisu As New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50)
        parameterpoleOpisu.Value = Param(37)
        cmdSelect.Parameters.Add(parameterpoleOpisu)

        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataTable
        Try
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            daSelect.Dispose()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        lIlosc.Text = ""

        Return tabelaIstniejace
    End Function

    ''' <summary>
    ''' Returns a DataSet rather than a DataTable. The count line and the callers read Tables(0), so
    ''' the procedure has to return at least one result set.
    ''' </summary>
    Private Function StatZamowienia() As DataSet
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_SelectZamowieniaAdm", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure

        Dim parameterBaza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parameterBaza_mag.Value = bazamag
        cmdSelect.Parameters.Add(parameterBaza_mag)

        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataSet
        Try
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            daSelect.Dispose()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        lIlosc.Text = "Ilość wierszy: " & tabelaIstniejace.Tables(0).Rows.Count

        Return tabelaIstniejace
    End Function

    Private Function StatSesja() As DataTable
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_SelectAktywneSesje", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure

        Dim parameterCzyLokalne As New SqlParameter("@czy_sesje_lokalne", SqlDbType.VarChar, 50)
        parameterCzyLokalne.Value = Param(53)
        cmdSelect.Parameters.Add(parameterCzyLokalne)

        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataTable
        Try
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            daSelect.Dispose()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        ' Every loader writes to the same lIlosc label, so it shows the count from whichever
        ' loader ran last in the request.
        lIlosc.Text = "Ilość wierszy: " & tabelaIstniejace.Rows.Count

        Return tabelaIstniejace
    End Function

    Private Function StatHistoriaSesji() As DataTable
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_SelectHistoriaSesji", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure

        Dim parameterCzyLokalne As New SqlParameter("@czy_sesje_lokalne", SqlDbType.VarChar, 50)
        parameterCzyLokalne.Value = Param(53)
        cmdSelect.Parameters.Add(parameterCzyLokalne)

        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataTable
        Try
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            daSelect.Dispose()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        lIlosc.Text = "Ilość wierszy: " & tabelaIstniejace.Rows.Count

        Return tabelaIstniejace
    End Function

    ''' <summary>
    ''' Takes no parameters. It is called on first load when idStrony is 6, and again by the baskets
    ''' paging and sorting handlers.
    ''' </summary>
    Private Function StatKoszyki() As DataTable
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_SelectKoszykiAdm", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure

        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataTable
        Try
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        lIlosc.Text = "Ilość wierszy: " & tabelaIstniejace.Rows.Count

        Return tabelaIstniejace
    End Function

    Private Function StatAktywnoscUzytkownikow() As DataTable
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_SelectAktywnoscUzytkownikow", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure

        Dim parameterCzyLokalne As New SqlParameter("@czy_sesje_lokalne", SqlDbType.VarChar, 50)
        parameterCzyLokalne.Value = Param(53)
        cmdSelect.Parameters.Add(parameterCzyLokalne)

        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataTable
        Try
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            daSelect.Dispose()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        lIlosc.Text = "Ilość wierszy: " & tabelaIstniejace.Rows.Count

        Return tabelaIstniejace
    End Function

    ''' <summary>
    ''' Turns the optional date range into whole-day counts since Epoch and passes them as two
    ''' integers, so the procedure compares day numbers rather than dates.
    ''' </summary>
    Private Function StatKlikalnosc() As DataTable
        Dim daSelect As New SqlDataAdapter
        Dim connection As SqlConnection = Conn
        Dim cmdSelect As New SqlCommand("SH_SelectKlikalnoscArtykulow", connection)
        cmdSelect.CommandType = CommandType.StoredProcedure


        Dim data1 As DateTime
        Dim data2 As DateTime
        Dim dlug As Integer
        Dim dlug1 As Integer

        ' The text boxes are read only when the filter panel's client state is "false" and at
        ' least one date is filled in. Otherwise the fixed pair 1 and 99999 is sent.
        If cpeFiltrNumeruKlik.ClientState = "false" And (tbData1Klik.Text.Trim <> "" Or tbData2Klik.Text.Trim <> "") Then
            Dim Epoch As Date = "1800.12.28"
            ' An empty start date falls back to Epoch itself, which gives a count of 0, and an
            ' empty end date uses Today. Text becomes a Date through an implicit string
            ' conversion, so the handlers call DatyKlikPoprawne first.
            If tbData1Klik.Text.Trim = "" Then
                data1 = "1800.12.28"
            Else
                data1 = tbData1Klik.Text.Trim
            End If

            If tbData2Klik.Text.Trim = "" Then
                data2 = Today
            Else
                data2 = tbData2Klik.Text.Trim
            End If
            ' Example: a start of 1801.01.07 is 10 days after 1800.12.28 and an end of 1801.01.02
            ' is 5. Since 10 > 5 the values are swapped to dlug1 = 5 and dlug = 10, so a reversed
            ' range still works.
            dlug1 = CInt(DateDiff(DateInterval.Day, Epoch, data1))
            dlug = CInt(DateDiff(DateInterval.Day, Epoch, data2))
            If dlug1 > dlug Then
                Dim tmp As Integer = dlug
                dlug = dlug1
                dlug1 = tmp
            End If
        Else
            dlug = 99999
            dlug1 = 1
        End If

        ' The smaller day count goes to @data_pocz and the larger to @data_konc, both as Int.
        Dim parameterDataKonc As New SqlParameter("@data_pocz", SqlDbType.Int, 12)
        parameterDataKonc.Value = dlug1
        cmdSelect.Parameters.Add(parameterDataKonc)

        Dim parameterDataPocz As New SqlParameter("@data_konc", SqlDbType.Int, 12)
        parameterDataPocz.Value = dlug
        cmdSelect.Parameters.Add(parameterDataPocz)


        daSelect.SelectCommand = cmdSelect
        Dim tabelaIstniejace As New DataTable
        Try
            connection.Open()
            daSelect.Fill(tabelaIstniejace)
        Finally
            daSelect.Dispose()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        lIlosc.Text = "Ilość wierszy: " & tabelaIstniejace.Rows.Count

        Return tabelaIstniejace
    End Function


    ''' <summary>
    ''' Reads one setting through an output parameter rather than a result set, which is why
    ''' ExecuteNonQuery is enough. A DBNull output is returned as an empty string.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim command As SqlCommand

        Dim wynik As String
        Dim connection As SqlConnection = Conn
        command = New SqlCommand("SH_SelectParametr", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim parameterIdParametru As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        parameterIdParametru.Value = parametr
        command.Parameters.Add(parameterIdParametru)

        Dim parameterWartoscParametru As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        parameterWartoscParametru.Direction = ParameterDirection.Output
        command.Parameters.Add(parameterWartoscParametru)

        Try
            connection.Open()
            command.ExecuteNonQuery()
        Finally

            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        If IsDBNull(parameterWartoscParametru.Value) Then
            wynik = ""
        Else
            wynik = CStr(parameterWartoscParametru.Value)
        End If

        Return wynik
    End Function
    ''' <summary>
    ''' Paging handlers run their query again, call the sort helper with True as the paging case,
    ''' set the new page index and bind. No rows are kept between requests.
    ''' </summary>
    Protected Sub gvZamowienia_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        ' Only the first table of the DataSet returned by StatZamowienia is sorted and shown.
        gvZamowienia.DataSource = SortDataTable(StatZamowienia.Tables(0), True)
        gvZamowienia.PageIndex = e.NewPageIndex
        gvZamowienia.DataBind()
    End Sub

    Protected Sub gvAktywneSesje_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        gvAktywneSesje.DataSource = SortDataTable(StatSesja, True)
        gvAktywneSesje.PageIndex = e.NewPageIndex
        gvAktywneSesje.DataBind()
    End Sub

    Protected Sub gvKoszyki_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        gvKoszyki.DataSource = SortDataTableK(StatKoszyki, True)
        gvKoszyki.PageIndex = e.NewPageIndex
        gvKoszyki.DataBind()
    End Sub

    Protected Sub gvHistoriaSesji_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        gvHistoriaSesji.DataSource = SortDataTableH(StatHistoriaSesji, True)
        gvHistoriaSesji.PageIndex = e.NewPageIndex
        gvHistoriaSesji.DataBind()
    End Sub

    Protected Sub gvAktywnoscUzytkownikow_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        gvAktywnoscUzytkownikow.DataSource = SortDataTableU(StatAktywnoscUzytkownikow, True)
        gvAktywnoscUzytkownikow.PageIndex = e.NewPageIndex
        gvAktywnoscUzytkownikow.DataBind()
    End Sub

    ''' <summary>
    ''' As bFiltrujKlik, a malformed date is refused with its message, but only while the open
    ''' filter panel has the dates read.
    ''' </summary>
    Private Function DatyKlikPoprawne() As Boolean
        ' The check is skipped whenever the panel state is not "false", matching StatKlikalnosc,
        ' which ignores the text boxes in that case.
        If cpeFiltrNumeruKlik.ClientState <> "false" Then Return True
        ' Empty boxes pass; only non-empty text that IsDate rejects fails.
        If (tbData1Klik.Text.Trim <> "" AndAlso Not IsDate(tbData1Klik.Text.Trim)) OrElse (tbData2Klik.Text.Trim <> "" AndAlso Not IsDate(tbData2Klik.Text.Trim)) Then
            lInfoKlik.Text = "Błędny format daty. (rrrr.MM.dd)"
            Return False
        End If
        Return True
    End Function

    Protected Sub gvKlikalnosc_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        ' Returns before StatKlikalnosc, so unparsable text never reaches its Date conversion. The
        ' grid keeps its current page and lInfoKlik shows the message.
        If Not DatyKlikPoprawne() Then Exit Sub
        gvKlikalnosc.DataSource = SortDataTableKlik(StatKlikalnosc, True)
        gvKlikalnosc.PageIndex = e.NewPageIndex
        gvKlikalnosc.DataBind()
    End Sub

    ''' <summary>
    ''' All grids share one sort column and direction in ViewState. Clicking a different column
    ''' toggles the direction here; the column is then stored, the data is read again, sorted with
    ''' the flag False and bound from the first page.
    ''' </summary>
    Protected Sub gvZamowienia_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        ' With the empty Then branch, a repeat click on the same column leaves the direction
        ' untouched here. Any toggle in that case comes from the helper called with False, as
        ' SortDataTableOld does through GetSortDirection.
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If

        GridViewSortExpression = e.SortExpression
        Dim pageIndex As Integer = gvZamowienia.PageIndex
        ' The page index is reset before binding, so the sorted grid starts from the first page.
        gvZamowienia.PageIndex = 0
        gvZamowienia.DataSource = SortDataTable(StatZamowienia.Tables(0), False)
        gvZamowienia.DataBind()
    End Sub
    Protected Sub gvAktywneSesje_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If

        GridViewSortExpression = e.SortExpression

        Dim pageIndex As Integer = gvAktywneSesje.PageIndex
        gvAktywneSesje.PageIndex = 0
        gvAktywneSesje.DataSource = SortDataTable(StatSesja, False)
        gvAktywneSesje.DataBind()
    End Sub
    Protected Sub gvHistoriaSesji_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If

        GridViewSortExpression = e.SortExpression

        Dim pageIndex As Integer = gvHistoriaSesji.PageIndex
        gvHistoriaSesji.PageIndex = 0
        gvHistoriaSesji.DataSource = SortDataTableH(StatHistoriaSesji, False)
        gvHistoriaSesji.DataBind()
    End Sub

    Protected Sub gvKoszyki_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If

        GridViewSortExpression = e.SortExpression

        Dim pageIndex As Integer = gvKoszyki.PageIndex
        gvKoszyki.PageIndex = 0
        gvKoszyki.DataSource = SortDataTableK(StatKoszyki, False)
        gvKoszyki.DataBind()
    End Sub

    Protected Sub gvAktywnoscUzytkownikow_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If

        GridViewSortExpression = e.SortExpression

        Dim pageIndex As Integer = gvAktywnoscUzytkownikow.PageIndex
        gvAktywnoscUzytkownikow.PageIndex = 0
        gvAktywnoscUzytkownikow.DataSource = SortDataTableU(StatAktywnoscUzytkownikow, False)
        gvAktywnoscUzytkownikow.DataBind()
    End Sub

    ''' <summary>
    ''' The dates are validated before the shared sort state is touched, so a rejected click leaves
    ''' both the sort column and the direction unchanged.
    ''' </summary>
    Protected Sub gvKlikalnosc_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        If Not DatyKlikPoprawne() Then Exit Sub
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If

        GridViewSortExpression = e.SortExpression
        Dim pageIndex As Integer = gvKlikalnosc.PageIndex
        gvKlikalnosc.PageIndex = 0
        gvKlikalnosc.DataSource = SortDataTableKlik(StatKlikalnosc, False)
        gvKlikalnosc.DataBind()
    End Sub

    ''' <summary>
    ''' Header rows of this grid get the sort image through RowCreatedEvent; data rows get nothing
    ''' extra.
    ''' </summary>
    Protected Sub gvZamowienia_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvZamowienia.RowCreated
        RowCreatedEvent(e)
    End Sub

    ''' <summary>
    ''' Data rows get a link to the session-events page and the header row gets the sort image.
    ''' Other row types are left alone.
    ''' </summary>
    Private Sub gvHistoriaSesji_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvHistoriaSesji.RowCreated
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' The row template has to contain a LinkButton with the ID lbIdSesji, because the next
            ' lines use the result of FindControl directly.
            Dim Button1 As LinkButton = CType(e.Row.FindControl("lbIdSesji"), LinkButton)

            Button1.Attributes.Add("onmouseover", "tooltip('Przejdź do podglądu sesji');")
            Button1.Attributes.Add("onmouseout", "exit();")
            ' The session ID is the "ID_SESJI" value that GlobalMod.Klucze returns for this row.
            ' It is URL-encoded so it stays a single query-string value.
            Button1.PostBackUrl = "~/Admin/zdarzenia.aspx?id=" + HttpUtility.UrlEncode(GlobalMod.Klucze(Me.gvHistoriaSesji, e.Row).Values("ID_SESJI").ToString)
        ElseIf e.Row.RowType = DataControlRowType.Header Then
            RowCreatedEvent(e)
        End If
    End Sub
    Private Sub gvAktywnoscUzytkownikow_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvAktywnoscUzytkownikow.RowCreated
        RowCreatedEvent(e)
    End Sub

    Private Sub gvAktywneSesje_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvAktywneSesje.RowCreated
        RowCreatedEvent(e)
    End Sub

    ''' <summary>
    ''' Marks the sorted column. An arrow image for the stored direction is inserted before each
    ''' header LinkButton whose CommandArgument equals the stored sort column.
    ''' </summary>
    Protected Sub RowCreatedEvent(ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs)
        If e.Row.RowType = DataControlRowType.DataRow Then

        ElseIf e.Row.RowType = DataControlRowType.Header Then
            For Each cell As TableCell In e.Row.Cells
                If cell.HasControls Then
                    ' In sortable header cells the sort LinkButton is the first control, and CType
                    ' requires that type.
                    Dim link As LinkButton = CType(cell.Controls(0), LinkButton)
                    If Not link Is Nothing Then
                        Dim img As Image = New Image
                        If GridViewSortDirection = "ASC" Then
                            img.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf GridViewSortDirection = "DESC" Then
                            img.ImageUrl = "~/Obrazki/sort_d.gif"

                        End If
                        ' A header LinkButton's CommandArgument holds the column's sort
                        ' expression, the same value that the Sorting handlers store from
                        ' e.SortExpression.
                        If GridViewSortExpression = link.CommandArgument Then

                            ' Both inserts go to index 0, so the final order is image, space,
                            ' link: the image is inserted last in order to end up first.
                            cell.Controls.AddAt(0, New LiteralControl(" "))
                            cell.Controls.AddAt(0, img)
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' A Nothing table gives an empty view, and an empty sort column leaves the rows unsorted. In
    ''' the paging case the stored direction is reused; otherwise GetSortDirection flips it, so
    ''' "ID_SESJI ASC" becomes "ID_SESJI DESC".
    ''' </summary>
    Protected Function SortDataTableOld(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView
        If Not dt Is Nothing Then
            'Create a DataView from the DataTable
            Dim dv As New DataView(dt)

            If GridViewSortExpression <> String.Empty Then
                If isPageIndexChanging Then
                    dv.Sort = String.Format("{0} {1}", GridViewSortExpression, GridViewSortDirection)
                Else
                    dv.Sort = GridViewSortExpression.ToString + " " + GetSortDirection()
                End If
            End If


            Return dv
        Else
            Return New DataView()
        End If
    End Function

    ''' <summary>
    ''' Kept in ViewState so it survives postbacks; it reads as "ASC" until a value is stored.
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
    ''' Reads as an empty string until a Sorting handler stores a column, and SortDataTableOld then
    ''' leaves the view unsorted.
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
    ''' Each call changes state: ASC becomes DESC and the next call turns it back to ASC. Any other
    ''' stored value is returned unchanged.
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
End Class
