' Lists shop clients in a paged, sortable grid and lets an administrator filter them, change each
' client's group, delete a client or refresh client data, all through stored procedures. Every
' display path re-reads the whole client list with OdczytKlientow, orders it in SortDataTable from
' the sort column and direction held in ViewState, then narrows it in memory with a DataView
' RowFilter built from the search box, the days-since-last-order box and the group list. The group
' table is read once per page instance and shared by the filter list and each row's group list.
' Group changes are saved between JobStop and JobStart calls, and lInfo carries the result message
' to the page.
Option Explicit On
Option Strict Off
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit


Partial Public Class klienci
    Inherits System.Web.UI.Page
    Private serwer As String = OperacjeXml.Odczytaj("serwer")
    Private baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private uzytkownik As String = "appuser"
    Private haslo As String = "<password>"
    Private bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ''' <summary>
    ''' Filled in the field initializer, so the group procedure runs once for each request, before
    ''' Page_Load and the grid events that read it.
    ''' </summary>
    Private dtGrupyKlientow As DataTable = OdczytajGrupyKlientow()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' These defaults only take effect from the next SortDataTable call; the first bind
            ' below shows rows in the order the procedure returns them.
            Me.GridViewSortDirection = "ASC"
            Me.GridViewSortExpression = "NAZWA"
            ' The grid is bound before the "Wszystkie" row is added below, so on the first load
            ' the per-row group lists in RowDataBound get only real groups; on postbacks the field
            ' is re-read without that row.
            gvKlienci.DataSource = OdczytKlientow()
            gvKlienci.PageSize = Data.ilWierszyZestAdm
            gvKlienci.DataBind()

            ' drt is the same DataTable object as the field, not a copy, so the inserted row also
            ' changes dtGrupyKlientow for the rest of this request.
            Dim drt As DataTable = dtGrupyKlientow
            Dim dr As DataRow = drt.NewRow()
            ' Assumes column 0 is the group id and column 1 its name; the value 0 means all
            ' groups, and the filters turn it into "ID_GRUPY_KLIENTA>0", while picking group 3
            ' gives "ID_GRUPY_KLIENTA=3".
            dr(0) = 0
            dr(1) = "Wszystkie"
            drt.Rows.InsertAt(dr, 0)

            dlGrupyKlientow.DataSource = drt
            dlGrupyKlientow.DataValueField = "id_grupy_klienta"
            dlGrupyKlientow.DataTextField = "nazwa_grupy_klienta"
            dlGrupyKlientow.DataBind()

            lInfo.Text = ""
        Else
            lInfo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Current sort direction kept in ViewState across postbacks; it reads as "ASC" when nothing is
    ''' stored yet.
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
    ''' Current sort column kept in ViewState; an empty string means SortDataTable leaves the rows
    ''' unsorted.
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
    ''' Flips the stored direction as a side effect and returns the new value, so each call changes
    ''' the state that later reads see.
    ''' </summary>
    Private Function GetSortDirection() As String
        Select Case Me.GridViewSortDirection
            Case "ASC"
                Me.GridViewSortDirection = "DESC"
            Case "DESC"
                Me.GridViewSortDirection = "ASC"
        End Select
        Return Me.GridViewSortDirection
    End Function

    ''' <summary>
    ''' Rebuilds the view for the new page with the current sort and filters, without flipping the
    ''' direction, because the data source is not kept between postbacks.
    ''' </summary>
    Protected Sub gvKontrahenci_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs)
        Dim dv As New DataView
        dv = SortDataTable(OdczytKlientow(), True)
        Dim tekst_wyszukiwania As String = Uzytkownicy.EscapeLike(tbWyszukaj.Text.Trim)

        ' This filter logic is repeated in the Sorting handler and OdswiezZawartosc; all three
        ' copies must match or paging, sorting and refreshing would show different rows. Example:
        ' search "kra", 30 days, "tak", all groups gives "(MIEJSCOWOSC LIKE '%kra%' OR ...) AND
        ' ILE_DNI_OD_OST_ZAM <= 30 AND ID_GRUPY_KLIENTA>0"; any other dlZlozyli value uses ">=".
        If tbIlDni.Text.Trim <> "" Then
            dv.RowFilter = "(MIEJSCOWOSC LIKE '%" & tekst_wyszukiwania & "%' OR NAZWA LIKE '%" & _
               tekst_wyszukiwania & "%' OR NAZWA_PELNA LIKE '%" & tekst_wyszukiwania & "%' OR NIP LIKE '%" & tekst_wyszukiwania & _
               "%') AND ILE_DNI_OD_OST_ZAM " & _
               IIf(dlZlozyli.SelectedValue = "tak", "<= ", ">= ") & tbIlDni.Text & " AND ID_GRUPY_KLIENTA" & _
               IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
        Else
            ' With no days value, the text clauses are added only when there is search text;
            ' otherwise only the group condition remains.
            If tekst_wyszukiwania <> "" Then
                dv.RowFilter = "(MIEJSCOWOSC LIKE '%" & tekst_wyszukiwania & "%' OR NAZWA LIKE '%" & _
                   tekst_wyszukiwania & "%' OR NAZWA_PELNA LIKE '%" & tekst_wyszukiwania & "%' OR NIP LIKE '%" & tekst_wyszukiwania & _
                   "%')" & _
                   " AND ID_GRUPY_KLIENTA" & IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
            Else
                dv.RowFilter = "ID_GRUPY_KLIENTA" & IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
            End If
        End If

        gvKlienci.DataSource = dv
        gvKlienci.PageIndex = e.NewPageIndex
        gvKlienci.DataBind()
        ' Set last so the label shows the filtered count, replacing the unfiltered counts written
        ' by OdczytKlientow and SortDataTable.
        lCount.Text = dv.Count
    End Sub


    ''' <summary>
    ''' Returns a view over dt ordered by the stored column; with isPageIndexChanging False it flips
    ''' the direction first, which is how a column header click toggles it. A Nothing table gives an
    ''' empty view and a count of "0".
    ''' </summary>
    Protected Function SortDataTable(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView

        If Not dt Is Nothing Then
            'Sort the data.
            Dim dataView As New DataView(dt)
            If Not GridViewSortExpression = String.Empty Then
                If isPageIndexChanging Then
                    ' Example: column "NAZWA" and direction "DESC" give the sort string "NAZWA
                    ' DESC".
                    dataView.Sort = String.Format("{0} {1}", GridViewSortExpression.ToString, GridViewSortDirection)
                Else
                    dataView.Sort = String.Format("{0} {1}", GridViewSortExpression.ToString, GetSortDirection())
                End If
            End If

            lCount.Text = dataView.Count
            Return dataView
        Else
            lCount.Text = "0"
            Return New DataView()
        End If

    End Function

    ''' <summary>
    ''' Trace from ASC: clicking a new column flips to DESC here and back to ASC inside
    ''' SortDataTable, so a new column keeps the previous direction; clicking the same column skips
    ''' this flip, so only SortDataTable flips it to DESC.
    ''' </summary>
    Protected Sub gvKontrahenci_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs)

        'Directiion
        If GridViewSortExpression = e.SortExpression Then
        Else
            Me.GridViewSortDirection = GetSortDirection()
        End If

        'Expression
        Me.GridViewSortExpression = e.SortExpression

        Dim dataView As New DataView
        Dim ktory As Integer = 0

        dataView = SortDataTable(OdczytKlientow(), False)
        Dim tekst_wyszukiwania As String = Uzytkownicy.EscapeLike(tbWyszukaj.Text.Trim)

        If tbIlDni.Text.Trim <> "" Then
            dataView.RowFilter = "(MIEJSCOWOSC LIKE '%" & tekst_wyszukiwania & "%' OR NAZWA LIKE '%" & _
               tekst_wyszukiwania & "%' OR NAZWA_PELNA LIKE '%" & tekst_wyszukiwania & "%' OR NIP LIKE '%" & tekst_wyszukiwania & _
               "%') AND ILE_DNI_OD_OST_ZAM " & _
               IIf(dlZlozyli.SelectedValue = "tak", "<= ", ">= ") & tbIlDni.Text & " AND ID_GRUPY_KLIENTA" & _
                IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
        Else
            If tekst_wyszukiwania <> "" Then
                dataView.RowFilter = "(MIEJSCOWOSC LIKE '%" & tekst_wyszukiwania & "%' OR NAZWA LIKE '%" & _
                       tekst_wyszukiwania & "%' OR NAZWA_PELNA LIKE '%" & tekst_wyszukiwania & "%' OR NIP LIKE '%" & tekst_wyszukiwania & _
                       "%')" & _
                   " AND ID_GRUPY_KLIENTA" & IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
            Else
                dataView.RowFilter = "ID_GRUPY_KLIENTA" & IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
            End If
        End If


        ' A new sort order starts again at the first page.
        gvKlienci.PageIndex = 0
        gvKlienci.DataSource = dataView
        gvKlienci.DataBind()
        lCount.Text = dataView.Count
    End Sub


    ''' <summary>
    ''' Reads every client with SH_SelectKlienci; filtering and sorting happen afterwards in memory.
    ''' The connection is closed in Finally whether or not Fill throws, and the exception then
    ''' reaches the caller.
    ''' </summary>
    Protected Function OdczytKlientow() As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim daKlienci As New SqlDataAdapter()
        Dim cmdKlienci As SqlCommand = New SqlCommand("SH_SelectKlienci", Conn)
        cmdKlienci.CommandType = CommandType.StoredProcedure
        daKlienci.SelectCommand = cmdKlienci

        Dim dt As New DataTable

        Try
            Conn.Open()
            daKlienci.Fill(dt)
        Finally
            daKlienci.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        ' Shows the unfiltered total; callers that filter overwrite it later.
        lCount.Text = dt.Rows.Count

        Return dt

    End Function

    ''' <summary>
    ''' Runs SH_SelectParametr for the given id and returns its output value, or an empty string
    ''' when the procedure leaves it NULL.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim Param As String
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim cmd As SqlCommand = New SqlCommand("SH_SelectParametr", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmId As SqlParameter
        prmId = New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        prmId.Value = parametr
        cmd.Parameters.Add(prmId)

        Dim prmNazwa As SqlParameter
        prmNazwa = New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        prmNazwa.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmNazwa)

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        If IsDBNull(prmNazwa.Value) Then
            Param = ""
        Else
            Param = prmNazwa.Value
        End If

        Return Param
    End Function

    ''' <summary>
    ''' The row index in CommandArgument is the one set in RowCreated, counted within the current
    ''' page, which is also how DataKeys is indexed.
    ''' </summary>
    Private Sub gvKlienci_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvKlienci.RowCommand

        'pobieramy z commandArgument ktory wiersz gridView jest klikniety
        If e.CommandName = "Usun" Then

            Dim index As Integer = Convert.ToInt32(e.CommandArgument)

            'zapamiętanie wartości w kolumnach
            Dim idKlienta As Integer = Convert.ToInt32(gvKlienci.DataKeys(index)("ID_KLIENTA").ToString)

            Dim retVal As String = UsunKlientaZTorravan(idKlienta)

            ' Keeps the current page (no reset) and reapplies sort and filters, then shows the
            ' procedure's message, since OdswiezZawartosc clears lInfo first.
            gvKlienci.PageSize = Data.ilWierszyZestAdm
            OdswiezZawartosc(False)

            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = retVal
        End If
    End Sub

    ''' <summary>
    ''' Fills each row's group list from the shared group table and selects the row's own group;
    ''' that group id must be among the list values, or setting SelectedValue throws.
    ''' </summary>
    Protected Sub gvKontrahenci_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvKlienci.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim idKlienta As String = GlobalMod.Klucze(gvKlienci, e.Row).Values("ID_KLIENTA").ToString()
            Dim idKontrahenta As String = GlobalMod.Klucze(gvKlienci, e.Row).Values("ID_KONTRAHENTA").ToString()
            Dim status As String = GlobalMod.Klucze(gvKlienci, e.Row).Values("STATUS").ToString()
            Dim lista As DropDownList = CType(e.Row.FindControl("dlGrupaKlienta"), DropDownList)

            If dtGrupyKlientow.Rows.Count <> 0 Then
                lista.DataSource = dtGrupyKlientow
                lista.DataValueField = "id_grupy_klienta"
                lista.DataTextField = "nazwa_grupy_klienta"
                lista.DataBind()
                lista.SelectedValue = GlobalMod.Klucze(gvKlienci, e.Row).Values("ID_GRUPY_KLIENTA").ToString()
            End If

            ' Lists disabled here, for rows with no ID_KONTRAHENTA or with status MAG_ZOMBIE, are
            ' skipped by bZapisz_Click, so those clients' groups cannot be saved.
            If idKontrahenta = "" Then
                lista.Enabled = False
                lista.ToolTip = "Kartoteka klienta nie istnieje w Wf-magu. Nie można zmienić grupy klienta."
            End If
            If status = "MAG_ZOMBIE" Then
                lista.Enabled = False
                lista.ToolTip = "Klient usunięty w WF-Magu"
            End If

            Dim ibUsun As ImageButton = CType(e.Row.FindControl("ibUsun"), ImageButton)
            ibUsun.Attributes.Add("onclick", "window.document.getElementById('divInfo').scrollIntoView(true);")
            bAktualizujDane.Attributes.Add("onclick", "window.document.getElementById('divInfo').scrollIntoView(true);")
        End If
    End Sub

    ''' <summary>
    ''' Reads the client groups with SH_SelectGrupyKlientow; an exception from Fill reaches the
    ''' caller after the connection is closed.
    ''' </summary>
    Protected Function OdczytajGrupyKlientow() As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim daGrupy As New SqlDataAdapter()
        Dim cmdGrupy As SqlCommand = New SqlCommand("SH_SelectGrupyKlientow", Conn)
        cmdGrupy.CommandType = CommandType.StoredProcedure
        daGrupy.SelectCommand = cmdGrupy

        Dim dt As New DataTable

        Try
            Conn.Open()
            daGrupy.Fill(dt)
        Finally
            daGrupy.Dispose()
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' RowCreated runs each time rows are built, so the header sort icon and the row
    ''' CommandArgument are set again on every bind.
    ''' </summary>
    Protected Sub gvKontrahenci_RowCreated(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvKlienci.RowCreated

        If e.Row.RowType = DataControlRowType.Header Then
            For Each cell As TableCell In e.Row.Cells
                If cell.HasControls Then
                    Dim link As LinkButton = DirectCast(cell.Controls(0), LinkButton)
                    If link IsNot Nothing Then
                        Dim img As New Image()
                        Select Case Me.GridViewSortDirection
                            Case "ASC"
                                img.ImageUrl = "~/Obrazki/sort_g.gif"
                            Case "DESC"
                                img.ImageUrl = "~/Obrazki/sort_d.gif"
                        End Select

                        ' The arrow image is placed only in the header of the column currently
                        ' sorted, followed by a space, ahead of its link.
                        If GridViewSortExpression = link.CommandArgument Then
                            cell.Controls.AddAt(0, New LiteralControl(" "))
                            cell.Controls.AddAt(0, img)
                        End If
                    End If
                End If
            Next
        ElseIf e.Row.RowType = DataControlRowType.DataRow Then

            'przekazanie przez atrybut CommandArgument unikatowego indeksu wiersza (jako parametr dla RowCommand)
            Dim ibUsun As ImageButton = CType(e.Row.FindControl("ibUsun"), ImageButton)
            ' This index, counted within the current page, is what RowCommand reads back as
            ' CommandArgument.
            ibUsun.CommandArgument = CStr(e.Row.RowIndex)

            Dim imgRodzajKlienta As Image = CType(e.Row.FindControl("imgMag"), Image)
            ' MAG_NIE and MAG_ZOMBIE get their own icons and tooltips; any other status keeps the
            ' image the control already had and gets only the tooltip.
            If GlobalMod.Klucze(gvKlienci, e.Row).Values("STATUS") = "MAG_NIE" Then
                imgRodzajKlienta.ImageUrl = "~/Obrazki/mag_nie.gif"
                imgRodzajKlienta.Attributes.Add("onmouseover", " tooltip('Klient tylko w Torravan');")
                imgRodzajKlienta.Attributes.Add("onmouseout", " exit();")
            ElseIf GlobalMod.Klucze(gvKlienci, e.Row).Values("STATUS") = "MAG_ZOMBIE" Then
                imgRodzajKlienta.ImageUrl = "~/Obrazki/mag_zombie.gif"
                imgRodzajKlienta.Attributes.Add("onmouseover", " tooltip('Usunięty w WF-Magu');")
                imgRodzajKlienta.Attributes.Add("onmouseout", " exit();")
            Else
                imgRodzajKlienta.Attributes.Add("onmouseover", " tooltip('Klient w Torravan i w WF-Magu');")
                imgRodzajKlienta.Attributes.Add("onmouseout", " exit();")
            End If
        End If
    End Sub

    Protected Sub bZapisz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZapisz.Click
        ' Changes are refused while CzyTrwaReplikacja is True; the message asks the user to retry
        ' later.
        If CzyTrwaReplikacja = False Then
            ' The job is stopped while groups are written and started again on both the success
            ' and the failure path.
            JobStop()

            Dim cbGrupy As DropDownList
            Dim wiersz As GridViewRow
            Dim ok As Boolean
            Dim retVal As Integer


            For Each wiersz In gvKlienci.Rows
                cbGrupy = CType(wiersz.FindControl("dlGrupaKlienta"), DropDownList)
                If cbGrupy.Enabled = True Then
                    ' Only enabled lists whose value differs from the row's stored key are
                    ' written. Example: a key group of 2 with the list showing 5 calls
                    ' UaktualnijGrupeKlienta(id, 5).
                    If cbGrupy.SelectedValue.ToString <> gvKlienci.DataKeys(wiersz.RowIndex).Values("ID_GRUPY_KLIENTA").ToString Then
                        ok = UaktualnijGrupeKlienta(CDec(gvKlienci.DataKeys(wiersz.RowIndex).Values("ID_KLIENTA").ToString), CDec(cbGrupy.SelectedValue))
                        ' The loop stops at the first failure; rows already written stay changed.
                        ' UaktualnijGrupeKlienta has already called JobStart in its Catch, so this
                        ' is a second JobStart call.
                        If Not ok Then
                            JobStart()
                            lInfo.CssClass = "obszKomWazne"
                            lInfo.Text = "Zmiany nie zostały zapisane"
                            Exit Sub
                        End If
                    Else
                        retVal = 0
                    End If
                End If
            Next

            JobStart()


            ' Rebinding from the database makes the grid's keys match the saved groups while
            ' keeping the current page.
            OdswiezZawartosc(False)

            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Zapisano zmiany"
        Else
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
        End If
    End Sub

    ''' <summary>
    ''' A new search starts again at the first page of results.
    ''' </summary>
    Private Sub bWyszukaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bWyszukaj.Click
        OdswiezZawartosc(True)
    End Sub

    Private Sub dlGrupyKlientow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlGrupyKlientow.SelectedIndexChanged
        OdswiezZawartosc(True)
    End Sub

    ''' <summary>
    ''' Re-reads, sorts without flipping the direction, filters and rebinds the grid. It clears
    ''' lInfo first, so callers must set their own message after calling it. resetPageIndex is True
    ''' for a new search or group choice and False after save, delete or data refresh.
    ''' </summary>
    Protected Sub OdswiezZawartosc(ByVal resetPageIndex As Boolean)

        lInfo.Text = ""
        Dim dataView As DataView = SortDataTable(OdczytKlientow(), True)
        Dim tekst_wyszukiwania As String = Uzytkownicy.EscapeLike(tbWyszukaj.Text.Trim)


        If tbIlDni.Text.Trim <> "" Then
            dataView.RowFilter = "(MIEJSCOWOSC LIKE '%" & tekst_wyszukiwania & "%' OR NAZWA LIKE '%" & _
               tekst_wyszukiwania & "%' OR NAZWA_PELNA LIKE '%" & tekst_wyszukiwania & "%' OR NIP LIKE '%" & tekst_wyszukiwania & _
               "%') AND ILE_DNI_OD_OST_ZAM " & _
               IIf(dlZlozyli.SelectedValue = "tak", "<= ", ">= ") & tbIlDni.Text & " AND ID_GRUPY_KLIENTA" & _
               IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
        Else
            If tekst_wyszukiwania <> "" Then
                dataView.RowFilter = "(MIEJSCOWOSC LIKE '%" & tekst_wyszukiwania & "%' OR NAZWA LIKE '%" & _
                   tekst_wyszukiwania & "%' OR NAZWA_PELNA LIKE '%" & tekst_wyszukiwania & "%' OR NIP LIKE '%" & tekst_wyszukiwania & _
                   "%')" & _
                   " AND ID_GRUPY_KLIENTA" & IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
            Else
                dataView.RowFilter = "ID_GRUPY_KLIENTA" & IIf(dlGrupyKlientow.SelectedValue = 0, ">", "=") & dlGrupyKlientow.SelectedValue
            End If
        End If

        lCount.Text = dataView.Count
        gvKlienci.DataSource = dataView
        If resetPageIndex Then gvKlienci.PageIndex = 0
        gvKlienci.DataBind()

        ' When no rows match, a neutral message replaces the empty grid.
        If gvKlienci.Rows.Count < 1 Then
            lInfo.CssClass = "obszKomNeutral"
            lInfo.Text = "Brak użytkowników spełniających wybrane kryteria"
        End If
    End Sub

    ''' <summary>
    ''' Sets one client's group with SH_UpdateKlient and returns False instead of throwing; on
    ''' failure it logs the error and calls JobStart, since bZapisz_Click stopped the job before the
    ''' loop.
    ''' </summary>
    Private Function UaktualnijGrupeKlienta(ByVal idKlienta As Decimal, ByVal idGrupyKlienta As Decimal) As Boolean

        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim cmd As SqlCommand = New SqlCommand("SH_UpdateKlient", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdKlienta As SqlParameter
        prmIdKlienta = New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        prmIdKlienta.Value = idKlienta
        cmd.Parameters.Add(prmIdKlienta)

        Dim prmIdGrupyKlienta As SqlParameter
        prmIdGrupyKlienta = New SqlParameter("@id_grupy_klienta", SqlDbType.Decimal, 14)
        prmIdGrupyKlienta.Value = idGrupyKlienta
        cmd.Parameters.Add(prmIdGrupyKlienta)

        ' CommandTimeout is in seconds, so the procedure may run up to 6000 seconds before a
        ' timeout is raised.
        cmd.CommandTimeout = 6000

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            JobStart()
            ErrorLog(ex.Message, "UaktualnijGurpeKlienta")
            Return False
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Runs SH_JobStart with no Catch, so a database error reaches the caller once the connection
    ''' is closed.
    ''' </summary>
    Protected Sub JobStart()

        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim cmd As SqlCommand = New SqlCommand("SH_JobStart", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs SH_JobStop; like JobStart, errors are not caught here.
    ''' </summary>
    Protected Sub JobStop()

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_JobStop", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

    End Sub


    Private Function UsunKlientaZTorravan(ByVal idKlienta As Decimal) As String

        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim cmd As SqlCommand = New SqlCommand("SH_DeleteKlient", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdKlienta As SqlParameter
        prmIdKlienta = New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        prmIdKlienta.Value = idKlienta
        cmd.Parameters.Add(prmIdKlienta)

        Dim prmKomunikat As SqlParameter
        prmKomunikat = New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        prmKomunikat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmKomunikat)

        cmd.CommandTimeout = 6000

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ErrorLog(ex.Message, "UsunKlientaZTorravan")
            Return "Nie udało się usunąć klienta!"
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        If IsDBNull(prmKomunikat.Value) Then
            Return ""
        Else
            Return prmKomunikat.Value
        End If

    End Function

    ''' <summary>
    ''' Appends an entry to App_Data/log.txt with the version, client address with colons removed,
    ''' browser, page and procedure name, time and error text. The whole body is inside Try with an
    ''' empty Catch, so an error while logging never reaches the caller.
    ''' </summary>
    Private Sub ErrorLog(ByVal wiadomosc As String, ByVal procedura As String)
        Try

            Dim message As String = ""

            message = "Wersja aplikacji: " & Wersja & vbCrLf
            message &= "Adres: " & Request.ServerVariables("REMOTE_ADDR").Replace(":", "") & " ; Klient: " & Request.ServerVariables("HTTP_USER_AGENT") & vbCrLf
            message &= "Strona: klienci.aspx [" & procedura & "]" & vbCrLf & vbCrLf
            message &= "Data: " & CStr(Date.Now) & vbCrLf
            message &= "Blad: " & vbCrLf & wiadomosc & vbCrLf
            message &= " -------------------------- " & vbCrLf

            Dim path As String = Server.MapPath("~/App_Data/log.txt")
            Dim sw As IO.StreamWriter = IO.File.AppendText(path)
            Try
                sw.WriteLine(message)
            Finally
                sw.Close()
            End Try

        Catch ex As Exception
        End Try
    End Sub

    Private Sub bAktualizujDane_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAktualizujDane.Click
        AktualizacjaDanychKlientow()
        ' The refresh keeps the filter, sort and page; it clears lInfo, so the update's message is kept.
        Dim kom As String = lInfo.Text, styl As String = lInfo.CssClass
        ' PageSize is reapplied before the rebind, as in the delete path.
        gvKlienci.PageSize = Data.ilWierszyZestAdm
        OdswiezZawartosc(False)
        lInfo.CssClass = styl : lInfo.Text = kom
    End Sub


    ''' <summary>
    ''' Runs SH_UpdateKlienciWgMaga and reports the outcome only through lInfo; the success message
    ''' is set after ExecuteNonQuery, so it appears only when the procedure finishes without an
    ''' exception.
    ''' </summary>
    Private Sub AktualizacjaDanychKlientow()
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim cmd As SqlCommand = New SqlCommand("SH_UpdateKlienciWgMaga", Conn)
        cmd.CommandType = CommandType.StoredProcedure

        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Dane zostały zaktualizowane"
        Catch ex As Exception
            ' On failure the error is logged and a message is shown.
            ErrorLog(ex.Message, "AktualizacjaDanychKlientow")
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Nie udało się zaktualizować danych"
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs just before lInfo is rendered, so it sees whichever message the last handler set; with
    ''' no text, nothing is scrolled.
    ''' </summary>
    Private Sub lInfo_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles lInfo.PreRender

        If lInfo.Text = "" Then
            Return
        End If

        'poniższy kod przewija do miejsca wyświetlania komunikatu. 'Przewininie jest nastarczające
        If Not ClientScript.IsStartupScriptRegistered("SetFocus") Then
            Page.ClientScript.RegisterStartupScript(Me.GetType(), "SetFocus", "ScrollToElement(document.getElementById('divInfo'))", True)
        End If
    End Sub
End Class
