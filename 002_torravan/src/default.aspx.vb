Imports System.Web.HttpContext
Imports System.Data.SqlClient
Imports System.Data
Imports System.Web
Imports po = torravan

''' <summary>
''' Entry page with no content of its own. Every request is redirected based on the license state,
''' the maintenance parameter and the B2B parameter.
''' </summary>
Public Class _default
    Inherits System.Web.UI.Page
    Private serwer As String = OperacjeXml.Odczytaj("serwer")
    Private baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private uzytkownik As String = "portemaster"
    Private haslo As String = "CHANGE_ME_PASSWORD"
    Private bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ''' <summary>
    ''' Init runs before Load. A license flag of "N" or "X" sends the user to the error page with
    ''' that flag as id, and Redirect ends the response, so the checks in Page_Load do not run.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        'sprawdzenie wersji licencji
        If Application("wersjaOk") = "N" Then
            Web.HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=N")
        ElseIf Application("wersjaOk") = "X" Then
            Web.HttpContext.Current.Response.Redirect("~/Info/blad.aspx?id=X")
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'odczyt parametru - maintance mode
        If GlobalMod.Param(32) = "TAK" Then
            Response.Redirect("~/tech.aspx")
        Else
            If GlobalMod.Param(8) = "TAK" Then
                ' In B2B mode only a session with a positive idUzytkownika reaches the shop. A
                ' missing session value compares as zero, so that user goes to b2b.aspx.
                If Web.HttpContext.Current.Session("idUzytkownika") > 0 Then
                    Response.Redirect("~/sklep.aspx")
                Else
                    Response.Redirect("~/b2b.aspx")
                End If
            Else
                Response.Redirect("~/sklep.aspx")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads one parameter by id through the output parameter of SH_SelectParametr.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim par As String
        Dim cn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_SelectParametr", cn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim sqlP1 As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        sqlP1.Value = parametr
        cmd.Parameters.Add(sqlP1)
        Dim sqlP2 As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        sqlP2.Direction = ParameterDirection.Output
        cmd.Parameters.Add(sqlP2)
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        ' A database NULL becomes an empty string, so callers never receive DBNull.
        If IsDBNull(sqlP2.Value) Then
            par = ""
        Else
            par = sqlP2.Value
        End If
        Return par
    End Function

End Class
