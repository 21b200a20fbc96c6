' Builds the shared frame of the shop's administration pages. On init it redirects new sessions
' and sessions without an "Admin" value elsewhere. On load it shows or hides the menu items based
' on system parameters. It also refreshes the session counter and replication status on every
' request, and fills in the version labels, header, logo and terms link only on the first load.
' Every database call runs a stored procedure through GlobalMod.Conn, opening the connection just
' before execution and closing it in a Finally block. Logout records an event, deletes the stored
' session row and abandons the session, in that order.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Partial Class Site1
    Inherits System.Web.UI.MasterPage
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "shopadmin"
    Dim haslo As String = "<password>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    Dim sesjeLokalne As String = GlobalMod.Param(GlobalMod.ParametrySystemu.CzySesjeLokalne)

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' A brand-new session is always sent to an entry page chosen by parameter priority: a
        ' blocked shop ("TAK") wins over technical mode, and otherwise the shop with k=27. The
        ' one-argument Response.Redirect ends the response, so the Admin check below is not
        ' reached after it.
        If Web.HttpContext.Current.Session.IsNewSession Then
            If GlobalMod.Param(GlobalMod.ParametrySystemu.CzyZablokowacSklep) = "TAK" Then
                Web.HttpContext.Current.Response.Redirect("~/default.aspx")
            ElseIf GlobalMod.Param(GlobalMod.ParametrySystemu.TrybTechniczny) = "TAK" Then
                Web.HttpContext.Current.Response.Redirect("~/tech.aspx")
            Else
                Web.HttpContext.Current.Response.Redirect("~/sklep.aspx?k=27")
            End If
        End If

        ' A session with no Admin value is sent back out. Only the exact value "NIE" counts as an
        ' unblocked shop; any other value, including an empty one, leads to default.aspx.
        If Session("Admin") = "" Then
            If GlobalMod.Param(GlobalMod.ParametrySystemu.CzyZablokowacSklep) = "NIE" Then
                Web.HttpContext.Current.Response.Redirect("~/sklep.aspx")
            Else
                Web.HttpContext.Current.Response.Redirect("~/default.aspx")
            End If

        End If

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With no configured login or a blank bazamag setting, every menu item, configuration
        ' included, is hidden. Note that this check reads the XML value directly rather than the
        ' bazamag field.
        If Param(GlobalMod.ParametrySystemu.Login) = "" Or OperacjeXml.Odczytaj("bazamag").Trim = "" Then
            mKonfiguracja.Visible = False
            mArtykuly.Visible = False
            mArtykuly2.Visible = False
            mA.Visible = False
            mUzytkownicy.Visible = False
            mKontrahenci.Visible = False
            mKlienci.Visible = False
            mK.Visible = False
            mWyglad.Visible = False
            mStatystyka.Visible = False
            mZdarzenia.Visible = False
            mTechniczna.Visible = False
        Else
            mKonfiguracja.Visible = True
            ' Configuration stays reachable, but the remaining menus appear only once the Ikona
            ' parameter is not DBNull.
            If IsDBNull(Param(GlobalMod.ParametrySystemu.Ikona)) Then
                mArtykuly.Visible = False
                mArtykuly2.Visible = False
                mA.Visible = False
                mUzytkownicy.Visible = False
                mK.Visible = False
                mKontrahenci.Visible = False
                mKlienci.Visible = False
                mWyglad.Visible = False
                mStatystyka.Visible = False
                mZdarzenia.Visible = False
                mTechniczna.Visible = False
            Else
                mUzytkownicy.Visible = True
                mA.Visible = True
                mArtykuly2.Visible = True
                mArtykuly.Visible = True
                mK.Visible = True
                mKontrahenci.Visible = True
                mKlienci.Visible = True
                mStatystyka.Visible = True
                mZdarzenia.Visible = True
                mTechniczna.Visible = True
            End If

        End If
        ' These two calls run on postbacks too, so the counter and replication labels are
        ' refreshed on every request.
        LicznikSesji()
        InfoReplikacja()

        If Not Page.IsPostBack Then
            lWersja.Text = OdczytajWersje()
            Dim wersja As String = OdczytajWersjeMag()
            lWersjaMag.Text = wersja
            ' The first load that finds the application slot empty stores the bazamag version
            ' there for all sessions. The lock serializes the write.
            If Application("vbazamag") = "" Then
                Application.Lock()
                Application("vbazamag") = wersja
                Application.UnLock()
            End If

            ' Line breaks in the header stored in the database are turned into HTML breaks before
            ' display.
            lNaglowek.Text = ZawinTekst(OdczytajNaglowek())


            ' Both paths are built by appending a file name from parameters to ~/Obrazki/, so the
            ' logo image and the terms document are expected in that folder.
            imgLogo.ImageUrl = "~/Obrazki/" & Param(GlobalMod.ParametrySystemu.LogoNaStronieGlownej)
            hlRegulamin.NavigateUrl = "~/Obrazki/" & Param(GlobalMod.ParametrySystemu.NazwaPlikuRegulaminu)

        End If

    End Sub

    ''' <summary>
    ''' Replaces only Environment.NewLine sequences; for example "Firma\r\nAdres" on Windows becomes
    ''' "Firma&lt;br/&gt;Adres". A lone "\n" is left unchanged.
    ''' </summary>
    Private Function ZawinTekst(tekst As String) As String
        Dim nn As String = Environment.NewLine
        Return tekst.Replace(nn, "<br/>")
    End Function

    Protected Function OdczytajNaglowek() As String
        Dim dt As DataTable
        Dim dbAdapter As New SqlDataAdapter
        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_SelectNaglowekFirmy", dbConn)

        dbComm.CommandType = System.Data.CommandType.StoredProcedure
        dbAdapter.SelectCommand = dbComm
        dt = New DataTable
        Try
            dbConn.Open()
            dbAdapter.Fill(dt)
        Finally
            dbAdapter.Dispose()
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

        ' Returns the first column of the first row. The procedure is expected to return at least
        ' one row, since no row count check is made here, unlike OdczytajWersjeMag.
        Return dt.Rows(0).Item(0)
    End Function
    ''' <summary>
    ''' Shows the replication state in lReplikacjaInfo using only the output parameters of
    ''' SH_SelectInfoReplikacji; no result set is read.
    ''' </summary>
    Private Sub InfoReplikacja()
        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_SelectInfoReplikacji", dbConn)
        dbComm.CommandType = System.Data.CommandType.StoredProcedure

        Dim param4 As New SqlParameter("@last_date_autoreplikacja", SqlDbType.VarChar, 250)
        param4.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param4)

        Dim param5 As New SqlParameter("@next_date_autoreplikacja", SqlDbType.VarChar, 250)
        param5.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param5)

        Dim param6 As New SqlParameter("@status_replikacji", SqlDbType.VarChar, 250)
        param6.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param6)

        Dim param9 As New SqlParameter("@error_msg", SqlDbType.NVarChar, 4000)
        param9.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param9)


        Dim param11 As New SqlParameter("@error", SqlDbType.Char, 3)
        param11.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param11)

        Try
            dbConn.Open()
            dbComm.ExecuteNonQuery()

        Finally
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

        ' The three-character @error flag picks the style. "NIE" shows last run, next run and
        ' status in the info style. Any other value uses the important style and appends
        ' @error_msg.
        If param11.Value = "NIE" Then
            lReplikacjaInfo.CssClass = "obszKomInfo"
            lReplikacjaInfo.Text = param4.Value & "<BR />" & param5.Value & "<BR />" & param6.Value
        Else
            lReplikacjaInfo.CssClass = "obszKomWazne"
            lReplikacjaInfo.Text = param4.Value & "<BR />" & param5.Value & "<BR />" & param6.Value & "<BR />" & param9.Value
        End If
    End Sub

    ''' <summary>
    ''' Fills lLicznik with the total and active session counts returned as output parameters. No
    ''' value is assigned to the function result, so callers get the Decimal default.
    ''' </summary>
    Private Function LicznikSesji() As Decimal

        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_LicznikSesji", dbConn)
        Dim param3 As New SqlParameter

        dbComm.CommandType = System.Data.CommandType.StoredProcedure

        Dim param1 As New SqlParameter("@licznik_sesji", SqlDbType.Decimal, 18)
        param1.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param1)
        Dim param2 As New SqlParameter("@licznik_sesji_akytwnych", SqlDbType.Decimal, 18)
        param2.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param2)


        ' The local-sessions flag read into the field at construction is the only input to the
        ' procedure.
        param3 = New SqlParameter("@czy_sesje_lokalne", SqlDbType.VarChar, 50)
        param3.Value = sesjeLokalne
        dbComm.Parameters.Add(param3)

        Try
            dbConn.Open()
            dbComm.ExecuteNonQuery()

        Finally
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

        lLicznik.Text = "Licznik sesji [wszystkie: " & param1.Value & ", aktywne: " & param2.Value & "]"

    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Function: Odczytuje zadany parametr z bazy danych i
    ' zwraca wartosc jako String
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim tmp As String

        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_SelectParametr", dbConn)
        dbComm.CommandType = System.Data.CommandType.StoredProcedure

        Dim param1 As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        param1.Value = parametr
        dbComm.Parameters.Add(param1)
        Dim param2 As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        param2.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param2)

        Try
            dbConn.Open()
            dbComm.ExecuteNonQuery()
        Finally
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

        If IsDBNull(param2.Value) Then
            tmp = ""
        Else
            tmp = param2.Value
        End If
        Return tmp
    End Function

    Protected Function OdczytajWersje() As String
        Dim dt As DataTable
        Dim tmp As String
        Dim dbAdapter As New SqlDataAdapter
        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_SelectWersja", dbConn)

        dbComm.CommandType = System.Data.CommandType.StoredProcedure
        dbAdapter.SelectCommand = dbComm
        dt = New DataTable
        Try
            dbConn.Open()
            dbAdapter.Fill(dt)
        Finally
            dbAdapter.Dispose()
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

        ' A DBNull version becomes "". An empty result set, however, would fail at Rows(0).
        If IsDBNull(dt.Rows(0).Item(0)) Then
            tmp = ""
        Else
            tmp = dt.Rows(0).Item(0)
        End If

        Return tmp
    End Function

    Protected Function OdczytajWersjeMag() As String
        Dim dt As DataTable
        Dim tmp As String
        Dim dbAdapter As New SqlDataAdapter
        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_SelectWersjaMag", dbConn)

        dbComm.CommandType = System.Data.CommandType.StoredProcedure
        dbAdapter.SelectCommand = dbComm
        dt = New DataTable
        Try
            dbConn.Open()
            dbAdapter.Fill(dt)
        Finally
            dbAdapter.Dispose()
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

        ' Unlike OdczytajWersje, this also handles an empty result set, returning "" both for no
        ' rows and for a DBNull cell. For example, a database with no rows for its version yields
        ' an empty lWersjaMag and leaves vbazamag unset.
        If dt.Rows.Count < 1 Then
            tmp = ""
        Else
            If IsDBNull(dt.Rows(0).Item(0)) Then
                tmp = ""
            Else
                tmp = dt.Rows(0).Item(0)
            End If
        End If
        Return tmp
    End Function

    ''' <summary>
    ''' The order matters. DodajZdarzenie and UsunSesje both read idSesji (and the event reads
    ''' idUzytkownika and idKoszyka) from the session, so they must run before Abandon clears it.
    ''' </summary>
    Private Sub Wyloguj()

        DodajZdarzenie(GlobalMod.ZdarzeniaSystemowe.OperatorSklepuKonczySesje)

        ' The database session row is deleted only when the session holds a non-empty idSesji.
        If Web.HttpContext.Current.Session("idSesji") <> "" Then UsunSesje()
        Web.HttpContext.Current.Session.Abandon()
        Web.HttpContext.Current.Response.Redirect("~/default.aspx")
    End Sub

    ''' <summary>
    ''' Depth-first, pre-order search that checks the root itself first and returns the first
    ''' control whose ID matches, or Nothing after the whole subtree is searched.
    ''' </summary>
    Protected Function FindControlRecursive(ByVal root As Control, ByVal id As String) As Control
        If root.ID = id Then
            Return root
        End If
        For Each ctl As Control In root.Controls
            Dim ctlFound As Control = FindControlRecursive(ctl, id)
            If ctlFound IsNot Nothing Then Return ctlFound
        Next
        Return Nothing
    End Function

    Protected Sub lbWyloguj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbWyloguj.Click
        Wyloguj()
    End Sub

    Private Sub UsunSesje()
        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_DeleteSesja", dbConn)
        Dim param2 As New SqlParameter

        dbComm.CommandType = System.Data.CommandType.StoredProcedure
        param2 = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param2.Value = Web.HttpContext.Current.Session("idSesji")
        dbComm.Parameters.Add(param2)

        Try
            dbConn.Open()
            dbComm.ExecuteNonQuery()

        Finally
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Records a system event for the current session through SH_InsertZdarzenie. The procedure
    ''' returns the event time (19 characters) and the user name as outputs.
    ''' </summary>
    Protected Sub DodajZdarzenie(idZdarzenia As Decimal)
        Dim dbConn As SqlConnection = GlobalMod.Conn
        Dim dbComm As New SqlCommand("SH_InsertZdarzenie", dbConn)
        Dim param1 As New SqlParameter

        dbComm.CommandType = System.Data.CommandType.StoredProcedure

        param1 = New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Value = Web.HttpContext.Current.Session("idSesji")
        dbComm.Parameters.Add(param1)

        Dim param6 As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        param6.Value = idZdarzenia
        dbComm.Parameters.Add(param6)

        Dim param2 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' A missing user id is sent as 0, whereas a missing basket id below is sent as DBNull.
        If Web.HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            param2.Value = 0
        Else
            param2.Value = Web.HttpContext.Current.Session("idUzytkownika")
        End If

        dbComm.Parameters.Add(param2)

        Dim param3 As New SqlParameter("@czas", SqlDbType.VarChar, 19)
        param3.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param3)

        Dim param4 As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        param4.Direction = ParameterDirection.Output
        dbComm.Parameters.Add(param4)


        Dim param5 As New SqlParameter
        param5 = New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param5.Value = IIf(Web.HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, Web.HttpContext.Current.Session("idKoszyka"))
        dbComm.Parameters.Add(param5)

        Try
            dbConn.Open()
            dbComm.ExecuteNonQuery()
            ' Only order-sent and mails-sent events trigger mail. The Email object receives the
            ' session id, event id, and the user name and time that the procedure just returned.
            ' The send runs inside the Try, before the connection is closed.
            If idZdarzenia = GlobalMod.ZdarzeniaSystemowe.WyslanoZamowienie Or idZdarzenia = GlobalMod.ZdarzeniaSystemowe.PrzeslanoMaile Then
                Dim em As Email
                em = New Email(Web.HttpContext.Current.Session("idSesji"), idZdarzenia, param4.Value, param3.Value, "", Web.HttpContext.Current.Session("CzyPokazywacRabat"), "")
                Email.WyslijMaila()
            End If


        Finally
            If dbConn.State = ConnectionState.Open Then
                dbConn.Close()
            End If
        End Try

    End Sub
End Class
