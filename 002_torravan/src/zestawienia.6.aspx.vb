' Code-behind for a statistics page with two panels: one for shopping carts and one for per-item
' click counts. Each button handler checks any typed dates with IsDate, then resets the
' GridViewSortExpression if it names a column from the other grid. It then reloads the data
' through StatKoszyki or StatKlikalnosc and binds a sorted, filtered DataView to the grid. The
' sort expression and direction are shared by both grids, so each handler falls back to a default
' column when the stored one does not belong to its grid. The database helpers open Conn, run one
' stored procedure, and close the connection in Finally.
Imports System.Web.UI.WebControls

Partial Public Class zestawienia
    Inherits System.Web.UI.Page

#Region "K O S Z Y K I"
    ''' <summary>
    ''' Returns every row produced by SH_SelectPolaListyArtkulow. The adapter is disposed and the
    ''' connection closed even when Fill throws, and the exception still reaches the caller.
    ''' </summary>
    Private Function OdczytPolListy() As DataTable
        Dim polaczenie As SqlClient.SqlConnection = Conn
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SH_SelectPolaListyArtkulow", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim adapter As New SqlClient.SqlDataAdapter()
        adapter.SelectCommand = cmd

        Dim tb As New DataTable()
        Try
            polaczenie.Open()
            adapter.Fill(tb)
        Finally
            adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()
        End Try
        Return tb

    End Function

    Private Function PotwierdzenieKoszyka(ByVal idSesji As String) As Integer
        Dim polaczenie As SqlClient.SqlConnection = Conn
        Dim cmd As New SqlClient.SqlCommand("SH_UpdateKoszykPotwierdzenie", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p_idSesji As New SqlClient.SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        p_idSesji.Value = idSesji
        cmd.Parameters.Add(p_idSesji)

        Dim p_okay As New SqlClient.SqlParameter("@okay", SqlDbType.Int)
        p_okay.Direction = ParameterDirection.Output
        cmd.Parameters.Add(p_okay)

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()
        End Try

        Return p_okay.Value

    End Function

    ''' <summary>
    ''' Only when lInfo holds a message does the page scroll to that label's anchor, so the message
    ''' is visible after the postback.
    ''' </summary>
    Private Sub lInfo_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles lInfo.PreRender
        If lInfo.Text = "" Then Exit Sub
        LabelFocus("lInfo")
    End Sub

    ''' <summary>
    ''' Navigates to the anchor "#a" plus the name, so "lInfo" becomes "#alInfo". The key "SetFocus"
    ''' plus the name keeps the script from being registered twice in one request.
    ''' </summary>
    Private Sub LabelFocus(ByVal lNazwa As String)
        If (Not ClientScript.IsStartupScriptRegistered("SetFocus" + lNazwa)) Then
            Me.Page.ClientScript.RegisterStartupScript(Me.GetType(), "SetFocus" + lNazwa, "<script>window.location.href='#a" + lNazwa + "';</script>")
        End If
    End Sub

    ''' <summary>
    ''' Empty date boxes are allowed. Only non-empty text must pass IsDate; otherwise an error is
    ''' shown and the grid is not rebound.
    ''' </summary>
    Private Sub bFiltrujKoszyki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFiltrujKoszyki.Click
        If tbOdKoszyki.Text.Trim <> "" Then
            If Not IsDate(tbOdKoszyki.Text.Trim) Then
                lErrorKoszyki.Text = "Błędny format daty. (rrrr.MM.dd)"
                Exit Sub
            End If
        End If
        If tbDoKoszyki.Text.Trim <> "" Then
            If Not IsDate(tbDoKoszyki.Text.Trim) Then
                lErrorKoszyki.Text = "Błędny format daty. (rrrr.MM.dd)"
                Exit Sub
            End If
        End If

        ' If the stored sort column belongs to the click grid (for example "KLIKNIECIA"), it is
        ' replaced by "ID_KOSZYKA" so the cart view never sorts on a missing column.
        If GridViewSortExpression <> "ID_KOSZYKA" And GridViewSortExpression <> "NUMER" And GridViewSortExpression <> "ID_SESJI" And GridViewSortExpression <> "UTWORZONY" And GridViewSortExpression <> "EMAIL_WYS" And GridViewSortExpression <> "KLIENT" And GridViewSortExpression <> "STATUS" And GridViewSortExpression <> "WARTOSC" Then GridViewSortExpression = "ID_KOSZYKA"

        ' Returns to the first page because the filtered result may have fewer pages than the
        ' current index.
        gvKoszyki.PageIndex = 0
        gvKoszyki.DataSource = SortDataTableK(StatKoszyki(), True)
        gvKoszyki.DataBind()
    End Sub

    ''' <summary>
    ''' Returns all cart statuses, using the same open, fill and dispose pattern as OdczytPolListy.
    ''' </summary>
    Private Function OdczytajStatusyKoszykow() As DataTable
        Dim polaczenie As SqlClient.SqlConnection = Conn
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SH_SelectStatusKoszyka", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim adapter As New SqlClient.SqlDataAdapter()
        adapter.SelectCommand = cmd

        Dim tb As New DataTable()
        Try
            polaczenie.Open()
            adapter.Fill(tb)
        Finally
            adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()
        End Try
        Return tb
    End Function

    ''' <summary>
    ''' Clears the date and text filters, selects the "wszystkie" status and forces descending order
    ''' before rebinding. The sort column itself is kept.
    ''' </summary>
    Private Sub bCzyscFKoszyki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCzyscFKoszyki.Click
        tbOdKoszyki.Text = ""
        tbDoKoszyki.Text = ""
        tbfiltrKoszyki.Text = ""
        dlStatusKoszyki.SelectedValue = "wszystkie"

        GridViewSortDirection = "DESC"
        gvKoszyki.DataSource = SortDataTableK(StatKoszyki(), True)
        gvKoszyki.DataBind()
    End Sub

    Private Sub bUsunZaznaczoneKoszyki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUsunZaznaczoneKoszyki.Click
        UsunZaznaczoneKoszyki()

        gvKoszyki.DataSource = SortDataTableK(StatKoszyki(), True)
        gvKoszyki.DataBind()
    End Sub

    ''' <summary>
    ''' Visits only the rows of gvKoszyki's current page. Each ticked row is deleted through
    ''' UsunKoszyk, using the ID_KOSZYKA value from the grid's DataKeys.
    ''' </summary>
    Private Sub UsunZaznaczoneKoszyki()
        For Each rowKoszyki As GridViewRow In gvKoszyki.Rows
            Dim cb As CheckBox = CType(rowKoszyki.FindControl("RowLevelCheckBox"), CheckBox)
            If cb.Checked Then
                UsunKoszyk(CType(gvKoszyki.DataKeys(rowKoszyki.RowIndex).Values("ID_KOSZYKA"), Decimal))
            End If
        Next
    End Sub

    Private Sub bUsunKoszykiDoDaty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUsunKoszykiDoDaty.Click
        ' Unlike the filter handlers, this check also rejects an empty box, because IsDate returns
        ' False for an empty string.
        If Not IsDate(tbUsunKoszyki.Text.Trim) Then
            lErrorKoszyki.Text = "Błędny format daty. (rrrr.MM.dd)"
            Exit Sub
        End If
        Try
            Dim data As String = tbUsunKoszyki.Text
            ' Whatever message the procedure returns is shown in lErrorKoszyki, and the grid is
            ' then reloaded to reflect the deletions.
            lErrorKoszyki.Text = UsunKoszyki(data)

            gvKoszyki.DataSource = SortDataTableK(StatKoszyki(), False)
            gvKoszyki.DataBind()
        Finally
        End Try
    End Sub

    Protected Function UsunKoszyki(ByVal data As String) As String
        Dim polaczenie As SqlClient.SqlConnection = Conn
        Dim cmd As New SqlClient.SqlCommand("SH_DeleteKoszykiAdm", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p_data As New SqlClient.SqlParameter("@data", SqlDbType.DateTime, 40)
        p_data.Value = Date.Parse(data)
        cmd.Parameters.Add(p_data)

        Dim p_komunikat As New SqlClient.SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        p_komunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(p_komunikat)

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()
        End Try

        Dim kom As String
        ' A NULL message from the procedure becomes an empty string, so the label is simply
        ' cleared.
        If IsDBNull(p_komunikat.Value) Then kom = "" Else kom = p_komunikat.Value

        Return kom
    End Function

#End Region

#Region "K L I K A L N O Ś Ć"

    ''' <summary>
    ''' Same validation pattern as the cart filter, with errors reported in lInfoKlik.
    ''' </summary>
    Private Sub bFiltrujKlik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFiltrujKlik.Click
        If tbData1Klik.Text.Trim <> "" Then
            If Not IsDate(tbData1Klik.Text.Trim) Then
                lInfoKlik.Text = "Błędny format daty. (rrrr.MM.dd)"
                Exit Sub
            End If
        End If

        If tbData2Klik.Text.Trim <> "" Then
            If Not IsDate(tbData2Klik.Text.Trim) Then
                lInfoKlik.Text = "Błędny format daty. (rrrr.MM.dd)"
                Exit Sub
            End If
        End If

        ' Falls back to sorting by "KLIKNIECIA" when the stored column is not one of this grid's
        ' seven columns.
        If GridViewSortExpression <> "INDEKS_KATALOGOWY" And GridViewSortExpression <> "NAZWA" And GridViewSortExpression <> "ID_MAGAZYNU" And GridViewSortExpression <> "MIN_CZAS" And GridViewSortExpression <> "MAX_CZAS" And GridViewSortExpression <> "KLIKNIECIA" And GridViewSortExpression <> "KLIENT" Then GridViewSortExpression = "KLIKNIECIA"

        gvKlikalnosc.PageIndex = 0

        gvKlikalnosc.DataSource = SortDataTableKlik(StatKlikalnosc(), True)
        gvKlikalnosc.DataBind()
    End Sub

    ''' <summary>
    ''' Builds a filter from the column chosen in dlFiltrKlikalnosc and the escaped search text. For
    ''' column NAZWA and text "abc", the filter is "NAZWA LIKE '%abc%'". The filter is applied only
    ''' while cpeFiltrNumeruKlik reports client state "false". A Nothing table yields an empty view
    ''' and a count of 0.
    ''' </summary>
    Protected Function SortDataTableKlik(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView

        If Not dt Is Nothing Then

            Dim filtr As String = dlFiltrKlikalnosc.SelectedValue & " LIKE '%" & Uzytkownicy.EscapeLike(tbWyszukajKlik.Text) & "%'"

            Dim widok As New DataView(dt)
            If GridViewSortExpression <> String.Empty Then
                Dim direction As String = ""
                ' Passing True reuses the stored direction, so paging keeps the order. Passing
                ' False asks GetSortDirection for the direction instead.
                If isPageIndexChanging = True Then
                    direction = GridViewSortDirection
                Else
                    direction = GetSortDirection()
                End If

                If cpeFiltrNumeruKlik.ClientState = "false" Then widok.RowFilter = filtr

                widok.Sort = GridViewSortExpression.ToString & " " & direction
            Else
                If cpeFiltrNumeruKlik.ClientState = "false" Then widok.RowFilter = filtr
            End If
            ' The count is taken after the row filter, so it shows visible rows rather than total
            ' rows.
            lIlosc.Text = "Ilość wierszy: " & widok.Count
            Return widok
        Else
            lIlosc.Text = "Ilość wierszy: 0"
            Return New DataView()
        End If
    End Function

    ''' <summary>
    ''' Only the header row is passed to RowCreatedEvent. Data and footer rows are left unchanged.
    ''' </summary>
    Private Sub gvKlikalnosc_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvKlikalnosc.RowCreated
        If e.Row.RowType = DataControlRowType.Header Then
            RowCreatedEvent(e)
        End If
    End Sub

    ''' <summary>
    ''' Restores the default view, most clicks first. It clears the dates and search text but leaves
    ''' the grid's PageIndex as it was.
    ''' </summary>
    Private Sub bResetujKlik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bResetujKlik.Click
        tbData1Klik.Text = ""
        tbData2Klik.Text = ""
        tbWyszukajKlik.Text = ""

        GridViewSortDirection = "DESC"
        GridViewSortExpression = "KLIKNIECIA"

        gvKlikalnosc.DataSource = SortDataTableKlik(StatKlikalnosc(), True)
        gvKlikalnosc.DataBind()
    End Sub

#End Region


End Class
