' Keeps the web application's shared settings in module-level fields, so every page and request
' sees the same values. StartupLoad stores the warehouse database name and the connection string,
' then fills the caches through stored procedures: the parameter table, metatags, the description
' field name, the default sort field and, when enabled, the company header. Each reader gets a
' fresh connection from Conn, opens it and closes it in Finally, so an exception still propagates
' to the caller. Param and DomyslneSortowanie index dtParametry directly, so the parameters must
' be loaded before they are used.
Imports System.Data.SqlClient

Public Module GlobalMod
    ''' <summary>
    ''' Parameter rows from SH_SelectParametry. A parameter's id is its row position plus one, and
    ''' its value is in column 2.
    ''' </summary>
    Private dtParametry As DataTable
    Private sqlConStr As String
    Private ver As String = "2014.1.1"
    ''' <summary>
    ''' Cached by OdczytajNazwePolaOpis. In VB, Nothing = "" is True, so an unset field also
    ''' triggers a database read.
    ''' </summary>
    Private poleOpisName As String
    Private bazaM As String
    Private dtMeta As DataTable
    Private sNaglowek As String
    Private sUrl As String

    Public Property serverURL() As String
        Get
            Return sUrl
        End Get
        Set(ByVal value As String)
            sUrl = value
        End Set
    End Property

    Public Property Bazamag() As String
        Get
            Return bazaM
        End Get
        Set(ByVal value As String)
            bazaM = value
        End Set
    End Property

    ''' <summary>
    ''' Each Get returns a new, unopened connection. Set keeps only the connection string, and the
    ''' caller still owns the connection it passed in.
    ''' </summary>
    Public Property Conn() As SqlConnection
        Get
            Return New SqlConnection(sqlConStr)
        End Get
        Set(ByVal value As SqlConnection)
            sqlConStr = value.ConnectionString
        End Set
    End Property

    Public Property Params() As DataTable
        Get
            ' Loads the parameters from the database on first use and caches them.
            Return If(dtParametry Is Nothing, OdczytParametrow(), dtParametry)
        End Get
        Set(ByVal value As DataTable)
            dtParametry = value
        End Set
    End Property

    ''' <summary>
    ''' The id is 1-based, so Param(57) reads row 56, column 2. Nothing is loaded here, so
    ''' dtParametry must already be filled.
    ''' </summary>
    Public Property Param(ByVal id As Integer) As String
        Get
            Return IIf(IsDBNull(dtParametry.Rows(id - 1)(2).ToString()), "", dtParametry.Rows(id - 1)(2).ToString())
        End Get
        Set(ByVal value As String)
            dtParametry.Rows(id - 1)(2) = value
        End Set
    End Property

    Public Property Metatag(ByVal id As Integer) As String
        Get
            ' On the first call this loads every metatag into dtMeta and returns the one for id.
            ' After that it reads the cache, and DBNull becomes "".
            Return IIf(dtMeta Is Nothing, OdczytMetatagow(id), IIf(IsDBNull(dtMeta.Rows(id - 1)(2)), "", dtMeta.Rows(id - 1)(2)))
        End Get
        Set(ByVal value As String)
            ' The database is written first, and the cached row is updated only after the update
            ' succeeds.
            ZapisMetatagu(id, value)
            dtMeta.Rows(id - 1)(2) = value
        End Set
    End Property

    Public ReadOnly Property NazwaPolaOpis() As String
        Get
            ' Field id 4 is read once, and the result is kept in poleOpisName.
            Return IIf(poleOpisName = "", OdczytajNazwePolaOpis(4), poleOpisName)
        End Get
    End Property

    Public ReadOnly Property CzyTrwaReplikacja() As String
        Get
            Return CzyReplikacja()
        End Get
    End Property

    Public ReadOnly Property Wersja() As String
        Get
            Return ver
        End Get
    End Property

    Public Property Naglowek() As String
        Get
            ' Both Nothing and "" cause OdczytajNaglowek to reload the header and cache it.
            Return IIf(sNaglowek = "", OdczytajNaglowek(), sNaglowek)
        End Get
        Set(ByVal value As String)
            sNaglowek = value
        End Set
    End Property

    Public Sub setSqlConnString(ByVal serwer As String, ByVal baza As String)
        ' Integrated Security=False, so SQL Server authentication uses the User Id and password
        ' given in the string. The baza argument becomes the Initial Catalog.
        sqlConStr = "Initial Catalog=" & baza & ";Data Source=" & serwer & ";Integrated Security=False;User Id=<db-user>;password=<db-password>;"
    End Sub

    ''' <summary>
    ''' Rows are indexed from 0 here, so rows 42, 59, 33 and 16 are Param(43), Param(60), Param(34)
    ''' and Param(17). For example, with Param(60)="LISTA", Param(43)="NAZWA", Param(34)="NIE" and
    ''' Param(17)="TAK", the result is "NAZWA_DLUGA". Any other Param(43) value is returned
    ''' unchanged.
    ''' </summary>
    Public Function DomyslneSortowanie()
        Dim pole As String = dtParametry.Rows(42)(2)
        If dtParametry.Rows(59)(2) = "LISTA" Then
            If pole = "NAZWA" Then
                If dtParametry.Rows(33)(2) = "TAK" Then
                    pole = "NAZWA"
                ElseIf dtParametry.Rows(16)(2) = "TAK" Then
                    pole = "NAZWA_DLUGA"
                Else
                    pole = "NAZWA"
                End If
            End If
        End If
        Return pole
    End Function

    Private Function OdczytParametrow() As DataTable
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter()
        Dim cmd As New SqlCommand("SH_SelectParametry", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        ' The new table replaces the cache before Fill runs. If Fill throws, Params sees a
        ' non-Nothing empty table and does not reload it.
        dtParametry = New DataTable
        Try
            conn.Open()
            da.Fill(dtParametry)
        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        Return dtParametry
    End Function

    Private Function OdczytMetatagow(ByVal id As Integer) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter()
        Dim cmd As New SqlCommand("SH_SelectMetatagi", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            conn.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        ' The whole table is cached, so later Metatag reads skip the database.
        dtMeta = dt
        If dtMeta.Rows.Count > 0 Then
            ' An empty result returns "" without indexing a row. A DBNull value gives a single
            ' space here.
            Return IIf(IsDBNull(dtMeta.Rows(id - 1)(2)), " ", dtMeta.Rows(id - 1)(2))
        Else : Return ""
        End If
    End Function

    Private Sub ZapisMetatagu(ByVal id As Integer, ByVal wart As String)
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_UpdateMetatag", conn)
        cmd.CommandType = CommandType.StoredProcedure
        ' The tag id is sent as a decimal, and the content as varchar of up to 1000 characters.
        Dim params2 As New SqlParameter("@id_taga", SqlDbType.Decimal, 9)
        params2.Value = id
        cmd.Parameters.Add(params2)
        Dim params3 As New SqlParameter("@zawartosc", SqlDbType.VarChar, 1000)
        params3.Value = wart
        cmd.Parameters.Add(params3)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    Private Function CzyReplikacja() As Boolean
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("RT_CzyTrwaReplikacja", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim params2 As New SqlParameter("@trwa", SqlDbType.Bit, 1)
        params2.Direction = ParameterDirection.Output
        cmd.Parameters.Add(params2)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        ' The output parameter is still readable after the connection closes. The result is True
        ' only when the procedure set @trwa to 1.
        If params2.Value = True Then
            Return True
        Else : Return False
        End If
    End Function

    Private Function OdczytajNazwePolaOpis(ByVal idPola As Decimal) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter()
        Dim cmd As New SqlCommand("SH_SelectPoleWyszukiwania", conn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim params As New SqlParameter("@id_pola", SqlDbType.Decimal, 14)
        params.Value = idPola
        cmd.Parameters.Add(params)
        da.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            conn.Open()
            da.Fill(dt)
            ' The value is cached only when Fill succeeds. An empty result throws at Rows(0).
            poleOpisName = dt.Rows(0)(2).ToString()
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
            da.Dispose()
        End Try
        Return IIf(IsDBNull(dt.Rows(0)(2).ToString()), "", dt.Rows(0)(2).ToString())
    End Function

    Private Function OdczytajNaglowek() As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter()
        Dim cmd As New SqlCommand("SH_SelectNaglowekFirmy", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        Dim dt As New DataTable
        Try
            conn.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        ' The header is the first column of the first row.
        sNaglowek = dt.Rows(0)(0)
        Return dt.Rows(0)(0)
    End Function

    ''' <summary>
    ''' The order matters. Every reader needs the connection string, and both DomyslneSortowanie and
    ''' Param(57) index dtParametry, so the parameters must load first. The result of
    ''' DomyslneSortowanie is discarded here.
    ''' </summary>
    Public Sub StartupLoad(ByVal serwer As String, ByVal bazaTorravan As String, ByVal bazaMaga As String)
        Bazamag = bazaMaga
        setSqlConnString(serwer, bazaTorravan)
        OdczytParametrow()
        OdczytMetatagow(1)
        DomyslneSortowanie()
        OdczytajNazwePolaOpis(4)
        If Param(57) = "TAK" Then
            OdczytajNaglowek()
        End If
    End Sub

    Public Sub PrzeladujParametry()
        ' Only the parameters are reloaded. The metatags, header and description field name keep
        ' their cached values.
        OdczytParametrow()
    End Sub

    ''' <summary>Ids of the shop's parameters (Param(id)) that the pages name.</summary>
    Public Enum ParametrySystemu
        CzyZablokowacSklep = 8
        NazwaPlikuRegulaminu = 10
        ID_firmy = 11
        Login = 25
        LogoNaStronieGlownej = 29
        ''' <summary>
        ''' Shares id 29 with LogoNaStronieGlownej, so both names read the same parameter.
        ''' </summary>
        Ikona = 29
        TrybTechniczny = 32
        CzySesjeLokalne = 53
    End Enum

    ''' <summary>Ids of the events that DodajZdarzenie logs (the subjects in Email.Temat).</summary>
    Public Enum ZdarzeniaSystemowe
        OperatorSklepuKonczySesje = 2
        WyslanoZamowienie = 7
        PrzeslanoMaile = 8
    End Enum
    ''' <summary>
    ''' The keys of a grid's row. Mono's GridView adds a row's DataKey only after its RowCreated and
    ''' RowDataBound, so while the grid is being bound they are read from the row's data item.
    ''' </summary>
    Public Function Klucze(ByVal grid As System.Web.UI.WebControls.GridView, ByVal wiersz As System.Web.UI.WebControls.GridViewRow) As System.Web.UI.WebControls.DataKey
        ' A row without a data item is not being bound, so the grid's own DataKeys entry at
        ' RowIndex is already there.
        If wiersz.DataItem Is Nothing Then Return grid.DataKeys(wiersz.RowIndex)
        Dim wartosci As New System.Collections.Specialized.OrderedDictionary
        For Each nazwa As String In grid.DataKeyNames
            ' The values are evaluated from the bound item in DataKeyNames order, which gives the
            ' same key layout as grid.DataKeys.
            wartosci(nazwa) = System.Web.UI.DataBinder.Eval(wiersz.DataItem, nazwa)
        Next
        Return New System.Web.UI.WebControls.DataKey(wartosci, grid.DataKeyNames)
    End Function
End Module
