Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Konfiguracja
    Inherits System.Web.UI.Page

#Region "Funckja usuwajaca miniaturki"

    ''' <summary>
    ''' Deletes every subdirectory, with all its contents, under ~/Obrazki/mini/. Files lying
    ''' directly in that folder are left alone. The first exception (for example a missing folder or
    ''' a locked file) ends the loop, and directories deleted before it stay deleted. The exception
    ''' is not rethrown; its message goes to Log.Zapisz together with Application("vbazamag") and
    ''' the label "Usuwanie miniaturek".
    ''' </summary>
    Private Sub UsunMiniaturki()
        ' Fukcja usuwajaca miniaturki z foldera
        Try

            Dim folderObrazkowMiniaturki As New DirectoryInfo(HttpContext.Current.Server.MapPath("~/Obrazki/mini/"))
            ' Declared without a type, so the Length and indexer calls below are resolved at run
            ' time against the DirectoryInfo array that GetDirectories returns.
            Dim katalogi
            Dim l As Integer

            katalogi = folderObrazkowMiniaturki.GetDirectories

            If katalogi.Length > 0 Then
                For l = 0 To katalogi.Length - 1
                    ' Delete(True) removes the directory recursively; without True a non-empty
                    ' directory would throw and stop the loop.
                    katalogi(l).Delete(True)
                Next
            End If

        Catch ex As Exception
            Log.Zapisz(ex.Message, Application("vbazamag"), "Usuwanie miniaturek")
        End Try

    End Sub
#End Region


    Private Sub ReplInfo()
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_SelectInfoReplikacji", conn)
        command.CommandType = CommandType.StoredProcedure

        '@last_date_autoreplikacja,@next_date_autoreplikacja,@status_replikacji,@error_msg,@error

        Dim lastparam As New SqlClient.SqlParameter("@last_date_autoreplikacja", SqlDbType.VarChar, 250)
        lastparam.Direction = ParameterDirection.Output
        command.Parameters.Add(lastparam)

        Dim nextparam As New SqlClient.SqlParameter("@next_date_autoreplikacja", SqlDbType.VarChar, 250)
        nextparam.Direction = ParameterDirection.Output
        command.Parameters.Add(nextparam)

        Dim statusparam As New SqlClient.SqlParameter("@status_replikacji", SqlDbType.VarChar, 250)
        statusparam.Direction = ParameterDirection.Output
        command.Parameters.Add(statusparam)

        Dim errormsgparam As New SqlClient.SqlParameter("@error_msg", SqlDbType.NVarChar, 4000)
        errormsgparam.Direction = ParameterDirection.Output
        command.Parameters.Add(errormsgparam)

        Dim errorparam As New SqlClient.SqlParameter("@error", SqlDbType.Char, 3)
        errorparam.Direction = ParameterDirection.Output
        command.Parameters.Add(errorparam)

        'otwieramy polaczenie i wykonujemy zapytanie
        Try
            ' The Finally closes the connection whether or not the procedure fails. An exception
            ' still propagates to the caller, so the label below is then left unchanged.
            conn.Open()
            command.ExecuteNonQuery()
        Finally

            'zamykamy polaczenie
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        ' The master page must contain a Label with ID lReplikacjaInfo. If no control matches,
        ' lblInfo is Nothing and the next property assignment throws. If the control is not a
        ' Label, DirectCast throws.
        Dim lblInfo As Label = DirectCast(FindControlRecursive(Me.Master, "lReplikacjaInfo"), Label)
        If errorparam.Value = "NIE" Then
            lblInfo.CssClass = "obszKomInfo"
            lblInfo.Text = lastparam.Value & "<BR />" & nextparam.Value & "<BR />" & statusparam.Value
        Else
            lblInfo.CssClass = "obszKomWazne"
            lblInfo.Text = lastparam.Value & "<BR />" & nextparam.Value & "<BR />" & statusparam.Value & "<BR />" & errormsgparam.Value
        End If

    End Sub

    ''' <summary>
    ''' Depth-first search that checks root's own ID before its children and walks children in
    ''' Controls order. It returns the first match, or Nothing when no control in the subtree has
    ''' that ID. Unlike Control.FindControl, it crosses naming-container boundaries, which is why
    ''' ReplInfo can reach a label nested inside the master page's containers.
    ''' </summary>
    Protected Function FindControlRecursive(ByVal root As Control, ByVal id As String) As Control
        If root.ID = id Then
            Return root
        End If

        For Each ctrl As Control In root.Controls

            Dim found As Control = FindControlRecursive(ctrl, id)

            If found IsNot Nothing Then
                Return found
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Runs SH_UtworzReplikacje with a 6000-second (100-minute) command timeout instead of the
    ''' default, and passes no parameters. The connection is closed in Finally, but errors propagate
    ''' to the caller.
    ''' </summary>
    Private Sub UtworzReplikacje()
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim command As New SqlClient.SqlCommand("SH_UtworzReplikacje", conn)
        command.CommandType = CommandType.StoredProcedure
        command.CommandTimeout = 6000

        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally

            'zamykamy polaczenie
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    Protected Function ZrodloObrazkow() As Char
        'SH_GdzieObrazki 

        'otwieramy polaczenie
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        'tworzymy komende
        Dim command As New SqlClient.SqlCommand("SH_GdzieObrazki", conn)

        'ustawiamy typ komendy na procedure sklepowa
        command.CommandType = CommandType.StoredProcedure

        'definiujemy parametry
        Dim bazamagparam As New SqlClient.SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        bazamagparam.Value = bazamag

        'dodajemy parametry do komendy
        command.Parameters.Add(bazamagparam)

        Dim idFirmyParam As New SqlClient.SqlParameter("@id_firmy", SqlDbType.Decimal, 12)
        idFirmyParam.Value = GlobalMod.Param(CParamName.ID_firmy)
        command.Parameters.Add(idFirmyParam)

        Dim gdzie_obrazkiParam As New SqlClient.SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        gdzie_obrazkiParam.Direction = ParameterDirection.Output
        command.Parameters.Add(gdzie_obrazkiParam)


        'otwieramy polaczenie i wykonujemy zapytanie
        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally

            'zamykamy polaczenie
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        'zwracamy wartosc
        If IsDBNull(gdzie_obrazkiParam.Value) Then
            Return Nothing
        Else
            ' CChar keeps the first character of the value; with a Char(1) parameter that is the
            ' whole value.
            Return CChar(gdzie_obrazkiParam.Value)
        End If

    End Function

    'ściaganie parametrów z BAZY
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        'tworzymy połączenie
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        'tworzymy komendę
        Dim command As New SqlClient.SqlCommand("SH_SelectParametr", conn)
        ' Reads a single configuration value by numeric id through SH_SelectParametr and returns
        ' it as a string of up to 50 characters. A DBNull result becomes "", so callers cannot
        ' tell a missing parameter from an empty one.
        command.CommandType = CommandType.StoredProcedure

        'tworzymy parametr wey i wysjściowy
        Dim wejparametrparam As New SqlClient.SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        wejparametrparam.Value = parametr
        command.Parameters.Add(wejparametrparam)

        Dim wysparametrparam As New SqlClient.SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        wysparametrparam.Direction = ParameterDirection.Output
        command.Parameters.Add(wysparametrparam)

        'otwieramy połaczenie i wykonywujemy zapytanie
        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally
            'zamykamy połączenie
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        'sprawdzamy czy odczytano (null) i zwracamy wartość
        If IsDBNull(wysparametrparam.Value) Then
            Return ""
        Else
            Return CStr(wysparametrparam.Value)
        End If

    End Function

    ''' <summary>
    ''' Login and password boxes are editable only while the checkbox is ticked. Unticking disables
    ''' them but keeps whatever text they already hold.
    ''' </summary>
    Protected Sub cbUwierzytelnianie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUwierzytelnianie.CheckedChanged

        If cbUwierzytelnianie.Checked Then
            tbLogin.Enabled = True
            tbHaslo.Enabled = True
        Else
            tbLogin.Enabled = False
            tbHaslo.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the file's extension is in the blocked list, compared case-insensitively.
    ''' Trailing spaces and dots are trimmed first, so "strona.ASPX. " gives ".aspx" and is rejected
    ''' rather than yielding an empty extension. Only the last extension is examined: "a.b.jpg"
    ''' gives ".jpg".
    ''' </summary>
    Private Function CzyPlikWykonywalny(ByVal nazwa As String) As Boolean
        Dim rozszerzenie As String = Path.GetExtension(nazwa.TrimEnd(" "c, "."c)).ToLowerInvariant()
        Dim zabronione() As String = {".aspx", ".asp", ".ascx", ".ashx", ".asmx", ".asax", ".axd", ".svc", ".config", ".cshtml", ".vbhtml", ".master", ".soap", ".rem", ".exe", ".dll", ".cs", ".vb", ".php", ".shtml", ".shtm", ".stm", ".cer", ".asa", ".cdx", ".idc", ".htr", ".bat", ".cmd", ".pl", ".cgi", ".jsp"}
        Return Array.IndexOf(zabronione, rozszerzenie) >= 0
    End Function

    'uploadowanie plików
    Protected Sub UploadPliku()
        ' Saves the fuRegulamin upload into ~/Obrazki/ under its client-supplied name, and then
        ' stores that name as parameter 10 through ZapisParametrow. A blocked extension shows a
        ' message and leaves before anything is written. SaveAs overwrites an existing file of the
        ' same name. If ZapisParametrow fails after the save, the file stays on disk and only the
        ' generic error text is shown.
        Try
            'ścieżka do zapisu
            Dim sciezka As String
            sciezka = Server.MapPath("~/Obrazki/")

            If fuRegulamin.HasFile Then

                Dim nazwapliku As String
                nazwapliku = CStr(fuRegulamin.FileName)
                If CzyPlikWykonywalny(nazwapliku) Then
                    lInfo.CssClass = "obszKomWazne"
                    lInfo.Text = "Niedozwolony typ pliku"
                    Exit Sub
                End If
                sciezka = sciezka & nazwapliku
                fuRegulamin.SaveAs(sciezka)
                ZapisParametrow(10, nazwapliku)

                ' Shows the stored name in parentheses next to the upload control, e.g. "
                ' (regulamin.pdf) ".
                lUpload.Text = " (" + nazwapliku + ") "
            Else
                lInfo.CssClass = "obszKomWazne"
                lInfo.Text = "Nie wybrałeś pliku"
            End If

        Catch ex As Exception
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Wystąpił problem z wysyłaniem pliku"
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as UploadPliku, but for fuLogo: it stores the name as parameter 29 and shows it in
    ''' lLogo. Both methods write their messages to the shared lInfo label.
    ''' </summary>
    Protected Sub UploadLogo()
        Try
            'ścieżka do zapisu
            Dim sciezka As String
            sciezka = Server.MapPath("~/Obrazki/")

            If fuLogo.HasFile Then

                Dim nazwapliku As String
                nazwapliku = CStr(fuLogo.FileName)
                If CzyPlikWykonywalny(nazwapliku) Then
                    lInfo.CssClass = "obszKomWazne"
                    lInfo.Text = "Niedozwolony typ pliku"
                    Exit Sub
                End If
                sciezka = sciezka & nazwapliku
                fuLogo.SaveAs(sciezka)
                ZapisParametrow(29, nazwapliku)

                lLogo.Text = " (" + nazwapliku + ") "
            Else
                lInfo.CssClass = "obszKomWazne"
                lInfo.Text = "Nie wybrałeś pliku"
            End If

        Catch ex As Exception
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Wystąpił problem z wysyłaniem pliku"
        End Try

    End Sub
