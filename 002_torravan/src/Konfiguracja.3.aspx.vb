' On first load, fills the configuration page's drop-down lists and text boxes from the reader
' methods, then decides which controls are enabled from the loaded selections. ZapisParametrow
' stores one parameter through the SH_UpdateParametry stored procedure and copies it into
' GlobalMod.Param. Restart unloads the application domain and then requests the default page.
Imports System.Data.SqlClient

Partial Public Class Konfiguracja
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs only on the first request, so postbacks keep the user's edited values instead of
        ' reloading them.
        If Not Page.IsPostBack Then

            OdczytajGrupyUzytk()

            dl56.DataSource = OdczytKlasyfikacji()
            dl56.DataValueField = "ID_KLASYFIKACJI"
            dl56.DataTextField = "NAZWA"
            dl56.DataBind()

            dl55.DataSource = OdczytGrupKontr()
            dl55.DataValueField = "ID_GRUPY"
            dl55.DataTextField = "NAZWA"
            dl55.DataBind()

            dlSortujPo.DataSource = OdczytOpcjiSort()
            dlSortujPo.DataValueField = "NAZWA_POLA_MAG"
            dlSortujPo.DataTextField = "NAZWA_POLA_TORRAVAN"
            dlSortujPo.DataBind()

            ZaladujGrupyKlientow()

            OdczytParametrow()

            ' Placed after OdczytParametrow because these checks read the selections it sets.
            If dl34.SelectedValue = "TAK" Then
                tb35.Enabled = True
                tb36.Enabled = True
            Else
                tb35.Enabled = False
                tb36.Enabled = False
            End If

            ' Runs after the dl34 rule, so KARTY disables tb36 even when dl34 is TAK; a value
            ' other than KARTY or LISTA leaves the earlier states.
            If dl60.SelectedValue = "KARTY" Then
                dlCzySklejac.Enabled = False
                tb36.Enabled = False
                dl34.Enabled = False
            ElseIf dl60.SelectedValue = "LISTA" Then
                dlCzySklejac.Enabled = True
                tb36.Enabled = True
                dl34.Enabled = True
            End If

            If dl52.SelectedItem.Text = "NIE" Then
                dlCzyRezerwacjaAutom.Enabled = False
            Else
                dlCzyRezerwacjaAutom.Enabled = True
            End If

            Dim dv As DataTable
            dv = OdczytIlosciWierszy()
            ' Rows with ID_ZAPISU 9 to 12 each fill their matching text box; other rows are
            ' ignored.
            For Each dr As DataRow In dv.Rows
                If dr("ID_ZAPISU") = 9 Then
                    tbIlWierszy9.Text = dr("WARTOSC")
                ElseIf dr("ID_ZAPISU") = 10 Then
                    tbIlWierszy10.Text = dr("WARTOSC")
                ElseIf dr("ID_ZAPISU") = 11 Then
                    tbIlWierszy11.Text = dr("WARTOSC")
                ElseIf dr("ID_ZAPISU") = 12 Then
                    tbIlWierszy12.Text = dr("WARTOSC")
                End If
            Next
        End If

    End Sub

    Protected Sub ZapisParametrow(ByVal id As Integer, ByVal wart As String)
        Dim conn = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_UpdateParametry", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim idkontrah As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        idkontrah.Value = id
        cmd.Parameters.Add(idkontrah)
        Dim ido As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        ido.Value = wart
        cmd.Parameters.Add(ido)
        Dim nazwa As New SqlParameter("@ilosc_parametrow", SqlDbType.Decimal, 9)
        ' The parameter count comes from session key ilParam, so it must be set before saving.
        nazwa.Value = Web.HttpContext.Current.Session("ilParam")
        cmd.Parameters.Add(nazwa)
        Dim retval As New SqlParameter
        retval.Direction = ParameterDirection.ReturnValue
        cmd.Parameters.Add(retval)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
            ' Reached only if the procedure call succeeds, so the cached value and log stay
            ' unchanged on failure; Finally still closes the connection.
            GlobalMod.Param(id) = wart
            ' Parameter 26 is logged with an empty value instead of the saved one.
            If id = 26 Then
                ParamLog(id, "")
            Else
                ParamLog(id, wart)
            End If

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    Private Sub Restart()
        ' Unloads the application domain, then requests the default page on the same host and
        ' discards the downloaded bytes.
        System.Web.HttpRuntime.UnloadAppDomain()
        Dim wc As System.Net.WebClient = Nothing
        Try
            Dim strPage As String = Request.Url.GetLeftPart(UriPartial.Authority) & ResolveUrl("~/default.aspx")
            wc = New System.Net.WebClient()
            Dim bPageData As Byte() = wc.DownloadData(strPage)
        Finally
            wc.Dispose()
        End Try
    End Sub

End Class
