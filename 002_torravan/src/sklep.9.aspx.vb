' Loads the sort-by options for the shop page by running a stored procedure with the current
' session's user id, and returns the rows as a DataTable.
Imports System
Imports AjaxControlToolkit
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security

Partial Public Class sklep
    Inherits System.Web.UI.Page

    Private Function OdczytOpcjiSortowania() As DataTable
        Dim adapter As New SqlDataAdapter
        Dim cn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectPolaWyszukiwaniaSortujPo", cn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim param = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' Only a session user id above 1 is passed; an id of 1 or lower, for example 1, sends NULL
        ' instead.
        If HttpContext.Current.Session("idUzytkownika") > 1 Then param.Value = HttpContext.Current.Session("idUzytkownika") Else param.Value = DBNull.Value
        cmd.Parameters.Add(param)
        adapter.SelectCommand = cmd
        Dim dt = New DataTable
        Try
            cn.Open()
            adapter.Fill(dt)
        Finally
            adapter.Dispose()
            ' Closing in Finally keeps a failed Fill from leaving the connection open, while the
            ' exception still propagates to the caller.
            If (cn.State = ConnectionState.Open) Then cn.Close()
        End Try
        Return dt
    End Function


End Class
