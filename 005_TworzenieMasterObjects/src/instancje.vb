' Lets the user pick a SQL Server instance, checks that it can be reached and that its
' master.dbo.WAPRODBREG table lists a database with PRGKOD 3, then runs the embedded install
' script against master. On load, instances found by SMO network enumeration fill ComboBox1, and
' the user may also type a name. CheckBox1 switches uwierzytelnianie between SQL login
' (TextBox1/TextBox2) and Windows authentication, and every connection built here branches on that
' field. Button1 runs ConTest, BazyMaga and Instalka in that order and stops before Instalka if
' either check fails. testok, read through Test, tells the calling code whether the dialog ended
' in "OK" or, via Button2, "CANCEL".
Imports Microsoft.Win32
Imports Microsoft.SqlServer
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.ComponentModel

Public Class instancje

    Private testok As String = ""
    Private swersjaInstalacji As String = "2014.1.1"

    ''' <summary>
    ''' DES key, filled only by CreateKey from the first 8 bytes of a SHA1 hash; Decrypt uses it
    ''' together with Vector as the IV.
    ''' </summary>
    Private TheKey(7) As Byte
    Private Vector As Byte() = {&H12, &H44, &H13, &HEE, &H88, &H15, &HDD, &H41}

    Private instaluj As String = ""
    Private trybsklepu As String = ""
    ''' <summary>
    ''' Holds "sql" or "win", set by CheckBox1; "sql" builds a login/password connection, anything
    ''' else uses Integrated Security=SSPI.
    ''' </summary>
    Private uwierzytelnianie = "sql"
    Private wersjaStart As Integer = 0

    ''' <summary>
    ''' Opens master on the chosen instance and runs sKwerenda only to prove the connection and
    ''' login work; the result of the query is discarded.
    ''' </summary>
    Private Function ConTest(ByVal sKwerenda As String) As Boolean

        Dim sqlCmd_Up As SqlCommand
        Dim SqlCon As SqlConnection

        ' The SQL-login branch goes through SqlConnectionStringBuilder, so characters such as ';'
        ' in the password cannot break the connection string; the Windows branch concatenates the
        ' server name directly.
        If uwierzytelnianie = "sql" Then
            Dim csb As New SqlConnectionStringBuilder()
            csb.InitialCatalog = "master"
            csb.DataSource = ComboBox1.Text.Trim
            csb.IntegratedSecurity = False
            csb.UserID = TextBox1.Text
            csb.Password = TextBox2.Text
            SqlCon = New SqlConnection(csb.ConnectionString)
        Else
            SqlCon = New SqlConnection("Initial Catalog=master;Data Source=" & ComboBox1.Text.Trim & ";Integrated Security=SSPI;")
        End If

        sqlCmd_Up = New SqlCommand(sKwerenda, SqlCon)
        sqlCmd_Up.CommandType = CommandType.Text

        Try
            SqlCon.Open()

            sqlCmd_Up.ExecuteNonQuery()

            Return True

        Catch sqlException As System.Data.SqlClient.SqlException

            ' 53 is the network "server not found" error and 18456 is "login failed". Any other
            ' SqlException returns False with no message here, and Button1 then shows its own
            ' generic message.
            If sqlException.Number = 53 Then
                MessageBox.Show("Nie można połączyć się z serwerem SQL.")
            ElseIf sqlException.Number = 18456 Then
                MessageBox.Show("Nieprawidłowe dane logowania.")
            End If
            Return False

        Catch ex As Exception
            MessageBox.Show("Nie można połączyć się z serwerem SQL. Błąd: " & ex.Message)
            Return False
        Finally
            If SqlCon.State = ConnectionState.Open Then
                SqlCon.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the WAPRODBREG query yields at least one row. dt.Rows is never Nothing on
    ''' a new DataTable, so the outcome depends only on the row count.
    ''' </summary>
    Private Function BazyMaga() As Boolean
        Dim SqlCmd As SqlCommand
        Dim dt As DataTable

        Dim sKwerenda As String = "SELECT DBNAZWA FROM master.dbo.WAPRODBREG WHERE PRGKOD=3"
        Dim adp As New SqlDataAdapter
        Dim SqlCon As SqlConnection = Nothing

        If uwierzytelnianie = "sql" Then
            Dim csb As New SqlConnectionStringBuilder()
            csb.InitialCatalog = "master"
            csb.DataSource = ComboBox1.Text.Trim
            csb.IntegratedSecurity = False
            csb.UserID = TextBox1.Text.Trim
            csb.Password = TextBox2.Text
            SqlCon = New SqlConnection(csb.ConnectionString)
        Else
            SqlCon = New SqlConnection("Initial Catalog=master;Data Source=" & ComboBox1.Text.Trim & ";Integrated Security=SSPI;")
        End If


        SqlCmd = New SqlCommand(sKwerenda, SqlCon)
        SqlCmd.CommandType = CommandType.Text
        adp.SelectCommand = SqlCmd
        dt = New DataTable

        ' A missing WAPRODBREG table is swallowed. dt stays empty, so the check reports False
        ' instead of throwing. Any other error goes to the caller.
        Try
            SqlCon.Open()
            adp.Fill(dt)

        Catch ex As SqlException When ex.Number = 208

        Finally
            adp.Dispose()
            If SqlCon.State = ConnectionState.Open Then
                SqlCon.Close()
            End If
        End Try

        If Not dt.Rows Is Nothing Then
            If dt.Rows.Count > 0 Then

                Return True
            Else
                Return False
            End If
        Else
            Return False


        End If

    End Function

    ''' <summary>
    ''' Checks in order: an instance is entered, a login is typed, the server answers (ConTest), and
    ''' the registry table has a matching row (BazyMaga). Only then are the structures installed and
    ''' testok set to "OK".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim sKwerenda As String = "SELECT * FROM [master].[dbo].[sysobjects]"

        If ComboBox1.Text.Trim = "" Then
            MessageBox.Show("Wybierz instancję")
            Exit Sub
        End If

        If TextBox1.Text.Trim = "" Then
            MessageBox.Show("Nieprawidłowe dane logowania")
            Exit Sub
        End If

        If Not ConTest(sKwerenda) Then
            MessageBox.Show("Nie można połączyć się z serwerem SQL. ")
            Exit Sub
        End If

        Try
            ' BazyMaga lets errors other than 208 escape, so they are caught here and turned into
            ' a message instead of crashing the form.
            If Not BazyMaga() Then
                MessageBox.Show("W wybranej instancji nie istnieje baza WF-Maga. Wybierz inną instancję. ")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Nie można sprawdzić instancji SQL. Błąd: " & ex.Message)
            Exit Sub
        End Try

        Instalka()
        testok = "OK"

    End Sub

    ''' <summary>
    ''' The script comes from the project resources; on failure OdpalTsql has already shown the
    ''' error, so this only skips the success message.
    ''' </summary>
    Private Sub Instalka()

        Dim sKwerenda As String = My.Resources.installscript

        If Not OdpalTsql(sKwerenda) Then
            Exit Sub
        End If

        MessageBox.Show("Zakończono instalowanie struktur")

    End Sub

    Public Function App_Path() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Executes a whole T-SQL script through an SMO ServerConnection. Unlike a plain SqlCommand,
    ''' this lets the script contain GO batch separators. Connection details come from the Get*
    ''' properties, so they match what the form shows.
    ''' </summary>
    Private Function OdpalTsql(ByVal kwerenda As String) As Boolean

        Dim SqlCon As SqlConnection

        If uwierzytelnianie = "sql" Then
            Dim csb As New SqlConnectionStringBuilder()
            csb.InitialCatalog = "master"
            csb.DataSource = GetSerwer
            csb.IntegratedSecurity = False
            csb.UserID = GetLogin
            csb.Password = GetPass
            SqlCon = New SqlConnection(csb.ConnectionString)
        Else
            SqlCon = New SqlConnection("Initial Catalog=master;Data Source=" & GetSerwer & ";Integrated Security=SSPI;")
        End If


        Dim svr = New Microsoft.SqlServer.Management.Smo.Server(New Microsoft.SqlServer.Management.Common.ServerConnection(SqlCon))

        Try
            svr.ConnectionContext.ExecuteNonQuery(kwerenda)
        Catch ex As SqlException

            MessageBox.Show("Błąd SQL: " & ex.Message)
            Return False
        Catch ex As Exception

            Dim wiadomosc As String = ex.Message
            ' When the failure wraps another exception, its full text is appended after a period
            ' so the underlying server error is visible.
            If Not ex.InnerException Is Nothing Then
                wiadomosc &= "." & ex.InnerException.ToString
            End If
            MessageBox.Show("Nie można zapisać informacji do bazy! Błąd: " & wiadomosc)
            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Decrypts the file inName with DES and returns it read as text; any exception, for example a
    ''' missing file or a wrong key, makes it return Nothing.
    ''' </summary>
    Private Function Decrypt(ByVal inName As String) As String

        Try

            Dim inBuf(4096) As Byte
            Dim readCount As Integer
            Dim startBuf As Long = 8
            ' Open the input file.
            Dim inFs As New FileStream(inName, FileMode.Open, FileAccess.Read)
            Dim os As New MemoryStream
            os.SetLength(0)

            Dim inLen As Long = inFs.Length
            ' Read bytes from the input stream and write them to the output stream until all bytes are read.

            Dim DES As New DESCryptoServiceProvider()
            Dim cs As New CryptoStream(os, DES.CreateDecryptor(TheKey, Vector), CryptoStreamMode.Write)
            While startBuf < inLen
                readCount = inFs.Read(inBuf, 0, 4096)
                cs.Write(inBuf, 0, readCount)

                ' DES.BlockSize is 64 and the division is floating-point, so the step equals
                ' readCount: 4096 / 64 * 64 = 4096. The loop ends once the bytes counted, starting
                ' from 8, reach the file length.
                startBuf = CInt(startBuf + (readCount / DES.BlockSize) * DES.BlockSize)
            End While

            os.Seek(0, SeekOrigin.Begin)

            Dim sw As New StreamReader(os)

            Dim DeCrypted As String = sw.ReadToEnd()


            cs.Close()

            Return DeCrypted

        Catch e As Exception

        Finally

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Derives TheKey from a password: strKey is ASCII-encoded into an 8-byte buffer, hashed with
    ''' SHA1, and the first 8 of the 20 hash bytes become the key. A string longer than 8 characters
    ''' makes GetBytes throw for lack of room.
    ''' </summary>
    Private Sub CreateKey(ByVal strKey As String)
        Dim SHA1 As SHA1CryptoServiceProvider

        ' Create a byte array of the encoded supplied string.
        Dim byteSourceText(7) As Byte
        Dim byteHash() As Byte
        Dim ASCIIE As New System.Text.ASCIIEncoding()
        Dim i As Integer = 0
        ASCIIE.GetBytes(strKey, i, strKey.Length, byteSourceText, i)

        ' Create a new SHA1CryptoServiceProvider object.
        SHA1 = New SHA1CryptoServiceProvider
        ' Create the hash value from the array of bytes.
        byteHash = (SHA1.ComputeHash(byteSourceText))
        ' Assign the KEY value.
        For i = 0 To 7
            TheKey(i) = byteHash(i)
        Next
    End Sub

    Public ReadOnly Property GetSerwer() As String
        Get
            ' Falls back to an empty string so the connection builder never receives Nothing.
            Return IIf(Me.ComboBox1.Text Is Nothing, "", Me.ComboBox1.Text)
        End Get
    End Property


    Public ReadOnly Property GetLogin() As String
        Get
            Return Me.TextBox1.Text
        End Get
    End Property

    Public ReadOnly Property GetPass() As String
        Get
            Return Me.TextBox2.Text
        End Get
    End Property


    ''' <summary>
    ''' Empty until the user either completes Button1 ("OK") or presses Button2 ("CANCEL"), so the
    ''' caller can tell a closed-by-X dialog apart.
    ''' </summary>
    Public ReadOnly Property Test() As String
        Get
            Return testok
        End Get
    End Property

    ''' <summary>
    ''' Looks only for a process named sqlservr on this machine; Get_Local_Servers reads the
    ''' registry only when this returns True.
    ''' </summary>
    Private Function Is_Local_SqlServer_Running() As Boolean
        Dim p As Process
        Dim mProcesses() As Process
        mProcesses = System.Diagnostics.Process.GetProcesses()

        For Each p In mProcesses
            If p.ProcessName.ToLower = "sqlservr" Then

                Return True

            End If
        Next

        ' Return False if "sqlservr" is NOT running
        Return False
    End Function

    ''' <summary>
    ''' EnumAvailableSqlServers(False) browses the network, not just the local machine. An
    ''' enumeration error or zero rows both give a new empty table, so callers never receive
    ''' Nothing.
    ''' </summary>
    Private Function Get_Local_Servers2() As DataTable

        Try
            Get_Local_Servers2 = Microsoft.SqlServer.Management.Smo.SmoApplication.EnumAvailableSqlServers(False)

        Catch ex As Exception
            Get_Local_Servers2 = New DataTable

        End Try

        If Get_Local_Servers2.Rows.Count > 0 Then
            Return Get_Local_Servers2
        End If

        Return New DataTable

    End Function

    ''' <summary>
    ''' Builds connectable names from the registry: the default instance becomes the machine name
    ''' and named instances become MACHINE\NAME. For example, values MSSQLSERVER and SQLEXPRESS on
    ''' PC01 give "PC01" and "PC01\SQLEXPRESS". Returns Nothing when nothing is found or reading
    ''' fails.
    ''' </summary>
    Private Function Get_Local_Servers() As String()

        If Is_Local_SqlServer_Running() = True Then

            Try
                ' Holt die lokalen Sql-Instanz-Namen aus der Registry.
                ' I.: kein - O.: Array Optionen - V.: System.Environment.MachineName

                Dim localMachine As RegistryKey = My.Computer.Registry.LocalMachine
                Dim ins As RegistryKey = localMachine.OpenSubKey("Software\Microsoft\Microsoft SQL Server\Instance Names\SQL\", False)
                Dim sqlRoot As RegistryKey = localMachine.OpenSubKey("Software\Microsoft\Microsoft SQL Server\", False)
                Dim ArrInstances2 As String()

                If IsNothing(ins) = False Then

                    If ins.ValueCount > 0 Then

                        Dim ArrInstances As String() = ins.GetValueNames
                        Dim refIndex As Integer = 0


                        For refIndex = 0 To ArrInstances.Length - 1

                            If ArrInstances(refIndex) = "MSSQLSERVER" Then
                                ArrInstances(refIndex) = System.Environment.MachineName.ToString

                            Else
                                ArrInstances(refIndex) = System.Environment.MachineName.ToString & "\" & ArrInstances(refIndex)

                            End If

                        Next

                        Return ArrInstances
                    End If

                ElseIf IsNothing(sqlRoot) = False Then
                    ' Registry für MS SQl Server 2000
                    ArrInstances2 = sqlRoot.GetValue("InstalledInstances")
                    ' In this older layout only the first entry is checked for the
                    ' default-instance name.
                    If ArrInstances2(0) = "MSSQLSERVER" Then
                        ArrInstances2(0) = System.Environment.MachineName.ToString
                    End If
                    Return ArrInstances2
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

        ''Wenn keine lokalen Instanzen gefunden werden, wird Nothing zurückgegeben.
        Return Nothing

    End Function

    Private Sub instancje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ZaladujInstancje()

    End Sub

    ''' <summary>
    ''' Converts with CInt and returns 0 for anything unconvertible: "12" gives 12, "abc" gives 0.
    ''' </summary>
    Private Function strToInt(ByVal tekst As String) As Integer

        Try
            Dim yy As Integer = CInt(tekst)

            Return yy

        Catch ex As Exception
            Return 0

        End Try

    End Function

    Private Sub ZaladujInstancje()

        Dim dt As DataTable = Get_Local_Servers2()

        If dt IsNot Nothing Then

            For Each row As DataRow In dt.Rows

                ' A DBNull instance column marks a default instance, which is addressed by server
                ' name alone.
                If IsDBNull(row("instance")) Then
                    ComboBox1.Items.Add(row("Server"))
                Else
                    ComboBox1.Items.Add(row("Server") & "\" & row("instance"))
                End If

            Next
            ' Preselects the first instance so Button1 works without a manual choice; otherwise
            ' Label5 tells the user they can type a name.
            If dt.Rows.Count > 0 Then
                ComboBox1.SelectedIndex = 0
            Else
                Label5.Text = "Nie znaleziono żadnej instancji" & Chr(13) & Chr(10) & _
                                "MS SQL. Możesz jednak wpisać nazwę dowolnej instancji i w niej zainstalować bazę Torravan."

            End If
        Else
            Label5.Text = "Nie znaleziono żadnej instancji" & Chr(13) & Chr(10) & _
                                "MS SQL. Możesz jednak wpisać nazwę dowolnej instancji i w niej zainstalować bazę Torravan."

        End If

    End Sub

    ''' <summary>
    ''' Registry-based alternative to ZaladujInstancje: replaces the list with local instance names,
    ''' skipping blank entries.
    ''' </summary>
    Private Sub ZaladujInstancje2()

        Dim mArr As String() = Me.Get_Local_Servers()

        If mArr IsNot Nothing Then
            Label5.Text = ""
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.Items.Clear()
            End If

            For Each elm As String In mArr
                If elm IsNot Nothing AndAlso elm.Trim <> "" Then
                    ComboBox1.Items.Add(elm)

                End If
            Next
            If mArr.Length > 0 Then
                ComboBox1.SelectedIndex = 0
            Else
                Label5.Text = "Na tym komputerze nie znaleziono żadnej instancji" & Chr(13) & Chr(10) & _
                                "MS SQL. Możesz jednak wpisać nazwę dowolnej" & Chr(13) & Chr(10) & _
                                "sieciowej instancji i w niej zainstalować bazę Torravan."

            End If
        Else
            Label5.Text = "Na tym komputerze nie znaleziono żadnej instancji" & Chr(13) & Chr(10) & _
                                "MS SQL. Możesz jednak wpisać nazwę dowolnej" & Chr(13) & Chr(10) & _
                                "sieciowej instancji i w niej zainstalować bazę Torravan."

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        testok = "CANCEL"
        Close()
    End Sub

    ''' <summary>
    ''' With Windows authentication the login fields are disabled. Their text is kept, and Button1
    ''' still requires TextBox1 to be non-empty.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked Then
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            uwierzytelnianie = "win"
        Else
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            uwierzytelnianie = "sql"
        End If
    End Sub
End Class