#Region "Funkcje sprawdzajace"

    ''' <summary>
    ''' While tb35 is disabled its content is not checked and the result is True. Otherwise the text
    ''' must convert to an integer from 30 to 150 inclusive. CInt rounds, so "29.6" becomes 30 and
    ''' passes. Text that cannot convert, such as "abc" or "", throws and gives False.
    ''' </summary>
    Private Function SprawdzRozmiar() As Boolean
        If tb35.Enabled Then
            Dim szerokosc As String
            szerokosc = tb35.Text
            Try
                Dim liczba As Integer
                liczba = CInt(szerokosc)
                If liczba > 29 And liczba < 151 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same pattern as SprawdzRozmiar for tb36, with an allowed range of 0 to 1000 inclusive; a
    ''' disabled tb36 always passes.
    ''' </summary>
    Private Function SprawdzDlugoscOpisu() As Boolean
        If tb36.Enabled Then
            Dim dlugosc As String
            dlugosc = tb36.Text
            Try
                Dim liczba As Integer
                liczba = CInt(dlugosc)
                If liczba > -1 And liczba < 1001 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End If

        Return True

    End Function

    Private Function SprawdzAdres() As String
        If tbAdresWWW.Text.StartsWith("http://") Or tbAdresWWW.Text.StartsWith("https://") Then
            Return tbAdresWWW.Text
        Else
            tbAdresWWW.Text = "http://" & tbAdresWWW.Text
            Return tbAdresWWW.Text
        End If
    End Function

    ''' <summary>
    ''' Unlike the two checks above, this one does not look at Enabled. tbSzerOkna must always hold
    ''' an integer from 100 to 500 inclusive.
    ''' </summary>
    Private Function SprawdzSzerOkna() As Boolean
        Dim dlugosc As String
        dlugosc = tbSzerOkna.Text
        Try
            Dim liczba As Integer
            liczba = CInt(dlugosc)
            If liczba > 99 And liczba < 501 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Appends one dl50 item per row of RT_SelectGrupyUzytkownikow, with nazwa_grupy as the text
    ''' and id_grupy as the value. liczbaelem is the index of the item just added, so dl50 must be
    ''' empty before the call. Otherwise Items(liczbaelem) would point at an earlier item and
    ''' overwrite its value. Each call adds the groups again.
    ''' </summary>
    Protected Sub OdczytajGrupyUzytk()
        'otwieramy polaczenie
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        'tworzymy komende
        Dim command As New SqlClient.SqlCommand("RT_SelectGrupyUzytkownikow", conn)

        'ustawiamy typ komendy na procedure sklepowa
        command.CommandType = CommandType.StoredProcedure

        'odczyt parametru powrotnego
        Dim returnparam As New SqlClient.SqlParameter
        returnparam.Direction = ParameterDirection.ReturnValue
        command.Parameters.Add(returnparam)

        'reader do przechowania rowsow
        Dim reader As SqlClient.SqlDataReader = Nothing

        Try
            'otwieramy polaczenie i wykonujemy zapytanie
            conn.Open()
            reader = command.ExecuteReader()

            Dim liczbaelem As Integer
            liczbaelem = 0
            Do While reader.Read
                Dim id As Integer = CInt(reader("id_grupy"))
                Dim nazwa As String = CStr(reader("nazwa_grupy"))
                dl50.Items.Add(nazwa)
                dl50.Items(liczbaelem).Value = CStr(id)
                liczbaelem = liczbaelem + 1
            Loop
            dl50.DataBind()

            'zamykamy connection
        Finally
            ' The reader is closed before the connection, and a reader that was never created
            ' (Open or ExecuteReader failed) is skipped.
            If reader Is Nothing OrElse reader.IsClosed Then

            Else
                reader.Close()
            End If

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Builds a server-side Table with one row per user group: the id in the first cell and the
    ''' name in the second, with no header row. An empty result set gives a Table with no rows.
    ''' </summary>
    Protected Function OdczytajGrupyUzytkTab() As Table
        'otwieramy polaczenie
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        'tworzymy komende
        Dim command As New SqlClient.SqlCommand("RT_SelectGrupyUzytkownikow", conn)

        'ustawiamy typ komendy na procedure sklepowa
        command.CommandType = CommandType.StoredProcedure

        'odczyt parametru powrotnego
        Dim returnparam As New SqlClient.SqlParameter
        returnparam.Direction = ParameterDirection.ReturnValue
        command.Parameters.Add(returnparam)

        'reader do przechowania rowsow
        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim tab As Table = New Table

        Try
            'otwieramy polaczenie i wykonujemy zapytanie
            conn.Open()
            reader = command.ExecuteReader()

            Do While reader.Read
                Dim id As Integer = CInt(reader("id_grupy"))
                Dim nazwa As String = CStr(reader("nazwa_grupy"))
                Dim row As New TableRow
                Dim c1 As New TableCell
                Dim c2 As New TableCell
                ' The Integer id is converted implicitly to its string form for the cell text.
                c1.Text = id
                c2.Text = nazwa
                row.Cells.Add(c1)
                row.Cells.Add(c2)
                tab.Rows.Add(row)
            Loop

            'zamykamy connection
        Finally
            If reader Is Nothing OrElse reader.IsClosed Then

            Else
                reader.Close()
            End If

            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Return tab

    End Function

    ''' <summary>
    ''' "TAK" enables tb35, tb36 and dl73, and any other value disables them. Disabling tb35 and
    ''' tb36 also makes SprawdzRozmiar and SprawdzDlugoscOpisu return True without checking them.
    ''' </summary>
    Private Sub dl34_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dl34.SelectedIndexChanged

        If dl34.SelectedValue = "TAK" Then
            tb35.Enabled = True
            tb36.Enabled = True
            dl73.Enabled = True
        Else
            tb35.Enabled = False
            tb36.Enabled = False
            dl73.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Choosing "NIE" forces dlFiltrDostepne to "NIE" and locks it. Any other choice only unlocks
    ''' it and keeps its current selection. Setting SelectedValue throws if the list has no "NIE"
    ''' item.
    ''' </summary>
    Private Sub dlCzyNiedostepneTowary_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlCzyNiedostepneTowary.SelectedIndexChanged
        If dlCzyNiedostepneTowary.SelectedValue = "NIE" Then
            dlFiltrDostepne.SelectedValue = "NIE"
            dlFiltrDostepne.Enabled = False
        Else
            dlFiltrDostepne.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' When lInfo carries a message at render time, it adds a startup script once under the key
    ''' "SetFocus". The script jumps to the #focusmylabel anchor so the message is scrolled into
    ''' view. An empty lInfo adds nothing.
    ''' </summary>
    Private Sub lInfo_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles lInfo.PreRender
        If lInfo.Text = "" Then
            ' nie rób nic
        Else
            If ClientScript.IsStartupScriptRegistered("SetFocus") Then
            Else
                Me.Page.ClientScript.RegisterStartupScript(Me.GetType(), "SetFocus", "<script>window.location.href='#focusmylabel';</script>")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends one entry to ~/App_Data/log.txt, and File.AppendText creates the file if it is
    ''' missing. Passing param 0 writes a header with the current date and time and a separator
    ''' line. Any other value writes a line such as "Zapis parametru: 10 = plik.pdf". Every
    ''' exception, including a denied write, is swallowed so logging never interrupts the caller.
    ''' </summary>
    Private Sub ParamLog(ByVal param As Decimal, ByVal wartosc As String)

        Try

            Dim logowanie As String
            logowanie = ""

            If param = 0 Then
                ' Date.Now is turned into text with the current culture's format.
                logowanie = "Data: " & Date.Now & vbCrLf
                logowanie += " -------------------------- " + vbCrLf

            Else
                logowanie += "Zapis parametru: " + CStr(param) + " = " + wartosc

            End If

            Dim sciezka As String
            sciezka = Server.MapPath("~/App_Data/log.txt")

            Dim logfile As StreamWriter
            logfile = File.AppendText(sciezka)
            ' The inner Finally closes the writer even when WriteLine fails, so the file is not
            ' left locked for the next append.
            Try
                logfile.WriteLine(logowanie)
            Finally
                logfile.Close()
            End Try

        Catch ex As Exception
            ' nie rób nic
        End Try

    End Sub

    ''' <summary>
    ''' Fills a DataTable from SH_SelectKlasyfikacjaKontrahentow. The connection is opened
    ''' explicitly, so Fill leaves it open, and the Finally closes it. An exception from Open or
    ''' Fill propagates after the cleanup.
    ''' </summary>
    Protected Function OdczytKlasyfikacji() As DataTable
        Dim tabela_do_zwrotki As DataTable
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter
        cmd = New SqlClient.SqlCommand("SH_SelectKlasyfikacjaKontrahentow", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd
        'wypełniamy obiekt datatable wynikami zapytania
        Dim tabela As DataTable = New DataTable

        Try
            conn.Open()
            da.Fill(tabela)
        Finally
            'sprzatanie
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        tabela_do_zwrotki = tabela

        Return tabela_do_zwrotki
    End Function

    ''' <summary>
    ''' Same fill-and-close pattern as OdczytKlasyfikacji, for SH_SelectGrupyKontrahentow.
    ''' </summary>
    Protected Function OdczytGrupKontr() As DataTable

        Dim tabela_do_zwrotki As DataTable
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter
        cmd = New SqlClient.SqlCommand("SH_SelectGrupyKontrahentow", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        'wypełniamy obiekt datatable wynikami zapytania
        Dim tabela As DataTable = New DataTable

        Try
            conn.Open()
            da.Fill(tabela)

        Finally
            'sprzatanie
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        tabela_do_zwrotki = tabela

        Return tabela_do_zwrotki

    End Function

    ''' <summary>
    ''' Same fill-and-close pattern, for SH_SelectSortujPoDefault.
    ''' </summary>
    Private Function OdczytOpcjiSort() As DataTable
        Dim tabela_do_zwrotki As DataTable
        Dim da As New SqlClient.SqlDataAdapter
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As SqlClient.SqlCommand
        cmd = New SqlClient.SqlCommand("SH_SelectSortujPoDefault", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        'wypełniamy obiekt datatable wynikami zapytania
        Dim tabela As DataTable = New DataTable

        Try
            conn.Open()
            da.Fill(tabela)

        Finally
            'sprzatanie
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        tabela_do_zwrotki = tabela

        Return tabela_do_zwrotki

    End Function

    ''' <summary>
    ''' Decodes HTML entities in each bound item's text, because DropDownList encodes item text when
    ''' rendering. For example, a stored "A &amp;amp; B" becomes "A &amp; B" here and is displayed
    ''' as "A &amp; B" instead of literally "A &amp;amp; B".
    ''' </summary>
    Private Sub dlSortujPo_DataBound(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlSortujPo.DataBound

        For Each item As ListItem In dlSortujPo.Items
            item.Text = Server.HtmlDecode(item.Text)
        Next

    End Sub

    ''' <summary>
    ''' When SH_SelectGrupyKlientow returns no rows, grKlientow and dl59 keep their previous state.
    ''' Otherwise the table is kept in grKlientow and bound to dl59. The result set must contain the
    ''' id_grupy_klienta and nazwa_grupy_klienta columns, or DataBind throws.
    ''' </summary>
    Private Sub ZaladujGrupyKlientow()

        Dim tab As DataTable = OdczytajGrupyKlientow()
        If tab.Rows.Count = 0 Then
        Else
            grKlientow = tab
            dl59.DataSource = tab
            dl59.DataValueField = "id_grupy_klienta"
            dl59.DataTextField = "nazwa_grupy_klienta"
            dl59.DataBind()
        End If

    End Sub

    ''' <summary>
    ''' Same fill-and-close pattern, for SH_SelectGrupyKlientow.
    ''' </summary>
    Protected Function OdczytajGrupyKlientow() As DataTable

        Dim tabela_do_zwrotki As DataTable
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter
        cmd = New SqlClient.SqlCommand("SH_SelectGrupyKlientow", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        'wypełniamy obiekt datatable wynikami zapytania
        Dim tabela As DataTable = New DataTable

        Try
            conn.Open()
            da.Fill(tabela)

        Finally
            'sprzatanie
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        tabela_do_zwrotki = tabela

        Return tabela_do_zwrotki

    End Function

    ''' <summary>
    ''' "TAK" in dl39 forces dl63 to "NIE" and locks it; any other value only unlocks dl63.
    ''' </summary>
    Private Sub dl39_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dl39.SelectedIndexChanged
        If dl39.SelectedValue = "TAK" Then
            dl63.SelectedValue = "NIE"
            dl63.Enabled = False
        Else
            dl63.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other methods, this one builds its own connection from Application("baza") and
    ''' Application("serwer") with a SQL login, and allows 6000 seconds for
    ''' SH_InsertCennikiIndywidualne. Errors are not rethrown; admlog.Log records the message and
    ''' any inner message, joined by ";; ". The caller therefore cannot detect a failure.
    ''' </summary>
    Private Sub DodajCenniki()
        Dim pass As String = "YOUR_DB_PASSWORD"
        Dim uid As String = "shopdbuser"

        Dim conn As New SqlClient.SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";" & _
                    "Integrated Security=False;User Id=" & uid & ";password=" & pass & ";")

        Dim cmd As New SqlClient.SqlCommand("SH_InsertCennikiIndywidualne", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 6000

        Try
            conn.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            If ex.InnerException Is Nothing Then
                admlog.Log(ex.Message, "konfiguracja.aspx[DodajCenniki]")
            Else
                admlog.Log(ex.Message & ";; " & ex.InnerException.Message, "konfiguracja.aspx[DodajCenniki]")
            End If

        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs SH_JobStart with no parameters; the connection is closed in Finally and errors
    ''' propagate.
    ''' </summary>
    Protected Sub JobStart()
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        'tworzymy komende
        Dim command As New SqlClient.SqlCommand("SH_JobStart", conn)

        'ustawiamy typ komendy na procedure sklepowa
        command.CommandType = CommandType.StoredProcedure

        'otwieramy polaczenie i wykonujemy zapytanie
        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally

            'zamykamy polaczenie
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Counterpart of JobStart that runs SH_JobStop with the same open, execute and close sequence.
    ''' </summary>
    Protected Sub JobStop()
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn

        'tworzymy komende
        Dim command As New SqlClient.SqlCommand("SH_JobStop", conn)

        'ustawiamy typ komendy na procedure sklepowa
        command.CommandType = CommandType.StoredProcedure

        'otwieramy polaczenie i wykonujemy zapytanie
        Try
            conn.Open()
            command.ExecuteNonQuery()
        Finally

            'zamykamy polaczenie
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' "KARTY" disables dlCzySklejac, tb36 and dl34, and "LISTA" enables them. Any other value
    ''' leaves them unchanged. The dl34 handler can also toggle tb36, so its final state depends on
    ''' which handler ran last.
    ''' </summary>
    Private Sub dl60_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dl60.SelectedIndexChanged

        If dl60.SelectedValue = "KARTY" Then
            dlCzySklejac.Enabled = False
            tb36.Enabled = False
            dl34.Enabled = False
        ElseIf dl60.SelectedValue = "LISTA" Then
            dlCzySklejac.Enabled = True
            tb36.Enabled = True
            dl34.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Rounds up to the nearest multiple of 3: 7 gives 8 and then 9, 8 gives 9, and 9 stays 9. VB
    ''' Mod keeps the sign of the dividend, so -2 also reaches 0. Near Integer.MaxValue (2147483647,
    ''' remainder 1) the +1 overflows and throws OverflowException.
    ''' </summary>
    Private Function SaveMod3(ByVal number1 As Integer) As Integer

        If number1 Mod 3 = 0 Then
            Return number1
        ElseIf (number1 + 1) Mod 3 = 0 Then
            Return (number1 + 1)
        Else
            Return (number1 + 2)
        End If

    End Function

    Private Sub dl52_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dl52.SelectedIndexChanged

        ' This test reads the selected item's Text, while the other handlers compare
        ' SelectedValue. It therefore depends on the displayed label being exactly "NIE".
        If dl52.SelectedItem.Text = "NIE" Then
            dlCzyRezerwacjaAutom.SelectedValue = "NIE"
            dlCzyRezerwacjaAutom.Enabled = False
        Else
            dlCzyRezerwacjaAutom.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same fill-and-close pattern, for SH_SelectIloscWierszy.
    ''' </summary>
    Private Function OdczytIlosciWierszy() As DataTable
        Dim tabela_do_zwrotki As DataTable
        Dim da As New SqlClient.SqlDataAdapter
        Dim conn As SqlClient.SqlConnection = GlobalMod.Conn
        Dim cmd As SqlClient.SqlCommand
        cmd = New SqlClient.SqlCommand("SH_SelectIloscWierszy", conn)
        cmd.CommandType = CommandType.StoredProcedure
        da.SelectCommand = cmd

        'wypełniamy obiekt datatable wynikami zapytania
        Dim tabela As DataTable = New DataTable

        Try
            conn.Open()
            da.Fill(tabela)

        Finally
            'sprzatanie
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        tabela_do_zwrotki = tabela

        Return tabela_do_zwrotki

    End Function

    ''' <summary>
    ''' Together with the next handler, this keeps dl75 and dlCzyRabatNaZam from both being "TAK":
    ''' picking "TAK" in one forces the other to "NIE" and locks it. Setting SelectedValue in code
    ''' does not raise SelectedIndexChanged, so the two handlers do not trigger each other.
    ''' </summary>
    Private Sub dl75_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dl75.SelectedIndexChanged

        If dl75.SelectedValue = "TAK" Then
            dlCzyRabatNaZam.SelectedValue = "NIE"
            dlCzyRabatNaZam.Enabled = False
        Else
            dlCzyRabatNaZam.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Mirror of dl75_SelectedIndexChanged; choosing any value other than "TAK" here re-enables
    ''' dl75 without changing its selection.
    ''' </summary>
    Private Sub dlCzyRabatNaZam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlCzyRabatNaZam.SelectedIndexChanged
        If dlCzyRabatNaZam.SelectedValue = "TAK" Then
            dl75.SelectedValue = "NIE"
            dl75.Enabled = False
        Else
            dl75.Enabled = True
        End If
    End Sub

End Class
