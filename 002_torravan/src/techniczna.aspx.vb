' A technical-maintenance page whose buttons run one-off jobs. Most of them call a stored
' procedure through the connection from GlobalMod.Conn: product replication between a stop and a
' start of a job, restoring default parameters, clearing the database and rebuilding replication.
' Two handlers work outside the database, one deleting thumbnail folders on disk and one
' restarting the web application. Every database helper opens the connection, runs one procedure
' and closes it again in a Finally block, so calls happen one after another and never overlap on
' the same open connection. Each outcome is reported in the lInfo label, and its PreRender scrolls
' the browser to that message.
Imports System.Data.SqlClient
Imports System.Web
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Net

Public Class techniczna
    Inherits System.Web.UI.Page

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    Dim uzytkownik As String = "shopmaster"
    Dim haslo As String = "<haslo>"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
        End If

    End Sub

    ''' <summary>
    ''' Replication is refused while GlobalMod.CzyTrwaReplikacja reports one already running.
    ''' Otherwise the job is stopped, the products are updated, the job is started again whatever
    ''' the outcome, and lInfo shows the result.
    ''' </summary>
    Private Sub bReplikacja_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bReplikacja.Click
        If GlobalMod.CzyTrwaReplikacja Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."

            Return
        End If
        ' JobStop has no Catch, so if it throws, the exception leaves this handler before
        ' AktualizujTowary or JobStart run.
        JobStop()
        If AktualizujTowary() Then
            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Dane zostały zreplikowane"
        Else
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Dane nie zostały zreplikowane"
        End If
        JobStart()
    End Sub
    ''' <summary>
    ''' Runs SH_UpdateTowaryMag and returns True unless any step throws. On an exception it logs the
    ''' message, adds the inner message after ";; " when there is one, and returns False.
    ''' </summary>
    Protected Function AktualizujTowary() As Boolean
        Dim zwrot As Boolean = True
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand
        comm = New SqlCommand("SH_UpdateTowaryMag", conn)
        comm.CommandType = CommandType.StoredProcedure

        Dim param_baza As SqlParameter
        param_baza = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param_baza.Value = bazamag
        comm.Parameters.Add(param_baza)

        Dim param_pole_opisu As SqlParameter
        param_pole_opisu = New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50)
        param_pole_opisu.Value = GlobalMod.Param(37)
        comm.Parameters.Add(param_pole_opisu)

        Dim param_gdzie_obrazki As SqlParameter
        param_gdzie_obrazki = New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        ' This value is not known yet; it is filled inside the Try below, so a failure while
        ' looking it up is logged and reported like a failure of the update.
        comm.Parameters.Add(param_gdzie_obrazki)

        Dim param_obsluga_jm As SqlParameter
        param_obsluga_jm = New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        param_obsluga_jm.Value = GlobalMod.Param(49)
        comm.Parameters.Add(param_obsluga_jm)

        ' The timeout is in seconds: 6000 s is 100 minutes, far above the 30-second default,
        ' because the update procedure may run long.
        comm.CommandTimeout = 6000

        Try
            ' ZrodloObrazkow opens and closes its own connection; it finishes before conn.Open
            ' here, so the two never hold an open connection at once.
            param_gdzie_obrazki.Value = ZrodloObrazkow()
            conn.Open()
            comm.ExecuteNonQuery()
        Catch ex As Exception
            If (ex.InnerException Is Nothing) Then
                admlog.Log(ex.Message, "konfiguracja.aspx[AktualizujTowary]")
            Else
                admlog.Log(ex.Message + ";; " + ex.InnerException.Message, "konfiguracja.aspx[AktualizujTowary]")
            End If
            zwrot = False
            JobStart()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Return zwrot
    End Function
    ''' <summary>
    ''' SH_JobStart and SH_JobStop (below) are run without a Catch, so any SQL error reaches the
    ''' caller after the connection has been closed.
    ''' </summary>
    Protected Sub JobStart()
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand = New SqlCommand("SH_JobStart", conn)
        comm.CommandType = CommandType.StoredProcedure

        Try
            conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    Protected Sub JobStop()
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand = New SqlCommand("SH_JobStop", conn)
        comm.CommandType = CommandType.StoredProcedure

        Try
            conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads one parameter by id through an output value of at most 50 characters and returns ""
    ''' when the database gives NULL.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand
        comm = New SqlCommand("SH_SelectParametr", conn)
        comm.CommandType = CommandType.StoredProcedure

        Dim param_id_parametru As SqlParameter
        param_id_parametru = New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        param_id_parametru.Value = parametr
        comm.Parameters.Add(param_id_parametru)

        Dim param_wartosc_parametru As SqlParameter
        param_wartosc_parametru = New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        param_wartosc_parametru.Direction = ParameterDirection.Output
        comm.Parameters.Add(param_wartosc_parametru)

        Try
            conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If (IsDBNull(param_wartosc_parametru.Value)) Then
            Return ""
        Else
            Return CStr(param_wartosc_parametru.Value)
        End If

    End Function
    Protected Function ZrodloObrazkow() As Char
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand
        comm = New SqlCommand("SH_GdzieObrazki", conn)
        comm.CommandType = CommandType.StoredProcedure

        Dim param_baza_mag As SqlParameter
        param_baza_mag = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param_baza_mag.Value = bazamag
        comm.Parameters.Add(param_baza_mag)

        Dim param_firma As SqlParameter
        param_firma = New SqlParameter("@id_firmy", SqlDbType.Decimal, 12)
        param_firma.Value = GlobalMod.Param(11)
        comm.Parameters.Add(param_firma)

        Dim param_gdzie_obrazki As SqlParameter
        param_gdzie_obrazki = New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        param_gdzie_obrazki.Direction = ParameterDirection.Output
        comm.Parameters.Add(param_gdzie_obrazki)

        Try
            conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If (IsDBNull(param_gdzie_obrazki.Value)) Then
            Return ""
        Else
            Return CChar(param_gdzie_obrazki.Value)
        End If
    End Function
    ''' <summary>
    ''' Has no Catch, so a failure surfaces to bPrzywroc_Click and the success message is not set.
    ''' </summary>
    Protected Sub PrzywrocUstawieniaDomyslne()
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand
        comm = New SqlCommand("SH_PrzywrocUstawieniaDomyslne", conn)
        comm.CommandType = CommandType.StoredProcedure

        Try
            conn.Open()
            comm.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    Private Sub Restart()
        ' The application is unloaded and starts again on the next request it receives.
        ' Mono unloads at once and aborts the request that asked for it, so the unload is asked
        ' for a moment later, after this request has answered.
        System.Threading.ThreadPool.QueueUserWorkItem(Sub(stan)
                                                          System.Threading.Thread.Sleep(1000)
                                                          HttpRuntime.UnloadAppDomain()
                                                      End Sub)
        Dim client As WebClient = Nothing
        Try
            Dim dane As Byte()
            Dim adres As String = Request.Url.GetLeftPart(UriPartial.Authority) + ResolveUrl("~/default.aspx")
            client = New WebClient
            dane = client.DownloadData(adres)
        Finally
            client.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The session is abandoned after the unload has been queued, and Redirect then ends this
    ''' response, so the browser returns to default.aspx with a new session.
    ''' </summary>
    Private Sub bReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bReset.Click
        Restart()
        HttpContext.Current.Session.Abandon()
        HttpContext.Current.Response.Redirect("~/default.aspx")
    End Sub
    Private Sub bPrzywroc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrzywroc.Click
        PrzywrocUstawieniaDomyslne()
        lInfo.CssClass = "obszKomInfo"
        lInfo.Text = "Wartości domyślne parametrów zostały przywrócone"
    End Sub
    ''' <summary>
    ''' Only on success is the "bazamag" setting written as an empty string before redirecting to
    ''' default.aspx; on failure the page stays and shows the error.
    ''' </summary>
    Private Sub bCzyscBaze_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCzyscBaze.Click
        Dim sukces As Boolean = CzyscBaze()
        If (sukces) Then
            OperacjeXml.Zapisz("bazamag", "")
            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Baza została wyczyszczona"
            HttpContext.Current.Response.Redirect("~/default.aspx")
        Else
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Baza nie została wyczyszczona"
        End If
    End Sub
    ''' <summary>
    ''' Any exception is swallowed without logging and only turns the result into False.
    ''' </summary>
    Protected Function CzyscBaze() As Boolean
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand
        comm = New SqlCommand("SH_BazaCzysc", conn)
        comm.CommandType = CommandType.StoredProcedure
        Dim zwrot As Boolean = True

        Try
            conn.Open()
            comm.ExecuteNonQuery()
        Catch ex As Exception
            zwrot = False
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Return zwrot
    End Function
    ''' <summary>
    ''' A message is scrolled into view only when some handler has set lInfo.Text during this
    ''' request.
    ''' </summary>
    Private Sub lInfo_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles lInfo.PreRender
        If lInfo.Text = "" Then
            Return
        Else
            LabelFocus("lInfo")
        End If
    End Sub
    ''' <summary>
    ''' The key "SetFocus" plus the name keeps the script to one registration per label. For "lInfo"
    ''' the script sets location to "#alInfo", jumping to that anchor.
    ''' </summary>
    Private Sub LabelFocus(ByVal lNazwa As String)
        If (Not ClientScript.IsStartupScriptRegistered("SetFocus" + lNazwa)) Then
            Page.ClientScript.RegisterStartupScript(Me.GetType(), "SetFocus" + lNazwa, "<script>window.location.href='#a" + lNazwa + "';</script>")
        End If
    End Sub
    ''' <summary>
    ''' Deletes every subfolder of ~/Obrazki/mini/ with all its contents, while files lying directly
    ''' in that folder stay. Folders deleted before an error are not restored, and any exception,
    ''' including a missing folder, shows the error text and is logged under the store database name
    ''' from Application("vbazamag").
    ''' </summary>
    Private Sub UsunMiniaturki()
        Try
            Dim appPath As DirectoryInfo
            appPath = New DirectoryInfo(HttpContext.Current.Server.MapPath("~/Obrazki/mini/"))
            ' Declared as Object, so Length and Delete are resolved late, at run time.
            Dim subdirs As Object
            subdirs = appPath.GetDirectories()
            If (subdirs.Length > 0) Then
                For i As Integer = 0 To subdirs.Length - 1
                    subdirs(i).Delete(True)
                Next
            End If

            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Miniaturki zostały usunięte"

        Catch ex As Exception
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Wystąpił błąd przy usuwaniu miniaturek !"
            Log.Zapisz(ex.Message, CStr(Application("vbazamag")), "Usuwanie miniaturek")
        End Try
    End Sub
    Private Sub bCzyscMini_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCzyscMini.Click
        UsunMiniaturki()
    End Sub
    Private Sub bOdbudowaReplikacji_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOdbudowaReplikacji.Click
        OdbudujReplikacje()
    End Sub
    ''' <summary>
    ''' Runs SH_RebuildReplication. Success and failure are both reported in lInfo, and a failure is
    ''' also logged with Data.baza.
    ''' </summary>
    Private Sub OdbudujReplikacje()
        Dim conn As SqlConnection = GlobalMod.Conn
        Dim comm As SqlCommand = New SqlCommand("SH_RebuildReplication", conn)
        comm.CommandType = CommandType.StoredProcedure

        Dim zwrot As Boolean = True

        Try
            conn.Open()
            comm.ExecuteNonQuery()
            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Procedura odbudowy zakończyła działanie."
        Catch ex As Exception
            Log.Zapisz(ex.Message, Data.baza, "OdbudowaReplikacji")
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Procedura odbudowy nie zakończyła się poprawnie."
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
End Class
