' Shows one invoice to the customer: header labels and a grid of its line items, read through
' stored procedures against the warehouse database named by bazamag. Page_Load sends a new session
' to the info page. On first load it moves the invoice id from the session into view state through
' IdFaktury, so later reads use view state. WczytajDane fills the labels, OdczytPolListy supplies
' up to two configurable column headers, and OdczytFaktury binds the item rows, while session
' flags decide which grid columns show. Each query method opens the connection from GlobalMod.Conn
' and closes it in Finally.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl

Partial Public Class podgladfak

    Inherits System.Web.UI.Page

#Region "Zmienne prywatne"
    Private serwer As String = OperacjeXml.Odczytaj("serwer")
    Private baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private uzytkownik As String = "dbuser"
    Private haslo As String = "PASSWORD_PLACEHOLDER"
    Private bazamag As String = OperacjeXml.Odczytaj("bazamag")
#End Region

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        Page.Header.Title = GlobalMod.Param(22) & " - zawartość faktury"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'jeżeli nowa sesja przekierujemy użytkownika
        If HttpContext.Current.Session.IsNewSession Then
            ' Redirect without a second argument ends the response, so nothing below runs for a
            ' new session.
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If

        'wczytanie danych o fakturze
        If Page.IsPostBack = False Then

            ' On a first load view state holds no id, so the session value is copied into view
            ' state and removed from the session. Opening the page again therefore needs a fresh
            ' id in the session.
            If ViewState("id") Is Nothing Then
                IdFaktury = CStr(HttpContext.Current.Session.Item("id"))
                HttpContext.Current.Session.Remove("id")
            End If
            ' A reload finds the id already taken from the session; as podgladwz, to the start page.
            If IdFaktury = "" Then HttpContext.Current.Response.Redirect("~/default.aspx")

            ' WczytajDane may hide column 10, and none of the blocks below touch that column, so
            ' its choice stands.
            WczytajDane()

            'ustawiamy nazwy pól listy artykułów
            Dim PoleListy As DataTable = OdczytPolListy()
            ' Row count decides how many configurable columns show: 0 rows hides columns 1 and 2,
            ' 1 row shows column 1 only, and 2 or more show both, so with 3 rows the third is
            ' ignored. Header text comes from the fourth field (index 3) of each row.
            If PoleListy.Rows.Count = 0 Then
                gvFaktura.Columns(1).Visible = False
                gvFaktura.Columns(2).Visible = False
            ElseIf PoleListy.Rows.Count = 1 Then
                gvFaktura.Columns(1).Visible = True
                gvFaktura.Columns(1).HeaderText = PoleListy.Rows(0).Item(3).ToString
                gvFaktura.Columns(2).Visible = False
            Else
                gvFaktura.Columns(1).Visible = True
                gvFaktura.Columns(1).HeaderText = PoleListy.Rows(0).Item(3).ToString
                gvFaktura.Columns(2).Visible = True
                gvFaktura.Columns(2).HeaderText = PoleListy.Rows(1).Item(3).ToString
            End If

            'gdy nie pokazywać rabatów
            If HttpContext.Current.Session.Item("CzyPokazywacRabat") = "TAK" Then
                ' Any session value other than exactly TAK, including a missing one (Nothing
                ' compares as an empty string), hides discount columns 8 and 9.
                gvFaktura.Columns(8).Visible = True
                gvFaktura.Columns(9).Visible = True
            Else
                gvFaktura.Columns(8).Visible = False
                gvFaktura.Columns(9).Visible = False
            End If

            gvFaktura.DataSource = OdczytFaktury()
            gvFaktura.DataBind()
        End If

    End Sub

