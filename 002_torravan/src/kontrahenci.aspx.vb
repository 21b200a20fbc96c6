Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class kontrahenci
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The info label is cleared on every request, so an import message shows only once.
        lInfo.Text = ""
        If Not Page.IsPostBack Then
            ' On the first load, the grid is sorted by NAZWA_MAG ascending.
            Me.GridViewSortDirection = "ASC"
            Me.GridViewSortExpression = "NAZWA_MAG"
            gvKontrahenci.PageSize = Data.ilWierszyZestAdm
            OdswiezZawartosc(True)
        End If
    End Sub

    Private Property GridViewSortDirection() As String
        Get
            ' With nothing stored in ViewState, the direction is ASC.
            Return IIf(ViewState("SortDirection") = Nothing, "ASC", ViewState("SortDirection"))
        End Get
        Set(ByVal value As String)
            ViewState("SortDirection") = value
        End Set
    End Property

    Private Property GridViewSortExpression() As String
        Get
            ' An empty expression means WybraniKontrahenci applies no sort.
            Return IIf(ViewState("SortExpression") = Nothing, String.Empty, ViewState("SortExpression"))
        End Get
        Set(ByVal value As String)
            ViewState("SortExpression") = value
        End Set
    End Property

    Protected Sub gvKontrahenci_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs)
        ' The data is read again for every page change, with the current search and sort applied.
        gvKontrahenci.DataSource = WybraniKontrahenci()
        gvKontrahenci.PageIndex = e.NewPageIndex
        gvKontrahenci.DataBind()
    End Sub

    ''' <summary>
    ''' Clicking the sorted column again flips the direction; another column starts ascending.
    ''' </summary>
    Protected Sub gvKontrahenci_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        ' For example, if NAZWA_MAG ASC is clicked again, it becomes DESC; clicking NIP_MAG then
        ' gives NIP_MAG ASC.
        If GridViewSortExpression = e.SortExpression Then
            Me.GridViewSortDirection = IIf(Me.GridViewSortDirection = "ASC", "DESC", "ASC")
        Else
            Me.GridViewSortDirection = "ASC"
        End If
        Me.GridViewSortExpression = e.SortExpression
        ' A new sort always returns to the first page.
        OdswiezZawartosc(True)
    End Sub

    Private Sub bWyszukaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWyszukaj.Click
        OdswiezZawartosc(True)
    End Sub

    ''' <summary>
    ''' Only the checked rows of the current grid page are imported; a contractor that is a client
    ''' already (ID_KLIENTA) is left out.
    ''' </summary>
    Private Sub bImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bImport.Click
        Dim zaznaczonych As Integer = 0
        Dim ile As Integer = 0
        For Each wiersz As GridViewRow In gvKontrahenci.Rows
            ' The grid's DataKeys must hold ID_KLIENTA and ID_KONTRAHENTA. A checked row that is
            ' already a client counts as checked but not as imported; for example, three checked
            ' rows with one client give "Zaimportowano kontrahentów: 2".
            If CType(wiersz.FindControl("RowLevelCheckBox"), CheckBox).Checked Then
                zaznaczonych += 1
                If IsDBNull(gvKontrahenci.DataKeys(wiersz.RowIndex).Values("ID_KLIENTA")) Then
                    If Not ImportujKontrahenta(CDec(gvKontrahenci.DataKeys(wiersz.RowIndex).Values("ID_KONTRAHENTA"))) Then
                        lInfo.Text = "Nie udało się zaimportować kontrahentów"
                        ' The first failure stops the loop; rows imported before it stay imported,
                        ' and the grid is not refreshed.
                        Exit Sub
                    End If
                    ile += 1
                End If
            End If
        Next

        If zaznaczonych = 0 Then
            lInfo.Text = "Nie zaznaczono żadnego kontrahenta"
        Else
            ' Rebinding without resetting the page keeps the user on the same grid page.
            OdswiezZawartosc(False)
            lInfo.Text = "Zaimportowano kontrahentów: " & ile
        End If
    End Sub

    Protected Sub OdswiezZawartosc(ByVal resetPageIndex As Boolean)
        gvKontrahenci.DataSource = WybraniKontrahenci()
        If resetPageIndex Then gvKontrahenci.PageIndex = 0
        gvKontrahenci.DataBind()
    End Sub

    ''' <summary>
    ''' The contractors whose name, full name or NIP holds the searched text, sorted as chosen;
    ''' lCount receives their number.
    ''' </summary>
    Private Function WybraniKontrahenci() As DataView
        Dim dataView As New DataView(OdczytKontrahentow())
        Dim tekst_wyszukiwania As String = Uzytkownicy.EscapeLike(tbWyszukaj.Text.Trim)
        If tekst_wyszukiwania <> "" Then
            ' The filter runs in memory on the DataView; a row matches when any of the three
            ' columns contains the text.
            dataView.RowFilter = "NAZWA_MAG LIKE '%" & tekst_wyszukiwania & "%' OR NAZWA_PELNA LIKE '%" & _
               tekst_wyszukiwania & "%' OR NIP_MAG LIKE '%" & tekst_wyszukiwania & "%'"
        End If
        If GridViewSortExpression <> String.Empty Then
            ' For example, this gives "NAZWA_MAG DESC".
            dataView.Sort = GridViewSortExpression & " " & GridViewSortDirection
        End If
        ' The count is taken after the filter, so it shows the number of matches, not the full
        ' list.
        lCount.Text = dataView.Count
        Return dataView
    End Function

    Protected Function OdczytKontrahentow() As DataTable
        ' The whole list is read on every call; searching and sorting happen afterwards in
        ' WybraniKontrahenci.
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter()
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectKontrahenci", Conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        Dim dt As New DataTable
        Try
            Conn.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return dt
    End Function

    Private Function ImportujKontrahenta(ByVal idKontrahenta As Decimal) As Boolean
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_InsertKlient", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdKontrahenta As New SqlParameter("@id_kontrahenta", SqlDbType.Decimal, 14)
        prmIdKontrahenta.Value = idKontrahenta
        cmd.Parameters.Add(prmIdKontrahenta)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            admlog.Log(ex.Message, "kontrahenci.aspx [ImportujKontrahenta]")
            Return False
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return True
    End Function

End Class
