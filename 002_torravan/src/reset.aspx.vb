Imports System.Data.SqlClient
Imports System.Data
Imports System.Web

''' <summary>
''' Code-behind for the password-reset confirmation page, which reads a user id and key from the
''' request and, when the user submits a new password, passes them to the SH_ResetUserPass stored
''' procedure and shows the message it returns. Each database helper takes a connection from
''' GlobalMod.Conn, opens it, runs one stored procedure and closes it in a Finally block. The
''' return-to-shop link opens a new session through ZapiszSesje, stores its id in the ASP.NET
''' session, logs event 9 through DodajZdarzenie and then redirects to the home page. The fields are
''' filled when the page object is constructed, so every request reads the query values again.
''' </summary>
Public Class reset
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Request.Params searches the query string, form, cookies and server variables, so "id" may
    ''' come from any of them; the value is Nothing when absent.
    ''' </summary>
    Dim idU As String = HttpContext.Current.Request.Params("id")
    Dim klucz As String = HttpContext.Current.Request.Params("key")
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "<db-user>"
    Dim haslo As String = "<db-password>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    Private Sub potwierdzenie_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' The handler name does not matter; Handles Me.Init ties it to the page's Init event,
        ' which runs before Load.
        Page.Header.Title = GlobalMod.Param(22) & " - potwierdzenie resetu hasła"
        lmeta.Text = "<meta name=""description"" content=""" & GlobalMod.Metatag(1) & """ />" & ControlChars.NewLine &
                      "<meta name=""keywords"" content=""" & GlobalMod.Metatag(2) & """ />"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim idUzytkownika As Integer = 0
            ' TryParse leaves 0 when parsing fails, so "abc" or a missing id gives 0 and falls to
            ' the error branch below.
            Integer.TryParse(idU, idUzytkownika)
            ' Checked only on the first GET, so the message appears when the link is opened and is
            ' not reset on the postback from bReset.
            If idUzytkownika > 0 And klucz <> "" Then
                lInfo.Text = ""
            Else 'nieprawidłowe lub niepełne dane
                lInfo.Text = "Link, którego użyłeś zawierał nieprawidłowe lub niepełne dane."
                lInfo.CssClass = Komunikaty.Styl(38)
            End If
        End If

    End Sub

    Private Function ResetujHaslo(ByVal idUzytkownika As Integer, ByVal sklucz As String, ByVal haslo As String) As String
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_ResetUserPass", conn)
        cmd.CommandType = CommandType.StoredProcedure
        'parametry
        Dim param6 As SqlParameter = New SqlParameter("@new_pass", SqlDbType.VarChar, 20)
        param6.Value = haslo
        cmd.Parameters.Add(param6)

        Dim param2 As SqlParameter = New SqlParameter("@klucz", SqlDbType.VarChar, 15)
        ' The key is taken from the page's klucz field, which holds the value read from the
        ' request.
        param2.Value = klucz
        cmd.Parameters.Add(param2)

        ' The Integer id is sent as a Decimal to match the procedure's parameter type.
        Dim param3 As SqlParameter = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        param3.Value = idUzytkownika
        cmd.Parameters.Add(param3)

        Dim param7 As SqlParameter = New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param7.Direction = ParameterDirection.Output 'wyjściowy
        cmd.Parameters.Add(param7)

        ' No Catch: a database error propagates to the caller after the Finally block has closed
        ' the connection.
        Try
            conn.Open()
            cmd.ExecuteNonQuery()

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        ' Output parameters are only filled after ExecuteNonQuery, so they are read after the Try
        ' block.
        If IsDBNull(param7.Value) Then
            Return ""
        Else
            Return CType(param7.Value, String)
        End If
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a string, or "" when the procedure returns no
    ''' rows.
    ''' </summary>
    Protected Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String
        Dim daKomunikaty As New SqlClient.SqlDataAdapter
        Dim conn As SqlClient.SqlConnection
        conn = GlobalMod.Conn
        Dim cmdKomunikaty As New SqlClient.SqlCommand("RT_SelectKomunikaty", conn)
        cmdKomunikaty.CommandType = CommandType.StoredProcedure
        daKomunikaty.SelectCommand = cmdKomunikaty

        Dim param3 As SqlParameter = New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        param3.Value = id_komunikatu
        cmdKomunikaty.Parameters.Add(param3)

        Dim tblKomunikaty As DataTable = New DataTable

        Try
            conn.Open()
            daKomunikaty.Fill(tblKomunikaty)
        Finally
            daKomunikaty.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
        If tblKomunikaty.Rows.Count = 0 Then
            Return ("")
        Else
            Return (tblKomunikaty.Rows(0).Item(0))
        End If
    End Function

    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim nowa_linia As String = Environment.NewLine
        ' Only the exact Environment.NewLine sequence is replaced; on Windows, where it is CR LF,
        ' a lone LF stays as it is.
        Dim tekst2 As String = tekst.Replace(nowa_linia, "<br/>")
        Return tekst2
    End Function

    ''' <summary>
    ''' Logs an event for the given session and, for event ids 7 and 8, builds an Email from the
    ''' procedure's outputs and sends it.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal, ByVal idSesji As String, ByVal idKoszyka As Decimal, Optional ByVal nrZam As String = "")
        ' Dodaj zdarzenie do tabeli
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_InsertZdarzenie", conn)
        cmd.CommandType = CommandType.StoredProcedure
        'parametry
        Dim param2 As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param2.Value = idSesji
        cmd.Parameters.Add(param2)

        Dim param4 As SqlParameter = New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        param4.Value = idZdarzenia
        cmd.Parameters.Add(param4)

        Dim param3 As SqlParameter = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' Without a logged-in user in the session, 0 is sent as the user id.
        If HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            param3.Value = 0
        Else
            param3.Value = HttpContext.Current.Session("idUzytkownika")
        End If
        cmd.Parameters.Add(param3)

        Dim paramczas As SqlParameter = New SqlParameter("@czas", SqlDbType.VarChar, 19)
        paramczas.Direction = ParameterDirection.Output 'wyjściowy
        cmd.Parameters.Add(paramczas)


        ' 41 + 40 gives a size of 81 characters for the returned user text.
        Dim paramuser As SqlParameter = New SqlParameter("@uzytkownik", SqlDbType.VarChar, 41 + 40)
        paramuser.Direction = ParameterDirection.Output 'wyjściowy
        cmd.Parameters.Add(paramuser)

        Dim param5 As SqlParameter = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' A basket id of 0 is stored as NULL. IIf evaluates both branches before choosing one,
        ' which is harmless here.
        param5.Value = IIf(idKoszyka = 0, DBNull.Value, idKoszyka)
        cmd.Parameters.Add(param5)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()

            ' Runs while the connection is still open and after the outputs @uzytkownik and @czas
            ' have been filled.
            Select Case idZdarzenia
                Case 7, 8 'potencjalnie klient, klient
                    If nrZam <> "" Then
                        Dim m1 As New Email(idSesji, idZdarzenia, paramuser.Value, paramczas.Value, "TAK", "TAK", nrZam)
                    Else
                        Dim m1 As New Email(idSesji, idZdarzenia, paramuser.Value, paramczas.Value, "TAK", "TAK", "")
                    End If
                    Email.WyslijMaila()
            End Select

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    Protected Function OdczytajNaglowek() As String
        Dim daKomunikaty As New SqlClient.SqlDataAdapter
        Dim conn As SqlClient.SqlConnection
        conn = GlobalMod.Conn
        Dim cmdKomunikaty As New SqlClient.SqlCommand("SH_SelectNaglowekFirmy", conn)
        cmdKomunikaty.CommandType = CommandType.StoredProcedure
        daKomunikaty.SelectCommand = cmdKomunikaty

        Dim tblKomunikaty As DataTable = New DataTable

        Try
            conn.Open()
            daKomunikaty.Fill(tblKomunikaty)
        Finally
            daKomunikaty.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        ' Expects at least one row; with an empty result, Rows(0) raises an exception instead of
        ' returning "".
        Return (tblKomunikaty.Rows(0).Item(0))
    End Function

    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        ' Otwórz sesję, dodaj klienta
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlClient.SqlCommand("SH_InsertSesja", conn)
        cmd.CommandType = CommandType.StoredProcedure
        'parametry
        Dim param2 As SqlParameter = New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        ' Anonymous visitors (id 0 or less) are recorded with a NULL user id.
        If idUzytkownika > 0 Then
            param2.Value = idUzytkownika
        Else
            param2.Value = DBNull.Value
        End If
        cmd.Parameters.Add(param2)

        Dim param7 As SqlParameter = New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        param7.Value = IP
        cmd.Parameters.Add(param7)

        Dim param1 As SqlParameter = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Direction = ParameterDirection.Output 'wyjściowy
        cmd.Parameters.Add(param1)
        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim idSesji As String = CType(param1.Value, String)
        Return idSesji
    End Function

    Private Sub lbSklep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSklep.Click
        PowrotDoSklepu()
    End Sub

    Private Sub PowrotDoSklepu()
        ' Otwórz sesję, dodaj klienta
        If HttpContext.Current.Session("idUzytkownika") > 0 Then
            Dim idSesji As String
            Dim id As Integer = HttpContext.Current.Session("idUzytkownika")
            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            ' A missing header compares equal to "" in VB, so the code falls back to REMOTE_ADDR.
            ' Colons are removed, so "::1" becomes "1" and fits the 15-character @numer_ip.
            If ip = "" Then
                ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            idSesji = ZapiszSesje(id, ip)

            ' Removes the old entry before adding the new one, so the session always holds the id
            ' just created.
            If Not HttpContext.Current.Session("idSesji") Is Nothing Then HttpContext.Current.Session.Remove("idSesji")
            HttpContext.Current.Session.Add("idSesji", idSesji)

            'Zdarzenie = powrót do sklepu
            DodajZdarzenie(9, idSesji, 0)
        Else
            'pozostałe sytuacje
            Dim idSesji As String
            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If ip = "" Then
                ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
            End If
            idSesji = ZapiszSesje(0, ip)

            If Not HttpContext.Current.Session("idSesji") Is Nothing Then HttpContext.Current.Session.Remove("idSesji")
            HttpContext.Current.Session.Add("idSesji", idSesji)

            'Zdarzenie = powrót do sklepu
            DodajZdarzenie(9, idSesji, 0)
        End If

        ' Passing False lets the page finish normally instead of ending the response with a thread
        ' abort.
        HttpContext.Current.Response.Redirect("~/default.aspx", False)
    End Sub

    ''' <summary>
    ''' The id is parsed again because the page fields are rebuilt on each request, including this
    ''' postback.
    ''' </summary>
    Private Sub bReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bReset.Click
        Dim idUzytkownika As Integer = 0
        Integer.TryParse(idU, idUzytkownika)
        Dim t As String = ResetujHaslo(idUzytkownika, klucz, tbHaslo.Text)
        ' Whatever text the procedure returns, success or error, is shown with the same style.
        lInfo.Text = t
        lInfo.CssClass = Komunikaty.Styl(5)
    End Sub
End Class
