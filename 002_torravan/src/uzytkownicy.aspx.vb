' An admin page that lists the shop's users in a grid that can be sorted, paged and searched, with
' buttons to edit or delete each user. On every request the full list is read again through the
' SH_SelectUzytkownicy stored procedure. Sorting and paging wrap that table in a DataView, and the
' search box adds a RowFilter to it. The sort column and sort direction are kept in ViewState
' between postbacks. Row buttons carry their row index, which RowCommand turns into a data key.
' Status messages go to lInfo, which is cleared on every load and scrolled into view when it is
' set.
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.Web.Configuration
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Mail
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web.Security


Public Class Uzytkownicy
    Inherits System.Web.UI.Page
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "dbuser"
    Dim haslo As String = "<password>"
    ''' <summary>
    ''' A new page instance is created for each request, so this table starts empty every time and
    ''' OdczytUzytkownikow fills it.
    ''' </summary>
    Dim dtUzytkownicy As New DataTable
    Dim dvUzytkownicy As DataView

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The first request stores the default sort state of NAZWISKO_U ascending, and binds the
        ' table in the order the procedure returns it.
        If Not Page.IsPostBack Then
            Me.GridViewSortDirection = "ASC"
            Me.GridViewSortExpression = "NAZWISKO_U"
            gvUzytkownicy.DataSource = OdczytUzytkownikow()
            gvUzytkownicy.PageSize = ilWierszyZestAdm
            gvUzytkownicy.DataBind()

        End If
        ' The Label keeps its text in ViewState, so it is cleared here before the event handlers
        ' run; otherwise an old message would show again on the next postback.
        lInfo.Text = ""
    End Sub

    Private Property GridViewSortDirection() As String
        Get
            ' ViewState("SortDirection") is Nothing until it is first set, so it defaults to
            ' "ASC". The sort expression below defaults to an empty string in the same way.
            Return IIf(ViewState("SortDirection") = Nothing, "ASC", _
                ViewState("SortDirection"))
        End Get
        Set(ByVal value As String)
            ViewState("SortDirection") = value
        End Set
    End Property

    Private Property GridViewSortExpression() As String
        Get
            Return IIf(ViewState("SortExpression") = Nothing, [String].Empty, _
                ViewState("SortExpression"))
        End Get
        Set(ByVal value As String)
            ViewState("SortExpression") = value
        End Set
    End Property

    ''' <summary>
    ''' Flips the stored direction and returns the new value. For example, "ASC" becomes "DESC". Any
    ''' value other than ASC or DESC is left as it is.
    ''' </summary>
    Private Function GetSortDirection() As String
        Select Case GridViewSortDirection
            Case "ASC"
                GridViewSortDirection = "DESC"
                Exit Select
            Case "DESC"
                GridViewSortDirection = "ASC"
                Exit Select
        End Select
        Return GridViewSortDirection
    End Function


    ''' <summary>
    ''' Paging rebuilds the view without flipping the direction (isPageIndexChanging = True). It
    ''' applies the search filter again when the box has text, so that paging through search results
    ''' keeps them filtered.
    ''' </summary>
    Protected Sub gvUzytkownicy_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        Dim dvStrona As DataView = SortDataTable(OdczytUzytkownikow(), True)
        If tbWyszukaj.Text.Trim() <> "" Then
            dvStrona.RowFilter = FiltrWyszukiwania()
            lCount.Text = dvStrona.Count
        End If
        gvUzytkownicy.DataSource = dvStrona
        gvUzytkownicy.PageIndex = e.NewPageIndex
        gvUzytkownicy.DataBind()
    End Sub

    ''' <summary>
    ''' With isPageIndexChanging = True, the stored direction is used as it is. With False,
    ''' GetSortDirection flips it first. An empty sort expression leaves the view unsorted. A
    ''' Nothing table gives an empty view and a count of "0".
    ''' </summary>
    Protected Function SortDataTable(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView
        If dt IsNot Nothing Then
            Dim dataView As New DataView(dt)
            If GridViewSortExpression <> [String].Empty Then
                If isPageIndexChanging Then
                    dataView.Sort = [String].Format("{0} {1}", GridViewSortExpression, GridViewSortDirection)
                Else
                    dataView.Sort = GridViewSortExpression.ToString() & " " & GetSortDirection()
                End If
            End If
            lCount.Text = dataView.Count
            Return dataView
        Else
            lCount.Text = "0"
            Return New DataView()
        End If
    End Function

    Protected Sub gvUzytkownicy_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs)
        ' Clicking the column that is already sorted flips the direction only once, inside
        ' SortDataTable: NAZWISKO_U ASC becomes DESC. A different column flips it here and again
        ' in SortDataTable, so it keeps the current direction. If the stored direction is DESC and
        ' EMAIL_U is clicked, the result is EMAIL_U DESC.
        If GridViewSortExpression = e.SortExpression Then
        Else
            GridViewSortDirection = GetSortDirection()
        End If
        GridViewSortExpression = e.SortExpression

        Dim pageIndex As Integer = gvUzytkownicy.PageIndex
        gvUzytkownicy.DataSource = SortDataTable(OdczytUzytkownikow(), False)
        gvUzytkownicy.DataBind()
        gvUzytkownicy.PageIndex = pageIndex
    End Sub

    ''' <summary>
    ''' The connection is opened explicitly and is closed in Finally, so a failed Fill still
    ''' releases it. The row count is written to lCount before the caller applies any filter.
    ''' </summary>
    Protected Function OdczytUzytkownikow() As DataTable
        Dim connection As SqlConnection = Conn
        Dim command As New SqlCommand("SH_SelectUzytkownicy", connection)
        command.CommandType = CommandType.StoredProcedure

            Dim adapter As New SqlDataAdapter
            adapter.SelectCommand = command
            Try
                connection.Open()
                adapter.Fill(dtUzytkownicy)
            Finally
                adapter.Dispose()
                If connection.State = System.Data.ConnectionState.Open Then
                    connection.Close()
                End If
            End Try
            lCount.Text = dtUzytkownicy.Rows.Count
            Return (dtUzytkownicy)

    End Function

    Protected Sub bDodaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDodaj.Click
        HttpContext.Current.Response.Redirect("~/Admin/uzytkownikdodaj.aspx")
    End Sub

    ''' <summary>
    ''' CommandArgument holds the row index that RowCreated set. The user id comes from DataKeys at
    ''' that index.
    ''' </summary>
    Private Sub gvUzytkownicy_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvUzytkownicy.RowCommand
        If e.CommandName = "Edytuj" Then
            Dim szcz As Integer = Convert.ToInt32(e.CommandArgument)
            Dim gvRow As GridViewRow = gvUzytkownicy.Rows(szcz)
            Dim id_uzytkownika As Integer = Convert.ToInt32(gvUzytkownicy.DataKeys(szcz).Value)
            HttpContext.Current.Response.Redirect("~/Admin/uzytkownikedycja.aspx?id=" & id_uzytkownika)
        ElseIf e.CommandName = "Usun" Then
            Dim vIdUzyt As Integer = Convert.ToInt32(e.CommandArgument)
            Dim id As Integer = Convert.ToInt32(gvUzytkownicy.DataKeys(vIdUzyt).Value)
            ' The user with id 1 is protected. An alert is registered in its place, and no delete
            ' call is made.
            If id = 1 Then
                Dim scriptstring As String = "<script language=JavaScript>"
                scriptstring &= "alert('Nie można usunąć konta administratora !');"
                scriptstring &= "</script>"
                If Not ClientScript.IsStartupScriptRegistered("clientScript") Then
                    ClientScript.RegisterStartupScript(GetType(System.Web.UI.Page), "clientScript", scriptstring)
                End If
                id = 0
            Else
                ' The procedure's output message is shown in lInfo. The list is then read again so
                ' that the deleted row disappears.
                Dim vKom As String = UsunUzytkownika(id)
                lInfo.CssClass = Komunikaty.Styl(13)
                lInfo.Text = vKom
                gvUzytkownicy.DataSource = OdczytUzytkownikow()
                gvUzytkownicy.DataBind()
            End If
        End If
    End Sub

    ''' <summary>
    ''' RowCreated also runs when the grid is rebuilt from ViewState, so the buttons get their index
    ''' on postbacks that do not bind data.
    ''' </summary>
    Protected Sub gvUzytkownicy_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvUzytkownicy.RowCreated
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim ImgB As ImageButton = e.Row.FindControl("bUsun")
            ImgB.CommandArgument = e.Row.RowIndex
            Dim ImgE As ImageButton = e.Row.FindControl("bEdytuj")
            ImgE.CommandArgument = e.Row.RowIndex
        ElseIf e.Row.RowType = DataControlRowType.Header Then
            ' Each header cell whose first control is the sort LinkButton can get an arrow image.
            ' Only the cell whose CommandArgument matches the stored sort expression gets one,
            ' placed before the link and followed by a space.
            For Each hcell As TableCell In e.Row.Cells
                If hcell.HasControls Then
                    Dim sorthLink As LinkButton = DirectCast(hcell.Controls(0), LinkButton)
                    If sorthLink IsNot Nothing Then
                        Dim sortIcon As New Image()
                        If GridViewSortDirection = "ASC" Then
                            sortIcon.ImageUrl = "~/Obrazki/sort_g.gif"
                        ElseIf GridViewSortDirection = "DESC" Then
                            sortIcon.ImageUrl = "~/Obrazki/sort_d.gif"
                        End If
                        If GridViewSortExpression = sorthLink.CommandArgument Then
                            hcell.Controls.AddAt(0, New LiteralControl(" "))
                            hcell.Controls.AddAt(0, sortIcon)
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Protected Sub gvUzytkownicy_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvUzytkownicy.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim ImgB As ImageButton = e.Row.FindControl("bUsun")
            ' Adds a confirmation dialog built from the text of cells 1 and 2.
            ' JavaScriptStringEncode escapes quotes so that the names cannot end the script
            ' string. If the user cancels, confirm returns false and the postback does not happen.
            ImgB.Attributes.Add("onclick", "javascript:return confirm('Czy na pewno usunąć użytkownika " & HttpUtility.JavaScriptStringEncode(e.Row.Cells(1).Text & e.Row.Cells(2).Text) & "')")
        End If
    End Sub

    Protected Function UsunUzytkownika(ByVal id As Integer) As String
        Dim connection As SqlConnection = Conn
        Dim command As New SqlCommand("SH_DeleteUzytkownicy", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim paramId As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        paramId.Value = id
        command.Parameters.Add(paramId)
        Dim komunikat As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        komunikat.Direction = System.Data.ParameterDirection.Output
        command.Parameters.Add(komunikat)

        Try
            connection.Open()
            command.ExecuteNonQuery()
        Finally
            If connection.State = System.Data.ConnectionState.Open Then
                connection.Close()
            End If
        End Try
        UsunUzytkownika = komunikat.Value
    End Function


    ''' <summary>
    ''' Reads a single parameter value through SH_SelectParametr, using an output parameter of up to
    ''' 50 characters. The connection is closed in Finally, in the same way as in the other database
    ''' calls.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim connection As SqlConnection = Conn
        Dim command As New SqlCommand("SH_SelectParametr", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim paramId As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        paramId.Value = parametr
        command.Parameters.Add(paramId)
        Dim paramProd As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        paramProd.Direction = System.Data.ParameterDirection.Output
        command.Parameters.Add(paramProd)

        Try
            connection.Open()
            command.ExecuteNonQuery()
        Finally
            If connection.State = System.Data.ConnectionState.Open Then
                connection.Close()
            End If
        End Try


        Return (paramProd.Value)
    End Function

    Private Sub bWyszukaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWyszukaj.Click
        OdswiezZawartosc()
    End Sub

    ''' <summary>
    ''' The search runs over a freshly read table. When nothing matches, a neutral message is shown
    ''' in place of an empty grid.
    ''' </summary>
    Protected Sub OdswiezZawartosc()

        Dim dvUzytkownicy As New DataView(OdczytUzytkownikow())
        dvUzytkownicy.RowFilter = FiltrWyszukiwania()

        lCount.Text = dvUzytkownicy.Count()
        gvUzytkownicy.DataSource = dvUzytkownicy
        gvUzytkownicy.DataBind()

        If gvUzytkownicy.Rows.Count < 1 Then
            lInfo.CssClass = "obszKomNeutral"
            lInfo.Text = "Brak użytkowników spełniających wybrane kryteria"
        End If
    End Sub

    ''' <summary>
    ''' The search box as a RowFilter over surname, full name, e-mail and NIP.
    ''' </summary>
    Private Function FiltrWyszukiwania() As String
        ' The text is trimmed and escaped before it is placed between % wildcards. For example,
        ' "Kow" gives "NAZWISKO_U LIKE '%Kow%' OR NAME_PELNA ..." across all four columns.
        Dim vSzukany As String = EscapeLike(tbWyszukaj.Text.Trim())
        Return "NAZWISKO_U LIKE '%" & vSzukany & "%' OR" & _
               " NAZWA_PELNA LIKE '%" & vSzukany & "%' OR" & _
               " EMAIL_U LIKE '%" & vSzukany & "%' OR" & _
               " NIP LIKE '%" & vSzukany & "%'"
    End Function

    ''' <summary>
    ''' DataView LIKE treats * and % as wildcards, so these characters are wrapped in brackets to
    ''' match them literally; brackets are wrapped the same way. A single quote is doubled so the
    ''' filter string literal stays closed. For example, "50%" becomes "50[%]" and "O'Brien" becomes
    ''' "O''Brien".
    ''' </summary>
    Friend Shared Function EscapeLike(ByVal tekst As String) As String
        Dim sb As New StringBuilder()
        For Each ch As Char In tekst
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Registers, at most once per name, a script that jumps to the anchor "#a" followed by the
    ''' name. For lInfo the anchor is "#alInfo".
    ''' </summary>
    Private Sub LabelFocus(ByVal lNazwa As String)
        If Not ClientScript.IsStartupScriptRegistered("SetFocus" & lNazwa) Then
            Me.Page.ClientScript.RegisterStartupScript( _
                Me.GetType(), "SetFocus" & lNazwa, _
                "<script>window.location.href='#a" + lNazwa + "';</script>")
        End If
    End Sub

    ''' <summary>
    ''' PreRender runs after the event handlers, so the jump is added only when one of them has left
    ''' a message in lInfo.
    ''' </summary>
    Private Sub lInfo_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles lInfo.PreRender
        If lInfo.Text = "" Then
            Exit Sub
        End If
        LabelFocus("lInfo")
    End Sub

End Class
