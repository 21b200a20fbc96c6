Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Windows.Forms

''' <summary>
''' RunInstaller(True) lets installutil and setup-project custom actions find this class. The base
''' Installer.Install calls OnBeforeInstall before the overridden Install body continues, so the
''' fields below are chosen there and read afterwards in the same instance.
''' </summary>
<System.ComponentModel.RunInstaller(True)> Public Class Installer
    Inherits System.Configuration.Install.Installer

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Eight-byte DES key filled by CreateKey; odczytSql calls CreateKey right before Decrypt, so
    ''' the key is set whenever a script is decrypted.
    ''' </summary>
    Private TheKey As Byte() = New Byte(7) {}
    ''' <summary>
    ''' Eight-byte initialization vector for the DES decryptor; its length has to match the 64-bit
    ''' DES block size or CreateDecryptor throws.
    ''' </summary>
    Private Vector As Byte() = {&H12, &H44, &H13, &HEE, &H88, &H15, &HDD, &H41}
    ''' <summary>
    ''' Key of the installer context parameter carrying the IIS version; Commit reads only its
    ''' second character, as a digit.
    ''' </summary>
    Public Const IISVersionTag As String = "iisv"
    ''' <summary>
    ''' Install mode chosen in OnBeforeInstall. "wszystko" builds the database from script 1,
    ''' "update" runs scripts from the current version on, "aplikacja" skips all database work, and
    ''' "nic" makes Install throw so setup rolls back. Rollback drops the database only in
    ''' "wszystko".
    ''' </summary>
    Dim instaluj As String = ""
    ''' <summary>
    ''' Set True in OnBeforeInstall when the database is already at the installed version and the
    ''' user keeps it; Install checks it before the script loop to write parameter 32 early when the
    ''' loop starts past step 1.
    ''' </summary>
    Dim polaczenie As Boolean = False
    ''' <summary>
    ''' Compared numerically with the first five digits of the existing version. For "2012.1.1" the
    ''' digits 201211 give 20121, which is below this value, so the upgrade prompt adds the
    ''' paid-update notice; at or above it the plain prompt is shown.
    ''' </summary>
    Const ostatniaPlatnaWersja As String = "20141"
    ''' <summary>
    ''' Target database version. Update must have a case returning exactly this string or the loop
    ''' in Install never ends; with dots removed it gives 201411 for the numeric comparisons in
    ''' OnBeforeInstall.
    ''' </summary>
    Dim swersjaInstalacji As String = "2014.1.1"
    ''' <summary>
    ''' Connection settings used by PolaczenieString; the instancje dialog replaces all three, and
    ''' localPass stays Nothing until it does.
    ''' </summary>
    Dim localServer As String = "localhost"
    Dim localLogin As String = "sa"
    Dim localPass As String
    ''' <summary>
    ''' Existing database version as a number with dots removed, e.g. "2009.1.5" gives 200915;
    ''' Install compares it with 200916 to decide whether to force the replication flag after an
    ''' update.
    ''' </summary>
    Dim wersjaStart As Integer = 0

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base class dispose even if the component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Validates the environment and chooses instaluj before any file is copied; an
    ''' InstallException thrown here stops setup with its message shown to the user.
    ''' </summary>
    Protected Overrides Sub OnBeforeInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeInstall(savedState)

        Dim sprawdzenieRestart As Boolean = False
        Dim uprawnienia As System.Security.Principal.WindowsPrincipal
        Dim TrybAdm As System.Security.Principal.WindowsBuiltInRole
        ' Checks the Administrators role of the current process token; without it setup stops
        ' before any dialog or SQL call.
        uprawnienia = New System.Security.Principal.WindowsPrincipal(System.Security.Principal.WindowsIdentity.GetCurrent)
        'sprawdzenie czy użytkownik jest zalogowany jako ADMIN
        If uprawnienia.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator) = False Then
            Throw New InstallException("Proszę zalogować się na konto z prawami administratora, aby zainstalować aplikację.")
        End If

        Dim localServerForm As instancje
        Dim instalSql As Boolean

        localServerForm = New instancje
        instalSql = False

        ' The loop keeps showing the dialog until its Test property reads "OK" or "CANCEL". An OK
        ' result copies server, login and password; any other result clears localServer and sets
        ' instalSql, which the check below reads as the user declining the database part.
        While Not (localServerForm.Test = "OK" Or localServerForm.Test = "CANCEL")
            If localServerForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                'wczytanie parametrów modułu instancji
                localServer = localServerForm.GetSerwer
                localLogin = localServerForm.GetLogin
                localPass = localServerForm.GetPass
            Else

                localServer = ""
                instalSql = True
            End If
        End While

        ' Returns one row per database with this name, so SprawdzBaze yields 1 when it exists and
        ' 0 otherwise.
        Dim kwerendaOdczytBazy As String = "SELECT dbid FROM [master].[dbo].[sysdatabases] WHERE name='TORRAVAN'"


        ' Besides dropping the database, this removes the TORRAVAN row from the master table, so both
        ' go together.
        Dim kwerendaUsunBaze As String = "DROP DATABASE TORRAVAN; DELETE FROM [master].[dbo].[TORRAVAN_DBS] WHERE nazwa_bazy='TORRAVAN'"

        Dim SciezkaApp As String

        ' TARGETDIR must be passed to the custom action, or ToString on the missing entry throws.
        ' Paths below append folder names straight to it, so it has to end with a backslash.
        SciezkaApp = Context.Parameters("TARGETDIR").ToString

        'sprawdzenie czy wartościami SQLserver wypełniono pola
        If localServer = "" Or localLogin = "" Then
            ' With an empty server or login no SQL call is made at all. MessageBox result 6 is
            ' DialogResult.Yes: yes gives "aplikacja"; no gives "nic" after a cancelled dialog,
            ' and otherwise aborts at once.
            If instalSql = True Then
                If MessageBox.Show("Anulowano instalację bazy danych. Czy zainstalować tylko aplikację Torravan ?", "Czy zainstalować aplikację Torravan ?", MessageBoxButtons.YesNo) = 6 Then
                    instaluj = "aplikacja"
                Else
                    instaluj = "nic"
                End If
            Else
                If MessageBox.Show("Nie można połączyć się z serwerem SQL. Czy zainstalować tylko aplikację Torravan ?", "Czy zainstalować aplikację Torravan ?", MessageBoxButtons.YesNo) = 6 Then
                    instaluj = "aplikacja"
                Else
                    Throw New InstallException("Instalacja została anulowana przez użytkownika.")
                End If
            End If
            Exit Sub
        End If
        ' Rejects servers whose major product version is 8 or lower; this is also the first real
        ' connection, so bad credentials fail here with the SQL error text.
        If SprawdzWersjeSQL() = False Then
            Throw New InstallException("System Torravan nie obsługje Sql Servera 2000 !")
        End If
        ' SprawdzBaze returns 1 when master lists a database named TORRAVAN.
        Dim result As Byte = SprawdzBaze(kwerendaOdczytBazy)

        ' An existing database's version decides the path. Example: "2012.1.1" becomes 201211 and
        ' the installer's "2014.1.1" becomes 201411; equal offers a reinstall, lower offers an
        ' update, higher aborts. A NULL or non-numeric version becomes 0 through strToInt and
        ' aborts as unreadable.
        If result = 1 Then
            sprawdzenieRestart = True
            Thread.Sleep(3000)
            Dim wartWersji As Object = OdczytajWersje()
            ' wartWersji is declared as Object, so Replace is resolved late-bound at run time.
            Dim wersja As Integer = strToInt(wartWersji.Replace(".", ""))
            wersjaStart = wersja
            Dim wersjainstalacji As Integer = strToInt(swersjaInstalacji.Replace(".", ""))
            If wersja <> 0 Then
                If wersja = wersjainstalacji Then
                    If MessageBox.Show("Baza Torravan jest już zainstalowana na tym komputerze i nie wymaga aktualizacji. Czy chcesz usunąć istniejąca bazę i zainstalować nową ?", "Czy usunąć bazę Torravan ?", MessageBoxButtons.YesNo) = 6 Then
                        ' The second confirmation defaults to No. On yes the app is taken offline
                        ' and the database is dropped, and Install later rebuilds it from script
                        ' 1.
                        If MessageBox.Show("Czy na pewno chcesz usunąć istniejącą bazę danych Torravan?", "Czy usunąć bazę Torravan ?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = 6 Then
                            instaluj = "wszystko"
                            StopApp(SciezkaApp)
                            Thread.Sleep(4000)
                            ' Runs through SMO; any SQL failure here throws an InstallException
                            ' and stops setup.
                            OdpalTsql(kwerendaUsunBaze)
                            Thread.Sleep(4000)
                        Else
                            If MessageBox.Show("Czy chcesz zainstalować tylko aplikację?", "Czy zainstalować aplikację ?", MessageBoxButtons.YesNo) = 6 Then
                                instaluj = "aplikacja"
                            Else
                                Throw New InstallException("Instalacja została anulowana przez użytkownika.")
                            End If
                        End If
                    Else
                        If MessageBox.Show("Czy chcesz zainstalować tylko aplikację?", "Czy zainstalować aplikację ?", MessageBoxButtons.YesNo) = 6 Then
                            instaluj = "aplikacja"
                            ' Keeping an up-to-date database while installing only the application
                            ' also sets polaczenie.
                            polaczenie = True
                        Else
                            Throw New InstallException("Instalacja została anulowana przez użytkownika.")
                        End If
                    End If
                ElseIf wersja < wersjainstalacji Then
                    ' Takes the first five digits of the numeric version, so the version needs at
                    ' least five digits after the dots are removed or Substring throws. Both
                    ' branches set "update"; they differ only in the paid-update notice.
                    If CType(wersja.ToString.Substring(0, 5), Integer) >= ostatniaPlatnaWersja Then
                        If MessageBox.Show("Istniejąca baza danych Torravan posiada wersję " & wartWersji & ". Do poprawnego działania z nową wersją aplikacji wymagana jest aktualizacja do wersji " & swersjaInstalacji & ". Proces aktualizacji bazy jest nieodwracalny ! Zaleca się archiwizację bazy przed aktualizacją." & Environment.NewLine & Environment.NewLine & "Czy chcesz zaktualizować bazę ?", "Czy chesz zaktualizować bazę ?", MessageBoxButtons.YesNo) = 6 Then
                            instaluj = "update"
                        Else
                            Throw New InstallException("Instalacja została anulowana przez użytkownika.")
                        End If
                    Else
                        If MessageBox.Show("Istniejąca baza danych Torravan posiada wersję " & wartWersji & ". Do poprawnego działania z nową wersją aplikacji wymagana jest aktualizacja do wersji " & swersjaInstalacji & ". Proces aktualizacji bazy jest nieodwracalny ! Zaleca się archiwizację bazy przed aktualizacją." & Environment.NewLine & Environment.NewLine & "UWAGA: Aktualizcja jest płatna" & Environment.NewLine & Environment.NewLine & "Czy chcesz zaktualizować bazę ?", "Czy chesz zaktualizować bazę ?", MessageBoxButtons.YesNo) = 6 Then
                            instaluj = "update"
                        Else
                            Throw New InstallException("Instalacja została anulowana przez użytkownika.")
                        End If
                    End If

                Else
                    ' A database newer than swersjaInstalacji has no matching script path, so
                    ' setup stops.
                    Throw New InstallException("Instalacja nie może być kontynuowana, gdyż istniejąca baza Torravan ma wersję nowszą niż wersja instalowana.")

                End If
            Else
                Throw New InstallException("Nie można odczytać wersji bazy Torravan!")
            End If
        Else
            ' No database found: Install will run every step from install.bin onward.
            instaluj = "wszystko"
        End If
    End Sub


    ''' <summary>
    ''' Runs after OnBeforeInstall, which the base Install call triggers. Database work happens only
    ''' when instaluj is not "aplikacja"; the settings XML and the final StartApp run in every mode
    ''' except "nic".
    ''' </summary>
    Public Overrides Sub Install(ByVal savedState As System.Collections.IDictionary)
        MyBase.Install(savedState)
        ' Throwing here makes the installer framework start a rollback.
        If instaluj = "nic" Then
            Throw New InstallException("Instalacja została anulowana przez użytkownika.")
        Else

            Dim localRoot As String = Context.Parameters("TARGETDIR").ToString


            'instalacja/uaktualnienie hurtowni danych
            Dim rezultInstall As String
            Dim rezultUpdateDBTest As String
            Dim rezultUpdateXMLTest As String

            ' Writes localServer into ustawienia.xml before any script runs; for an app-only
            ' install after a cancelled dialog this writes an empty server name.
            InstallXml(localRoot)

            If instaluj <> "aplikacja" Then
                StopApp(localRoot)
                Thread.Sleep(1000)
                ' Seeded with a value different from swersjaInstalacji so the loop body runs at
                ' least once.
                rezultInstall = "2008.1.1" 'nigdzie nie występuje ale jego obecność nie blokuje aktualizacji!
                Dim numerUpdate As Integer = 1
                ' Full installs start at step 1 (install.bin); updates start at the step after the
                ' current version. "2011.1.3" maps to 20, Update(20) gives "2012.1.1", Update(21)
                ' gives "2014.1.1" and the loop ends. An unlisted version maps to 0, for which
                ' Update runs nothing and returns "", so the loop goes on from step 1.
                If instaluj = "update" = True Then numerUpdate = PoczatkowyUpdate(OdczytajWersje)
                If polaczenie = True Then

                    ' Parameter 32 goes through the stored procedure in the application database,
                    ' so it can only be written once the schema exists, which holds when
                    ' numerUpdate is above 1.
                    If numerUpdate > 1 Then

                        ZapisParametrow(32, "TAK")
                        Thread.Sleep(3000)
                    End If

                End If

                ' Each pass runs one decrypted script and waits three seconds. Past step 21 Update
                ' returns "" without doing anything, so the loop only ends if the last case
                ' returns swersjaInstalacji.
                Do While rezultInstall <> swersjaInstalacji
                    rezultInstall = Update(numerUpdate)
                    numerUpdate = numerUpdate + 1
                    Thread.Sleep(3000)
                Loop

                If instaluj = "wszystko" Then
                    Dim wartRepl As String = "TAK"
                    ' radioB "1" stores "TAK" as parameter 8; any other or missing value stores
                    ' "NIE". Only fresh installs write it.
                    If Context.Parameters("radioB") = "1" Then
                        wartRepl = "TAK"
                    Else
                        wartRepl = "NIE"
                    End If

                    ZapisParametrow(8, wartRepl)
                ElseIf instaluj = "update" = True AndAlso (wersjaStart < 200916 Or swersjaInstalacji = "2009.2.1") Then

                    OdpalTsql("UPDATE [torravan].[dbo].WERSJA SET czy_replikacja='TAK'")
                End If
                ' Parameter 32 is set after every database install or update, after the
                ' replication setting.
                ZapisParametrow(32, "TAK")
                Thread.Sleep(3000)
            End If
            ' Removes app_offline.htm; the returned error text is ignored here, while Commit,
            ' which calls StartApp again, shows it.
            StartApp(Context.Parameters("TARGETDIR").ToString)
        End If

    End Sub

    ''' <summary>
    ''' Grants the web server account Change rights on App_data and Obrazki, then brings the app
    ''' online. The Catch swallows every error, so a non-digit iisv value silently skips both the
    ''' permissions and StartApp.
    ''' </summary>
    Public Overrides Sub Commit(ByVal savedState As System.Collections.IDictionary)
        MyBase.Commit(savedState)

        Dim SciezkaApp As String = Context.Parameters("TARGETDIR").ToString

        Try
            ' VB treats an empty string as equal to Nothing, so an empty iisv takes the ASPNET
            ' branch just as a missing one does. Otherwise the second character picks the account:
            ' below 6 ASPNET, above 6 IIS_IUSRS, exactly 6 the localized network service account
            ' name.
            If Context.Parameters(IISVersionTag) <> Nothing Then
                If CInt(Context.Parameters(IISVersionTag).ToString.Substring(1, 1)) < 6 Then
                    setFullPermissions2("ASPNET", SciezkaApp & "App_data")
                    setFullPermissions2("ASPNET", SciezkaApp & "Obrazki")
                ElseIf CInt(Context.Parameters(IISVersionTag).ToString.Substring(1, 1)) > 6 Then
                    setFullPermissions2("IIS_IUSRS", SciezkaApp & "App_data")
                    setFullPermissions2("IIS_IUSRS", SciezkaApp & "Obrazki")
                Else
                    setFullPermissions2("USŁUGA SIECIOWA", SciezkaApp & "App_data")
                    setFullPermissions2("USŁUGA SIECIOWA", SciezkaApp & "Obrazki")
                End If
            Else
                setFullPermissions2("ASPNET", SciezkaApp & "App_data")
                setFullPermissions2("ASPNET", SciezkaApp & "Obrazki")
            End If
            Dim wynikstart As String = StartApp(SciezkaApp)
            If wynikstart <> "" Then MessageBox.Show(wynikstart)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads CurrentVersion from the Windows NT registry key, opened read-only; returns "" when the
    ''' key is missing, or after showing the error in a message box.
    ''' </summary>
    Private Function GetWinVer() As String
        'pobiera wersje windows
        Dim winVer As String
        Try
            Dim RejestryLok As Microsoft.Win32.RegistryKey
            Dim RejestryParam As Microsoft.Win32.RegistryKey
            Dim rejsestry As Microsoft.VisualBasic.MyServices.RegistryProxy
            rejsestry = My.Computer.Registry()
            RejestryLok = rejsestry.LocalMachine
            RejestryParam = RejestryLok.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\", False)
            If Not IsNothing(RejestryParam) Then
                winVer = RejestryParam.GetValue("CurrentVersion")
                Return winVer
            Else
                winVer = ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ""

        End Try
        Return winVer
    End Function

    ''' <summary>
    ''' Drops the database only in "wszystko" mode, since in other modes it existed before setup. It
    ''' runs the drop as a single SqlCommand batch through UruchomZapytanie. All errors are
    ''' swallowed; a failed drop also skips StartApp.
    ''' </summary>
    Public Overrides Sub Rollback(ByVal savedState As System.Collections.IDictionary)
        MyBase.Rollback(savedState)

        Try

            Dim SciezkaApp As String = Context.Parameters("TARGETDIR").ToString
            'usunięcie bazy torravan
            If instaluj = "wszystko" Then
                StopApp(SciezkaApp)
                Thread.Sleep(1000)
                Dim usunDb As String = "DROP DATABASE TORRAVAN; DELETE FROM [master].[dbo].[TORRAVAN_DBS] WHERE nazwa_bazy='TORRAVAN';"

                UruchomZapytanie(usunDb)


            End If

            Thread.Sleep(3000)
            Dim wynikstart As String = StartApp(SciezkaApp)
            If wynikstart <> "" Then MessageBox.Show(wynikstart)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs before the files are removed: takes the app offline, then copies the Obrazki files into
    ''' a timestamped subfolder.
    ''' </summary>
    Protected Overrides Sub OnBeforeUninstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnBeforeUninstall(savedState)

        Dim SciezkaApp As String = Context.Parameters("TARGETDIR").ToString
        StopApp(SciezkaApp)

        KopiaObrazki(SciezkaApp)

    End Sub
    ''' <summary>
    ''' Deletes app_offline.htm, if present, after the base uninstall has run.
    ''' </summary>
    Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.Uninstall(savedState)
        Dim SciezkaApp As String = Context.Parameters("TARGETDIR").ToString
        Thread.Sleep(3000)
        StartApp(SciezkaApp)

    End Sub

#Region "Funkcje modułu"

    ''' <summary>
    ''' Builds a SQL authentication connection string for the given catalog from the three
    ''' connection fields; appending "" turns a Nothing field into an empty string before it reaches
    ''' the builder.
    ''' </summary>
    Private Function PolaczenieString(ByVal baza As String) As String
        Dim builder As New SqlConnectionStringBuilder()
        builder.InitialCatalog = baza
        builder.DataSource = localServer & ""
        builder.IntegratedSecurity = False
        builder.UserID = localLogin & ""
        builder.Password = localPass & ""
        Return builder.ConnectionString
    End Function

    ' testowanie połączenia 

    Private Sub UruchomZapytanie(ByVal sKwerenda As String)
        ' Executes one text batch against master with a 1000-second timeout. Errors become
        ' InstallException, which aborts setup, and the Finally closes the connection either way.
        Dim polaczenie As New SqlClient.SqlConnection(PolaczenieString("master"))
        Dim komenda As New SqlClient.SqlCommand(sKwerenda, polaczenie)

        komenda.CommandType = CommandType.Text
        komenda.CommandTimeout = 1000
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()
        Catch ex As SqlException
            Throw New InstallException("Błąd SQL: " & ex.Message)
        Catch ex As Exception
            Throw New InstallException("Nie można zapisać informacji do bazy danych. Instalacja została anulowana.")
        Finally
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Runs the query against master and returns 1 when it yields any row, 0 when it yields none;
    ''' connection or SQL errors are thrown as InstallException rather than returning 0.
    ''' </summary>
    Private Function SprawdzBaze(ByVal sKwerenda As String) As Byte
        ' testowanie połączenia 
        Dim adapter As New SqlClient.SqlDataAdapter()
        Dim polaczenie As New SqlClient.SqlConnection(PolaczenieString("master"))
        Dim komenda As New SqlClient.SqlCommand(sKwerenda, polaczenie)

        komenda.CommandType = CommandType.Text
        komenda.CommandTimeout = 1000
        adapter.SelectCommand = komenda
        Dim tabBazy As New DataTable
        Try
            polaczenie.Open()
            adapter.Fill(tabBazy)

        Catch ex As SqlException
            Throw New InstallException("Błąd SQL: " & ex.Message)
        Catch ex As Exception
            Throw New InstallException("Nie można odczytać informacji z bazy danych Torravan. Instalacja została anulowana.")
        Finally
            If adapter IsNot Nothing Then adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()

        End Try
        If tabBazy.Rows.Count > 0 Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Replaces the text of the first direct child of the root named wezel and saves the file in
    ''' place. A missing element gives a null reference, which becomes an InstallException, as do
    ''' load and save failures.
    ''' </summary>
    Private Sub ZapiszXML(ByVal wezel As String, ByVal wartosc As String, ByVal katalog As String)
        Dim dokumentXML As New XmlDocument
        ' Without a resolver the loader does not fetch external DTDs or entities referenced by the
        ' file.
        dokumentXML.XmlResolver = Nothing
        Try
            dokumentXML.Load(katalog)
            dokumentXML.DocumentElement.Item(wezel).InnerText = wartosc
            dokumentXML.Save(katalog)
        Catch ex As Exception
            Throw New InstallException("Nie można zapisać danych instalacyjnych do pliku. Instalacja została anulowana.")

        End Try
    End Sub

    ''' <summary>
    ''' Returns the text of the first direct child of the root named wezel; a missing file or
    ''' element throws an InstallException.
    ''' </summary>
    Private Function OdczytajXML(ByVal wezel As String, ByVal katalog As String) As String
        Dim dokumentXML As New XmlDocument
        dokumentXML.XmlResolver = Nothing
        Try
            dokumentXML.Load(katalog)
            Dim Wezelik As XmlNode = dokumentXML.DocumentElement.Item(wezel)
            Return Wezelik.InnerText.ToString
        Catch ex As Exception
            Throw New InstallException("Nie można odczytać danych z pliku ustawienia.xml. Instalacja została anulowana.")

        End Try

    End Function


    'Procedura wykonująca rekord
    Protected Sub ZapisParametrow(ByVal id As Integer, ByVal wart As String)
        ' Calls the SH_UpdateParametry stored procedure in the application database, not master,
        ' so the schema must exist first; Install only calls it after the script loop or when the
        ' loop starts past step 1.
        Dim polaczenie As New SqlClient.SqlConnection(PolaczenieString("torravan"))
        Dim komenda As New SqlClient.SqlCommand("SH_UpdateParametry", polaczenie)

        komenda.CommandType = CommandType.StoredProcedure

        ' pierwszy parametr - numer parametru
        Dim numer As New SqlClient.SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        numer.Value = id
        komenda.Parameters.Add(numer)

        'drugi parametr - wartość parametru
        Dim wartosc As New SqlClient.SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        wartosc.Value = wart
        komenda.Parameters.Add(wartosc)

        'trzeci parametr - ilość parametrów
        Dim licznik As New SqlClient.SqlParameter("@ilosc_parametrow", SqlDbType.Decimal, 12)
        licznik.Value = 67
        komenda.Parameters.Add(licznik)

        'czwarty parametr - rezultat 
        Dim wynik As New SqlParameter
        ' Return-value parameter; the procedure's return code lands here after ExecuteNonQuery.
        wynik.Direction = ParameterDirection.ReturnValue
        komenda.Parameters.Add(wynik)

        komenda.CommandTimeout = 1000
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()
        Catch ex As SqlException
            Throw New InstallException("Błąd SQL: " & ex.Message)
        Catch ex As Exception
            Throw New InstallException("Nie można zapisać informacji do bazy")
        Finally
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Decrypts bin\ plus plik under the install folder and returns its SQL text; CreateKey runs
    ''' first so TheKey is set. Any read or decryption failure becomes an InstallException.
    ''' </summary>
    Private Function odczytSql(ByVal AppPath As String, ByVal plik As String) As String
        Dim plikTekst As String
        Dim pathplik As String = AppPath & "bin\" & plik
        Dim sql As String
        CreateKey("CHANGEME")

        plikTekst = ""
        Try
            plikTekst = Decrypt(pathplik)
            sql = plikTekst
        Catch ex As Exception
            Throw New InstallException("Nie można odczytać pliku instalacyjnego!")

        Finally
        End Try
        Return sql
    End Function


    ''' <summary>
    ''' Runs the script through an SMO ServerConnection, whose ExecuteNonQuery splits the text on GO
    ''' separators, which a plain SqlCommand would not accept. SMO wraps SQL errors, so the message
    ''' adds the inner exception text.
    ''' </summary>
    Private Sub OdpalTsql(ByVal kwerenda As String)
        Dim polaczenie As New SqlConnection(PolaczenieString("master"))
        Dim sqlSerwer As New Microsoft.SqlServer.Management.Smo.Server(New Microsoft.SqlServer.Management.Common.ServerConnection(polaczenie))
        Try

            sqlSerwer.ConnectionContext.ExecuteNonQuery(kwerenda)
        Catch ex As SqlException
            Throw New InstallException("Błąd SQL: " & ex.Message)
        Catch ex As Exception
            Throw New InstallException("Nie można zapisać informacji do bazy! " & ex.Message & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))

        End Try

    End Sub

    ''' <summary>
    ''' Decrypts a DES file (CBC mode with PKCS7 padding, the provider's defaults) using TheKey and
    ''' Vector, and returns the text. Any error is passed on to the caller.
    ''' </summary>
    Private Function Decrypt(ByVal inName As String) As String
        ' Number of bytes taken from the file on each read.
        Const blockSizeByte As Int32 = 4096

        Dim myData As Byte() = New Byte(blockSizeByte) {}
        Dim dataLength As Long = 8
        Dim inFile As FileStream
        Dim outStream As MemoryStream
        Dim bytesRead, currentPos As Int32
        Dim inLength As Long
        Dim DES As DESCryptoServiceProvider
        Dim crptoStream As CryptoStream
        Dim sr As StreamReader

        Try
            inFile = New FileStream(inName, FileMode.Open, FileAccess.Read)
            outStream = New MemoryStream()
            outStream.SetLength(0)
            inLength = inFile.Length

            DES = New DESCryptoServiceProvider()
            crptoStream = New CryptoStream(outStream, DES.CreateDecryptor(TheKey, Vector), CryptoStreamMode.Write)
            ' dataLength grows by bytesRead on each pass, since dividing by BlockSize and
            ' multiplying back cancels out. For a 10000-byte file it goes 8, 4104, 8200, then
            ' 10008 after the last 1808 bytes, and the loop ends.
            While dataLength < inLength
                bytesRead = inFile.Read(myData, 0, blockSizeByte)
                crptoStream.Write(myData, 0, bytesRead)
                dataLength = Convert.ToInt32(dataLength + (CType(bytesRead, Double) / CType(DES.BlockSize, Double)) * DES.BlockSize)
            End While
            ' Decrypts the last block and strips its PKCS7 padding; a wrong key, a wrong IV or a
            ' damaged file usually throws CryptographicException here.
            crptoStream.FlushFinalBlock()
            ' The decrypted text sits in the memory stream, so it is rewound before StreamReader
            ' reads it; StreamReader detects a byte order mark and otherwise reads UTF-8.
            outStream.Seek(0, SeekOrigin.Begin)
            sr = New StreamReader(outStream)
            Dim contents As String = sr.ReadToEnd()
            crptoStream.Close()

            Return contents
        Catch ex As Exception
            ' Rethrows with the original stack; the Finally still closes the input file.
            Throw
        Finally
            If inFile IsNot Nothing Then inFile.Close()
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the ASCII bytes of strKey into an 8-byte buffer, hashes that buffer with SHA-1 and
    ''' keeps the first 8 of the 20 hash bytes as TheKey. A key longer than eight characters makes
    ''' GetBytes throw.
    ''' </summary>
    Private Sub CreateKey(ByVal strKey As String)
        Dim sha1 As SHA1CryptoServiceProvider
        Dim tmpKey(7) As Byte
        Dim tmpHashedKey As Byte()
        Dim asc As New ASCIIEncoding
        Dim i As Integer = 0
        asc.GetBytes(strKey, i, strKey.Length, tmpKey, i)
        sha1 = New SHA1CryptoServiceProvider
        tmpHashedKey = sha1.ComputeHash(tmpKey)
        i = 0
        Do
            TheKey(i) = tmpHashedKey(i)
            i += 1
        Loop Until i = 8
    End Sub

    ''' <summary>
    ''' Runs the script for one step number and returns the database version it leads to. Step 1
    ''' runs install.bin; later steps run "update" plus the version without dots, e.g. step 15 gives
    ''' "2010.1.3" and update201013.bin. A number with no case runs nothing and returns "". Adding a
    ''' version needs a case here, a matching entry in PoczatkowyUpdate and a new swersjaInstalacji.
    ''' </summary>
    Private Function Update(ByVal numer As Integer) As String
        Dim rezultInstall As String = ""
        Dim plikTekst As String
        Dim SciezkaApp As String
        Dim pathplik As String
        SciezkaApp = Context.Parameters("TARGETDIR").ToString

        Select Case numer
            Case 1
                rezultInstall = "2008.1.1"
                plikTekst = "install.bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)

            Case 2
                rezultInstall = "2008.1.2"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 3
                rezultInstall = "2008.1.3"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 4
                rezultInstall = "2008.1.4"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 5
                rezultInstall = "2009.1.1"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 6
                rezultInstall = "2009.1.2"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 7
                rezultInstall = "2009.1.3"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 8
                rezultInstall = "2009.1.4"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 9
                rezultInstall = "2009.1.5"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 10
                rezultInstall = "2009.1.6"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 11
                rezultInstall = "2009.1.7"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 12
                rezultInstall = "2009.2.1"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 13
                rezultInstall = "2010.1.1"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 14
                rezultInstall = "2010.1.2"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 15
                rezultInstall = "2010.1.3"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 16
                rezultInstall = "2010.2.1"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)

            Case 17
                rezultInstall = "2011.1.1"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)

            Case 18
                rezultInstall = "2011.1.2"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)

            Case 19
                rezultInstall = "2011.1.3"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)

            Case 20
                rezultInstall = "2012.1.1"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)
            Case 21
                rezultInstall = "2014.1.1"
                plikTekst = "update" & rezultInstall.Replace(".", "") & ".bin"
                Dim updateSQL As String = odczytSql(SciezkaApp, plikTekst)
                OdpalTsql(updateSQL)

        End Select
        Return rezultInstall
    End Function

    ''' <summary>
    ''' Maps the current version to the step that follows it. Each entry is one above the Update
    ''' case that produces that version: Update(12) yields "2009.2.1", and "2009.2.1" maps to 13. An
    ''' empty version gives 1, a full install; any unlisted version, including the current target,
    ''' gives 0.
    ''' </summary>
    Private Function PoczatkowyUpdate(ByVal wersja As String) As Integer
        Dim zmiennaUpdate As Integer = 0
        Select Case wersja
            Case ""
                zmiennaUpdate = 1
            Case "2008.1.1"
                zmiennaUpdate = 2
            Case "2008.1.2"
                zmiennaUpdate = 3
            Case "2008.1.3"
                zmiennaUpdate = 4
            Case "2008.1.4"
                zmiennaUpdate = 5
            Case "2009.1.1"
                zmiennaUpdate = 6
            Case "2009.1.2"
                zmiennaUpdate = 7
            Case "2009.1.3"
                zmiennaUpdate = 8
            Case "2009.1.4"
                zmiennaUpdate = 9
            Case "2009.1.5"
                zmiennaUpdate = 10
            Case "2009.1.6"
                zmiennaUpdate = 11
            Case "2009.1.7"
                zmiennaUpdate = 12
            Case "2009.2.1"
                zmiennaUpdate = 13
            Case "2010.1.1"
                zmiennaUpdate = 14
            Case "2010.1.2"
                zmiennaUpdate = 15
            Case "2010.1.3"
                zmiennaUpdate = 16
            Case "2010.2.1"
                zmiennaUpdate = 17
            Case "2011.1.1"
                zmiennaUpdate = 18
            Case "2011.1.2"
                zmiennaUpdate = 19
            Case "2011.1.3"
                zmiennaUpdate = 20
            Case "2012.1.1"
                zmiennaUpdate = 21

        End Select

        Return zmiennaUpdate
    End Function

    ''' <summary>
    ''' Adds allow rules for Write, Read, ExecuteFile, ReadAndExecute and Modify to the folder's ACL
    ''' and writes it back. The rules added carry no inheritance flags, so they apply to the folder
    ''' itself.
    ''' </summary>
    Private Sub setFullPermissions(ByVal user As String, ByVal folderpath As String)
        Dim folderInfo As New DirectoryInfo(folderpath)
        Dim FolderAcl As DirectorySecurity = folderInfo.GetAccessControl
        Dim fsar As New FileSystemAccessRule(user, FileSystemRights.Modify, InheritanceFlags.ObjectInherit Or InheritanceFlags.ContainerInherit, PropagationFlags.None, AccessControlType.Allow)
        Dim fsar2 As New FileSystemAccessRule(user, FileSystemRights.Modify, AccessControlType.Allow)
        Dim fsar3 As New FileSystemAccessRule(user, FileSystemRights.Write, AccessControlType.Allow)
        Dim fsar4 As New FileSystemAccessRule(user, FileSystemRights.Read, AccessControlType.Allow)
        Dim fsar5 As New FileSystemAccessRule(user, FileSystemRights.ExecuteFile, AccessControlType.Allow)
        Dim fsar6 As New FileSystemAccessRule(user, FileSystemRights.ReadAndExecute, AccessControlType.Allow)

        FolderAcl.AddAccessRule(fsar3)
        FolderAcl.AddAccessRule(fsar4)
        FolderAcl.AddAccessRule(fsar5)
        FolderAcl.AddAccessRule(fsar6)
        FolderAcl.AddAccessRule(fsar2)

        folderInfo.SetAccessControl(FolderAcl)


    End Sub

    Private Sub setFullPermissions2(ByVal user As String, ByVal folderpath As String)
        ' Runs cacls with /T for the folder and everything below it, /E to edit rather than
        ' replace the ACL, /C to continue past errors and /G user:C to grant Change. The process
        ' is started without waiting or checking its exit code, so Commit carries on while it
        ' runs.
        System.Diagnostics.Process.Start("cacls", """" & folderpath & """ /T /E /C /G """ & user & """:C")
    End Sub

    ''' <summary>
    ''' PrependChild puts each new node first, so the saved order is bazasklep, bazamag, serwer.
    ''' bazasklep starts as "torravan".
    ''' </summary>
    Private Sub StworzXml(ByVal sciezka As String)
        Dim plik As XmlDocument = New XmlDocument()
        plik.CreateXmlDeclaration("1.0", "UTF-8", String.Empty)
        Dim main As XmlElement = plik.CreateElement("ustawienia")
        plik.AppendChild(main)

        Dim serwer As XmlElement = plik.CreateElement("serwer")
        serwer.AppendChild(plik.CreateTextNode(""))
        plik.DocumentElement.PrependChild(serwer)

        Dim magazyn As XmlElement = plik.CreateElement("bazamag")
        magazyn.AppendChild(plik.CreateTextNode(""))
        plik.DocumentElement.PrependChild(magazyn)

        Dim sklep As XmlElement = plik.CreateElement("bazasklep")
        sklep.AppendChild(plik.CreateTextNode("torravan"))
        plik.DocumentElement.PrependChild(sklep)

        ' Save overwrites any file at the path; InstallXml then writes the server name into the
        ' new file.
        plik.Save(sciezka)
    End Sub

    ''' <summary>
    ''' Reads nr_wersji from the first row of WERSJA through a three-part name over a master
    ''' connection. A NULL version returns "". An empty table makes Rows(0) throw outside the Try,
    ''' so that error is not turned into an InstallException.
    ''' </summary>
    Protected Function OdczytajWersje() As String
        Dim adapter As New SqlClient.SqlDataAdapter
        Dim polaczenie As New SqlClient.SqlConnection(PolaczenieString("master"))
        Dim sKwerenda As String = "SELECT nr_wersji,CONVERT(char(10),data_wydania,104) AS data_wydania FROM [torravan].[dbo].WERSJA"
        Dim komenda As New SqlClient.SqlCommand(sKwerenda, polaczenie)

        komenda.CommandType = CommandType.Text
        adapter.SelectCommand = komenda
        Dim tabWersje As New DataTable
        Try
            polaczenie.Open()
            adapter.Fill(tabWersje)
        Catch ex As Exception
            Throw New InstallException("Nie można odczytać wersji bazy Torravan! " & ex.Message)
        Finally
            adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()
        End Try
        If IsDBNull(tabWersje.Rows(0).Item(0)) Then
            Return ""
        Else
            Return CStr(tabWersje.Rows(0).Item(0))
        End If

    End Function

    ''' <summary>
    ''' Returns 0 when CInt fails, e.g. for "" or text with letters; "201211" gives 201211.
    ''' </summary>
    Private Function strToInt(ByVal tekst As String) As Integer
        Try
            Dim wynik As Integer = CInt(tekst)
            Return wynik
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' An existing ustawienia.xml is kept and only serwer and bazasklep are overwritten, so its
    ''' other elements survive a reinstall; otherwise a new file is created and serwer filled in.
    ''' </summary>
    Private Sub InstallXml(ByVal katalog As String)
        'zapisanie w pliku ustawienia.xml server i bazy torravan
        If System.IO.File.Exists(katalog & "App_Data\ustawienia.xml") Then
            Try
                ZapiszXML("serwer", Me.localServer, katalog & "App_Data\ustawienia.xml")
                ZapiszXML("bazasklep", "torravan", katalog & "App_Data\ustawienia.xml")
            Catch ex As Exception
                Throw New InstallException("Niepoprawny format pliku ustawienia.xml! Usuń plik ustawienia.xml i uruchom ponownie instalację. ")

            End Try
        Else
            StworzXml(katalog & "App_Data\ustawienia.xml")
            ZapiszXML("serwer", Me.localServer, katalog & "App_Data\ustawienia.xml")
        End If
    End Sub

    ''' <summary>
    ''' ASP.NET unloads the application and serves app_offline.htm while that file sits in the
    ''' application root. An existing file is left as it is, and errors are ignored.
    ''' </summary>
    Private Sub StopApp(ByVal katalog As String)
        Try

            If Not File.Exists(katalog & "app_offline.htm") Then
                Dim fs As FileStream = File.Create(katalog & "app_offline.htm")

                fs.Close()
            End If
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Waits four seconds before deleting app_offline.htm. Returns "" on success or when there is
    ''' no file; only when deletion fails and the file remains does it return a message for the
    ''' caller to show.
    ''' </summary>
    Private Function StartApp(ByVal katalog As String) As String
        Try
            If File.Exists(katalog & "app_offline.htm") Then
                Thread.Sleep(4000)
                System.IO.File.Delete(katalog & "app_offline.htm")
            End If
            Return ""
        Catch ex As Exception
            If File.Exists(katalog & "app_offline.htm") Then
                Return "Nie można usunąć pliku " & katalog & "app_offline.htm automatycznie. W celu poprawnego działania aplikacji należy usunąć ten plik ręcznie."

            End If
        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Copies the top-level files of Obrazki into a new subfolder named Kopia plus the current date
    ''' and time. At 14:05:09 the time part is " 14.5.9", unpadded; the date part follows the
    ''' current culture. GetFiles is not recursive, so earlier backup folders are not copied again.
    ''' Failures are shown and uninstall continues.
    ''' </summary>
    Private Sub KopiaObrazki(ByVal sciezka As String)
        Try

            Dim data As String() = {Date.Now.Date, " ", Date.Now.Hour, ".", Date.Now.Minute, ".", Date.Now.Second}
            Dim folder As String = ""
            Dim folderkopii As String
            folder = String.Concat(data)
            folderkopii = sciezka & "Obrazki\Kopia" & folder
            Dim pliki As Array
            Directory.CreateDirectory(folderkopii)
            pliki = Directory.GetFiles(sciezka & "Obrazki")

            For Each element As String In pliki
                ' Keeps the last path segment, splitting on both kinds of slash.
                Dim bazfile As String() = element.Split("\"c, "/"c)
                Dim plik As String = bazfile(bazfile.Length - 1)
                File.Copy(element, folderkopii & "\" & plik, True)

            Next

        Catch ex As Exception
            MessageBox.Show("Nie można zrobić kopii plików: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads SERVERPROPERTY('productversion') and compares the part before the first dot
    ''' numerically with 8. A major part of "10" returns True, "8" returns False, and no rows
    ''' returns False. Connection and SQL errors throw InstallException.
    ''' </summary>
    Private Function SprawdzWersjeSQL() As Boolean
        ' zwraca prawdę, gdy wersja Sql 2005 i nowsza 
        Dim adapter As New SqlClient.SqlDataAdapter()
        Dim polaczenie As New SqlClient.SqlConnection(PolaczenieString("master"))
        Dim komenda As New SqlClient.SqlCommand("SELECT SERVERPROPERTY('productversion')", polaczenie)

        komenda.CommandType = CommandType.Text
        komenda.CommandTimeout = 300
        adapter.SelectCommand = komenda
        Dim wersjaSQL As New DataTable
        Try
            polaczenie.Open()
            adapter.Fill(wersjaSQL)

        Catch ex As SqlException
            Throw New InstallException("Błąd SQL: " & ex.Message)
        Catch ex As Exception
            Throw New InstallException("Nie można odczytać wersji serwera SQL. Instalacja została anulowana.")
        Finally
            If adapter IsNot Nothing Then adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then polaczenie.Close()

        End Try
        If wersjaSQL.Rows.Count > 0 Then

            Dim sWersja As String = wersjaSQL.Rows(0)(0).ToString
            If sWersja.Split(".")(0) > 8 Then
                Return True
            Else
                Return False
            End If
        Else

            Return False
        End If


    End Function

#End Region

End Class
