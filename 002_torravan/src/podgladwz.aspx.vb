' Shows one WZ document: header labels and a grid of its items, read through stored procedures
' against the warehouse database named by bazamag. Page_Load redirects a new session. On first
' load, getIdZam takes the id out of the session into idZam. WczytajDane (via OdczytWZInfo) and
' OdczytWZ both pass that field as @id_dok_magazynowego, so getIdZam must run before them.
' OdczytPolListy names up to two configurable columns, and the session flags CzyZamowienia,
' CzyCeny and CzyPokazywacRabat choose which grid columns and the value label show. Each query
' opens GlobalMod.Conn and closes it in Finally.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl

Partial Public Class podgladwz

    Inherits System.Web.UI.Page

#Region "Zmienne prywatne"
    Private serwer As String = OperacjeXml.Odczytaj("serwer")
    Private baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private uzytkownik As String = "dbuser"
    Private haslo As String = "PASSWORD_PLACEHOLDER"
    Private bazamag As String = OperacjeXml.Odczytaj("bazamag")
#End Region

    ''' <summary>
    ''' Document id for the current request only. It is set on first load and not kept across
    ''' postbacks, so on a postback it is 0.
    ''' </summary>
    Private idZam As Integer

    Private Sub podgladwz_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        Page.Header.Title = GlobalMod.Param(22) & " - zawartość WZ"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'jeżeli nowa sesja przekierujemy użytkownika
        If HttpContext.Current.Session.IsNewSession Then
            ' Redirect ends the response here, so nothing below runs for a new session.
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If

        'wczytanie danych o zamówieniu
        If Page.IsPostBack = False Then
            ' Must come before WczytajDane and OdczytWZ, which both read idZam. The id is removed
            ' from the session, so reloading the page lands on the start page.
            idZam = getIdZam()

            WczytajDane()

            'ustawiamy nazwy pól listy artykułów
            Dim PoleListy As DataTable = OdczytPolListy()
            ' Row count decides how many configurable columns show: 0 rows hides columns 1 and 2,
            ' 1 row shows column 1 only, and 2 or more show both, so with 3 rows the third is
            ' ignored. Header text comes from the fourth field (index 3) of each row.
            If PoleListy.Rows.Count = 0 Then
                gvWZ.Columns(1).Visible = False
                gvWZ.Columns(2).Visible = False
            ElseIf PoleListy.Rows.Count = 1 Then
                gvWZ.Columns(1).Visible = True
                gvWZ.Columns(1).HeaderText = PoleListy.Rows(0).Item(3).ToString
                gvWZ.Columns(2).Visible = False
            Else
                gvWZ.Columns(1).Visible = True
                gvWZ.Columns(1).HeaderText = PoleListy.Rows(0).Item(3).ToString
                gvWZ.Columns(2).Visible = True
                gvWZ.Columns(2).HeaderText = PoleListy.Rows(1).Item(3).ToString
            End If

            ' Items are bound only on first load; a postback does not query them again.
            gvWZ.DataSource = OdczytWZ()
            gvWZ.DataBind()

            'pokazujemy datę realizacji jeżeli parametr tak
            If HttpContext.Current.Session.Item("CzyZamowienia") = "TAK" Then
                ' Column 10 is shown only for exactly TAK; a missing session value compares as an
                ' empty string and hides it.
                gvWZ.Columns(10).Visible = True
            Else
                gvWZ.Columns(10).Visible = False
            End If

            'gdy nie wyświetlamy cen
            If HttpContext.Current.Session.Item("CzyCeny") = "NIE" Then
                ' Only an exact NIE hides price columns 5 to 9, so a missing value leaves prices
                ' shown. Example: CzyCeny TAK with CzyPokazywacRabat NIE gives columns 5, 6 and 7
                ' visible and 8 and 9 hidden.
                gvWZ.Columns(5).Visible = False
                gvWZ.Columns(6).Visible = False
                gvWZ.Columns(7).Visible = False
                gvWZ.Columns(8).Visible = False
                gvWZ.Columns(9).Visible = False
            Else
                gvWZ.Columns(5).Visible = True
                gvWZ.Columns(6).Visible = True
                gvWZ.Columns(7).Visible = True


                'gdy nie pokazywać rabatów
                If HttpContext.Current.Session.Item("CzyPokazywacRabat") = "TAK" Then
                    gvWZ.Columns(8).Visible = True
                    gvWZ.Columns(9).Visible = True
                Else
                    gvWZ.Columns(8).Visible = False
                    gvWZ.Columns(9).Visible = False
                End If
            End If

        End If

    End Sub

    Private Function getIdZam() As Integer
        If HttpContext.Current.Session.Item("id") Is Nothing Then
            ' Redirect without a second argument ends the response, so the rest of Page_Load
            ' does not run.
            HttpContext.Current.Response.Redirect("~/default.aspx")
        Else
            ' CInt throws if the session value is not numeric. The item is removed so each id is
            ' used for one page load.
            getIdZam = CInt(HttpContext.Current.Session.Item("id"))
            HttpContext.Current.Session.Remove("id")
        End If

    End Function

    ''' <summary>
    ''' Returns the document items. The integer idZam goes into a decimal parameter, and Finally
    ''' closes the connection even when Fill throws, letting the exception reach Page_Load.
    ''' </summary>
    Protected Function OdczytWZ() As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim AdapterPozycje As New SqlDataAdapter
        Dim CommPozycje As New SqlCommand("SH_SelectPozycjeWzKlient", Conn)

        CommPozycje.CommandType = CommandType.StoredProcedure

        Dim ParamBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        ParamBazaMag.Value = bazamag
        CommPozycje.Parameters.Add(ParamBazaMag)

        Dim ParamIdZam As New SqlParameter("@id_dok_magazynowego", SqlDbType.Decimal, 16)
        ParamIdZam.Value = idZam
        CommPozycje.Parameters.Add(ParamIdZam)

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
    ''' Same call pattern as OdczytWZ, but returns the document header (date, number, gross value).
    ''' </summary>
    Protected Function OdczytWZInfo() As DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim AdapterPozycje As New SqlDataAdapter
        Dim CommPozycje As New SqlCommand("SH_SelectParamWz", Conn)

        CommPozycje.CommandType = CommandType.StoredProcedure

        Dim ParamBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        ParamBazaMag.Value = bazamag
        CommPozycje.Parameters.Add(ParamBazaMag)

        Dim ParamIdZam As New SqlParameter("@id_dok_magazynowego", SqlDbType.Decimal, 16)
        ParamIdZam.Value = idZam
        CommPozycje.Parameters.Add(ParamIdZam)

        AdapterPozycje.SelectCommand = CommPozycje
        Dim ZamInfo As New DataTable
        Try
            Conn.Open()
            AdapterPozycje.Fill(ZamInfo)
        Finally
            AdapterPozycje.Dispose()
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return ZamInfo
    End Function

    ''' <summary>
    ''' Reads only the first header row and expects one to exist.
    ''' </summary>
    Private Sub WczytajDane()
        Dim ZamInfo As DataTable = OdczytWZInfo()
        lData.Text = CStr(ZamInfo.Rows(0).Item("data"))
        lNumer.Text = CStr(ZamInfo.Rows(0).Item("numer"))

        'gdy nie wyświetlamy cen
        If HttpContext.Current.Session.Item("CzyCeny") = "NIE" Then
            ' The value label and its caption hide together under the same CzyCeny rule as the
            ' grid's price columns.
            lWartoscTxt.Visible = False
            lWartosc.Visible = False
        Else
            lWartoscTxt.Visible = True
            lWartosc.Visible = True
            ' The concatenation happens before CStr, so the label shows the value's default text
            ' followed by a space and zł.
            lWartosc.Text = CStr(ZamInfo.Rows(0).Item("wartosc_brutto") & " zł")
        End If
    End Sub

    ''' <summary>
    ''' Turns Environment.NewLine breaks into HTML breaks: "a", CRLF, "b" becomes "a&lt;br/&gt;b".
    ''' Where NewLine is CRLF, a lone LF is left as is.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim sourcestring As String = System.Environment.NewLine
        Dim replacementstring As String = "<br/>"

        Return tekst.Replace(sourcestring, replacementstring)
    End Function

    Private Sub gvWZ_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvWZ.RowCommand

    End Sub

    Private Sub gvWZ_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvWZ.RowCreated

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
    ''' Takes no arguments and returns the configured list field definitions, whose row count and
    ''' fourth field Page_Load uses for column headers.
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
