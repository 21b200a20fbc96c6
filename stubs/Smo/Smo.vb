' Stand-in for SQL Server Management Objects (SMO: Microsoft.SqlServer.Smo and
' Microsoft.SqlServer.ConnectionInfo). The NuGet package Microsoft.SqlServer.SqlManagementObjects
' cannot be used here: its versions served take Microsoft.Data.SqlClient connections (the project
' passes System.Data.SqlClient ones), need packages NuGet does not serve, and need native SNI, which
' Mono on Linux lacks. This holds only the members that the installer (004) and the master objects
' tool (005) call, and does their work:
' - ServerConnection.ExecuteNonQuery splits a script into batches on GO lines, as SMO's batch
'   parser does ("GO" alone on a line, optionally "GO n" to run the batch n times; a GO inside a
'   string or a /* */ comment does not split), and runs each batch on the connection it was given,
'   opening and closing it when it was closed. A SQL error comes back as SMO's
'   ExecutionFailureException with the SqlException inside, a failed connection as
'   ConnectionFailureException.
' - SmoApplication.EnumAvailableSqlServers lists the SQL Servers it finds in the columns SMO uses
'   (Name, Server, Instance, IsClustered, Version, IsLocal). It looks on this machine only: a
'   default instance answering on TCP port 1433 of the loopback address. It does not broadcast to
'   the network (SQL Browser on UDP 1434) as SMO does when localOnly is False.

Namespace Microsoft.SqlServer.Management.Common

    Public Class ServerConnection

        Private ReadOnly polaczenie As SqlConnection

        Public Sub New(ByVal sqlConnection As SqlConnection)
            polaczenie = sqlConnection
        End Sub

        ''' <summary>Seconds a batch may run; SMO's default.</summary>
        Public Property StatementTimeout As Integer = 600

        ''' <summary>Runs the script batch by batch; returns the rows affected, added up.</summary>
        Public Function ExecuteNonQuery(ByVal sqlCommand As String) As Integer
            Dim otwarte As Boolean = False
            If polaczenie.State <> ConnectionState.Open Then
                Try
                    polaczenie.Open()
                Catch ex As Exception
                    Throw New ConnectionFailureException("Failed to connect to server " & polaczenie.DataSource & ".", ex)
                End Try
                otwarte = True
            End If
            Try
                Dim razem As Integer = 0
                For Each partia As KeyValuePair(Of String, Integer) In PodzielNaPartie(sqlCommand)
                    For i As Integer = 1 To partia.Value
                        Using komenda As New SqlCommand(partia.Key, polaczenie)
                            komenda.CommandTimeout = StatementTimeout
                            Dim n As Integer = komenda.ExecuteNonQuery()
                            If n > 0 Then razem += n
                        End Using
                    Next
                Next
                Return razem
            Catch ex As SqlException
                Throw New ExecutionFailureException("An exception occurred while executing a Transact-SQL statement or batch.", ex)
            Finally
                If otwarte Then polaczenie.Close()
            End Try
        End Function

        Private Shared ReadOnly LiniaGo As New Regex("^\s*GO(?:\s+(\d+))?\s*(?:--.*)?$", RegexOptions.IgnoreCase)

        ''' <summary>The batches of a script with their repeat counts; blank batches are left out.</summary>
        Friend Shared Function PodzielNaPartie(ByVal skrypt As String) As List(Of KeyValuePair(Of String, Integer))
            Dim partie As New List(Of KeyValuePair(Of String, Integer))
            Dim biezaca As New StringBuilder
            Dim wNapisie As Boolean = False
            Dim wKomentarzu As Boolean = False
            For Each linia As String In (If(skrypt, "")).Replace(vbCrLf, vbLf).Split(ChrW(10))
                Dim go As Match = LiniaGo.Match(linia)
                If go.Success AndAlso Not wNapisie AndAlso Not wKomentarzu Then
                    Dim ile As Integer = If(go.Groups(1).Success, Integer.Parse(go.Groups(1).Value), 1)
                    If biezaca.ToString.Trim <> "" AndAlso ile > 0 Then partie.Add(New KeyValuePair(Of String, Integer)(biezaca.ToString, ile))
                    biezaca.Clear()
                    Continue For
                End If
                ' Follow strings and block comments so that a GO line inside them stays text.
                Dim p As Integer = 0
                While p < linia.Length
                    Dim z As Char = linia(p)
                    Dim nast As Char = If(p + 1 < linia.Length, linia(p + 1), ChrW(0))
                    If wKomentarzu Then
                        If z = "*"c AndAlso nast = "/"c Then wKomentarzu = False : p += 1
                    ElseIf wNapisie Then
                        If z = "'"c Then wNapisie = False
                    ElseIf z = "'"c Then
                        wNapisie = True
                    ElseIf z = "/"c AndAlso nast = "*"c Then
                        wKomentarzu = True : p += 1
                    ElseIf z = "-"c AndAlso nast = "-"c Then
                        Exit While
                    End If
                    p += 1
                End While
                biezaca.Append(linia).Append(vbCrLf)
            Next
            If biezaca.ToString.Trim <> "" Then partie.Add(New KeyValuePair(Of String, Integer)(biezaca.ToString, 1))
            Return partie
        End Function

    End Class

    Public Class ConnectionFailureException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Public Class ExecutionFailureException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace

Namespace Microsoft.SqlServer.Management.Smo

    Public Class Server

        Private ReadOnly polaczenie As Microsoft.SqlServer.Management.Common.ServerConnection

        Public Sub New(ByVal serverConnection As Microsoft.SqlServer.Management.Common.ServerConnection)
            polaczenie = serverConnection
        End Sub

        Public ReadOnly Property ConnectionContext As Microsoft.SqlServer.Management.Common.ServerConnection
            Get
                Return polaczenie
            End Get
        End Property

    End Class

    Public NotInheritable Class SmoApplication

        Private Sub New()
        End Sub

        Public Shared Function EnumAvailableSqlServers(ByVal localOnly As Boolean) As DataTable
            Dim tabela As New DataTable("SqlServers")
            tabela.Columns.Add("Name", GetType(String))
            tabela.Columns.Add("Server", GetType(String))
            tabela.Columns.Add("Instance", GetType(String))
            tabela.Columns.Add("IsClustered", GetType(Boolean))
            tabela.Columns.Add("Version", GetType(String))
            tabela.Columns.Add("IsLocal", GetType(Boolean))

            If OdpowiadaPort(IPAddress.Loopback, 1433) Then
                ' The default instance is named by the machine's name, as SMO does, when that name
                ' leads to this machine's loopback address; otherwise by the address itself.
                Dim nazwa As String = Environment.MachineName
                Try
                    If Not Array.Exists(Dns.GetHostAddresses(nazwa), Function(a) IPAddress.IsLoopback(a)) Then nazwa = IPAddress.Loopback.ToString
                Catch ex As SocketException
                    nazwa = IPAddress.Loopback.ToString
                End Try
                tabela.Rows.Add(nazwa, nazwa, DBNull.Value, False, DBNull.Value, True)
            End If
            Return tabela
        End Function

        Private Shared Function OdpowiadaPort(ByVal adres As IPAddress, ByVal port As Integer) As Boolean
            Using klient As New TcpClient(adres.AddressFamily)
                Try
                    Dim proba As IAsyncResult = klient.BeginConnect(adres, port, Nothing, Nothing)
                    If Not proba.AsyncWaitHandle.WaitOne(1000) Then Return False
                    klient.EndConnect(proba)
                    Return klient.Connected
                Catch ex As SocketException
                    Return False
                End Try
            End Using
        End Function

    End Class

End Namespace
