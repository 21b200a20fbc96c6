Partial Public Class _Defaulta
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The first request shows the settings of App_Data/ustawienia.xml; postbacks keep what the
    ''' lists hold.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Odczytaj runs only on the first request, so on a postback it does not replace the lists'
        ' current choices.
        If Not Page.IsPostBack Then
            Odczytaj()
        End If
    End Sub

    ''' <summary>
    ''' Server and shop database from the settings file, the warehouse databases with the one in
    ''' the file chosen, its companies with parameter 11 and its warehouses with parameter 16.
    ''' </summary>
    Private Sub Odczytaj()
        ' The order matters: WypelnijFirmy reads the database chosen by WypelnijBazy, and
        ' WypelnijMagazyny reads the company chosen by WypelnijFirmy.
        tbSerwer.Text = OperacjeXml.Odczytaj("serwer")
        tbBazaSklep.Text = OperacjeXml.Odczytaj("bazasklep")
        WypelnijBazy(OperacjeXml.Odczytaj("bazamag"))
        WypelnijFirmy(GlobalMod.Param(11))
        WypelnijMagazyny(GlobalMod.Param(16))
    End Sub

    ''' <summary>
    ''' The warehouse program's databases as its register in master lists them.
    ''' </summary>
    Private Sub WypelnijBazy(ByVal wybrana As String)
        lErrors.Text = ""
        ' Clearing first means that a failed read leaves the list empty rather than holding the
        ' previous items.
        dlBazyMaga.Items.Clear()
        Try
            dlBazyMaga.DataSource = Odczyt("SELECT DBNAZWA FROM master.dbo.WAPRODBREG WHERE PRGKOD=3 ORDER BY DBNAZWA")
            dlBazyMaga.DataValueField = "DBNAZWA"
            dlBazyMaga.DataTextField = "DBNAZWA"
            dlBazyMaga.DataBind()
        Catch ex As Exception
            lErrors.Text = "Nie można odczytać listy baz programu WF-Mag: " & ex.Message
        End Try
        Wybierz(dlBazyMaga, wybrana)
    End Sub

    Private Sub WypelnijFirmy(ByVal wybrana As String)
        lErrors2.Text = ""
        dlFirmy.Items.Clear()
        ' With no database chosen, the companies list stays empty, and so does the warehouse list
        ' that depends on it.
        If dlBazyMaga.SelectedValue <> "" Then
            Try
                ' Companies are read from the database currently chosen in dlBazyMaga.
                dlFirmy.DataSource = Odczyt("SELECT ID_FIRMY, NAZWA FROM [" & dlBazyMaga.SelectedValue & "].dbo.FIRMA ORDER BY NAZWA")
                dlFirmy.DataValueField = "ID_FIRMY"
                dlFirmy.DataTextField = "NAZWA"
                dlFirmy.DataBind()
            Catch ex As Exception
                lErrors2.Text = "Nie można odczytać firm z bazy " & dlBazyMaga.SelectedValue & ": " & ex.Message
            End Try
        End If
        Wybierz(dlFirmy, wybrana)
    End Sub

    Private Sub WypelnijMagazyny(ByVal wybrany As String)
        lErrors3.Text = ""
        dlDomyslnyMagazyn.Items.Clear()
        If dlFirmy.SelectedValue <> "" Then
            Try
                ' Only the warehouses of the chosen company are listed, and the company id is
                ' passed as a parameter.
                dlDomyslnyMagazyn.DataSource = Odczyt("SELECT ID_MAGAZYNU, NAZWA FROM [" & dlBazyMaga.SelectedValue & "].dbo.MAGAZYN WHERE ID_FIRMY=@id_firmy ORDER BY NAZWA", New SqlParameter("@id_firmy", dlFirmy.SelectedValue))
                dlDomyslnyMagazyn.DataValueField = "ID_MAGAZYNU"
                dlDomyslnyMagazyn.DataTextField = "NAZWA"
                dlDomyslnyMagazyn.DataBind()
            Catch ex As Exception
                lErrors3.Text = "Nie można odczytać magazynów z bazy " & dlBazyMaga.SelectedValue & ": " & ex.Message
            End Try
        End If
        Wybierz(dlDomyslnyMagazyn, wybrany)
    End Sub

    ''' <summary>
    ''' Chooses the item of that value; a value the list lacks leaves its first item chosen.
    ''' </summary>
    Private Sub Wybierz(ByVal lista As DropDownList, ByVal wartosc As String)
        If lista.Items.FindByValue(wartosc) IsNot Nothing Then
            lista.SelectedValue = wartosc
        End If
    End Sub

    ''' <summary>
    ''' Each query opens and closes the shared connection and returns a filled DataTable. With no
    ''' parameters passed, AddRange receives an empty array.
    ''' </summary>
    Private Function Odczyt(ByVal kwerenda As String, ByVal ParamArray parametry() As SqlParameter) As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter()
        Dim cmd As New SqlCommand(kwerenda, conn)
        cmd.Parameters.AddRange(parametry)
        da.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            conn.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The same save as the configuration page's (SH_UpdateParametry), with the in-memory copy.
    ''' </summary>
    Private Sub ZapisParametru(ByVal id As Integer, ByVal wart As String)
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_UpdateParametry", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add(New SqlParameter("@id_parametru", SqlDbType.Decimal, 9) With {.Value = id})
        cmd.Parameters.Add(New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50) With {.Value = wart})
        ' When the session holds no ilParam, DBNull is sent.
        cmd.Parameters.Add(New SqlParameter("@ilosc_parametrow", SqlDbType.Decimal, 9) With {.Value = IIf(Session("ilParam") Is Nothing, DBNull.Value, Session("ilParam"))})
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
            ' The in-memory copy is updated only after the procedure succeeds, so a failed save
            ' leaves GlobalMod.Param unchanged.
            GlobalMod.Param(id) = wart
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    Protected Sub dlBazyMaga_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlBazyMaga.SelectedIndexChanged
        ' Lists are reloaded down the chain while trying to keep the previous choices by value.
        ' For example, a company id that also exists in the new database stays selected.
        WypelnijFirmy(dlFirmy.SelectedValue)
        WypelnijMagazyny(dlDomyslnyMagazyn.SelectedValue)
    End Sub

    Protected Sub dlFirmy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlFirmy.SelectedIndexChanged
        WypelnijMagazyny(dlDomyslnyMagazyn.SelectedValue)
    End Sub

    Protected Sub bOdczytBaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOdczytBaz.Click
        ' All three lists are re-read from the database, and the current choices are kept where
        ' they still exist.
        WypelnijBazy(dlBazyMaga.SelectedValue)
        WypelnijFirmy(dlFirmy.SelectedValue)
        WypelnijMagazyny(dlDomyslnyMagazyn.SelectedValue)
    End Sub

    Protected Sub bOdczytaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOdczytaj.Click
        lArtwBazie.Text = ""
        ' This discards unsaved edits by reading the settings file and parameters again.
        Odczytaj()
    End Sub

    ''' <summary>
    ''' Writes the settings file; the application start reads it, so the new connection is used
    ''' after the application restarts. Company and default warehouse are parameters 11 and 16.
    ''' </summary>
    Protected Sub bZapisz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZapisz.Click
        lArtwBazie.Text = ""
        ' Nothing is saved while any validator on the page fails.
        If Not Page.IsValid Then Exit Sub

        OperacjeXml.Zapisz("serwer", tbSerwer.Text.Trim)
        OperacjeXml.Zapisz("bazasklep", tbBazaSklep.Text.Trim)
        ' An empty list selection leaves the stored value as it was instead of overwriting it.
        If dlBazyMaga.SelectedValue <> "" Then OperacjeXml.Zapisz("bazamag", dlBazyMaga.SelectedValue)
        If dlFirmy.SelectedValue <> "" Then ZapisParametru(11, dlFirmy.SelectedValue)
        If dlDomyslnyMagazyn.SelectedValue <> "" Then ZapisParametru(16, dlDomyslnyMagazyn.SelectedValue)

        lArtwBazie.Text = "Parametry połączeń zostały zapisane. Będą używane po ponownym uruchomieniu aplikacji."
    End Sub

End Class