#Region "Właściwości"
    ''' <summary>
    ''' Reads view state first and falls back to the session item. A view state value that compares
    ''' equal to Nothing, such as an empty string, also falls back; IIf evaluates both branches
    ''' either way.
    ''' </summary>
    Private Property IdFaktury() As String
        Get
            Return CStr(IIf(ViewState("id") = Nothing, HttpContext.Current.Session.Item("id"), ViewState("id")))
        End Get
        Set(ByVal value As String)
            ViewState("id") = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns the invoice's line items. The string id is assigned to a decimal parameter, so the
    ''' provider converts it when the command runs, and text that is not a number makes the call
    ''' fail. The exception still reaches the caller after Finally closes the connection.
    ''' </summary>
    Protected Function OdczytFaktury() As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim AdapterPozycje As New SqlDataAdapter
        Dim CommPozycje As New SqlCommand("SH_SelectPozycjeFakturyKlient", Conn)

        CommPozycje.CommandType = CommandType.StoredProcedure

        Dim ParamBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        ParamBazaMag.Value = bazamag
        CommPozycje.Parameters.Add(ParamBazaMag)

        Dim ParamIdFaktura As New SqlParameter("@id_dokumentu_handlowego", SqlDbType.Decimal, 16)
        ParamIdFaktura.Value = IdFaktury
        CommPozycje.Parameters.Add(ParamIdFaktura)

        AdapterPozycje.SelectCommand = CommPozycje
        Dim PozycjeWZ As New DataTable
        Try
            Conn.Open()
            AdapterPozycje.Fill(PozycjeWZ)
        Finally
            AdapterPozycje.Dispose()
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return PozycjeWZ
    End Function

    ''' <summary>
    ''' Same call pattern as OdczytFaktury, but returns the invoice header (date, number, gross
    ''' value) read by WczytajDane.
    ''' </summary>
    Protected Function OdczytFakturyInfo() As DataTable
        Dim AdapterPozycje As New SqlDataAdapter
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim CommPozycje As New SqlCommand("SH_SelectParamFaktury", Conn)

        CommPozycje.CommandType = CommandType.StoredProcedure

        Dim ParamBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        ParamBazaMag.Value = bazamag
        CommPozycje.Parameters.Add(ParamBazaMag)

        Dim ParamIdFaktura As New SqlParameter("@id_dokumentu_handlowego", SqlDbType.Decimal, 16)
        ParamIdFaktura.Value = IdFaktury
        CommPozycje.Parameters.Add(ParamIdFaktura)

        AdapterPozycje.SelectCommand = CommPozycje
        Dim WZInfo As New DataTable
        Try
            Conn.Open()
            AdapterPozycje.Fill(WZInfo)
        Finally
            AdapterPozycje.Dispose()
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return WZInfo
    End Function

    ''' <summary>
    ''' Expects the header query to return at least one row and reads only the first; CStr on a
    ''' database null in these fields throws.
    ''' </summary>
    Private Sub WczytajDane()
        Dim WZInfo As DataTable = OdczytFakturyInfo()
        lData.Text = CStr(WZInfo.Rows(0).Item("data"))
        lNumer.Text = CStr(WZInfo.Rows(0).Item("numer"))
        lWartosc.Text = CStr(WZInfo.Rows(0).Item("wartosc_brutto"))

        'gdy nie wyświetlamy cen
        If HttpContext.Current.Session.Item("CzyZamowienia") = "NIE" Then
            ' Column 10 is hidden only when CzyZamowienia is exactly NIE; otherwise it keeps its
            ' existing visibility.
            gvFaktura.Columns(10).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads one parameter value through an output parameter of up to 50 characters; a database
    ''' null comes back as an empty string.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Comm As New SqlCommand("SH_SelectParametr", Conn)

        Comm.CommandType = CommandType.StoredProcedure

        Dim ParamIdParam As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        ParamIdParam.Value = parametr
        Comm.Parameters.Add(ParamIdParam)

        Dim ParamWartosc As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        ParamWartosc.Direction = ParameterDirection.Output
        Comm.Parameters.Add(ParamWartosc)

        Try
            Conn.Open()
            Comm.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        If IsDBNull(ParamWartosc.Value) Then
            Return ""
        Else
            Return CStr(ParamWartosc.Value)
        End If
    End Function

    ''' <summary>
    ''' Takes no arguments and returns the configured list field definitions. Page_Load uses the row
    ''' count and each row's fourth field as a column header.
    ''' </summary>
    Private Function OdczytPolListy() As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Comm As New SqlCommand("SH_SelectPolaListyArtkulow", Conn)

        Comm.CommandType = CommandType.StoredProcedure

        Dim AdapterPozycje As New SqlDataAdapter
        AdapterPozycje.SelectCommand = Comm
        Dim PozycjeWZ As New DataTable
        Try
            Conn.Open()
            AdapterPozycje.Fill(PozycjeWZ)
        Finally
            AdapterPozycje.Dispose()
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return PozycjeWZ
    End Function

End Class
