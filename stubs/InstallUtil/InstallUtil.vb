' Stand-in for Microsoft's InstallUtil.exe, the .NET Framework tool that runs the installer classes
' (RunInstaller(True), derived from System.Configuration.Install.Installer) of an assembly with the
' setup's parameters. Mono 6.8 cannot do it with its own parts: its installutil gives the installer
' no parameters (it stops with its help text at the first /name=value) and runs Install for
' /uninstall; its InstallContext lower-cases every parameter value, turns "1" into "true" and keeps
' the leading "/" in the names; and its Installer, AssemblyInstaller and TransactedInstaller have
' empty Install, Commit, Rollback and Uninstall methods, so the base class raises none of the
' OnBefore.../OnAfter... steps.
' This does their work: each installer class found gets an InstallContext whose Parameters hold the
' command line's /name=value pairs as Microsoft's tool parses them (one leading "/" or "-" off, the
' value as written, "" for a name without "="); then, as the base Installer and TransactedInstaller
' do, OnBeforeInstall, Install, OnAfterInstall for every installer and, when all succeeded,
' OnCommitting, Commit, OnCommitted; when one failed, OnBeforeRollback, Rollback, OnAfterRollback for
' those begun, in reverse order. With /u: OnBeforeUninstall, Uninstall, OnAfterUninstall.
' It keeps no .InstallState file (the project's installer saves nothing in its state).
'
'   InstallUtil [/u | /uninstall] [/name=value ...] assembly ...
'
' An argument naming an existing file is an assembly even when it starts with "/" (a Linux path).
' Exit code 0 when the install (or uninstall) went through, 1 when it failed.

Module InstallUtil

    Function Main(ByVal args As String()) As Integer
        Dim odinstaluj As Boolean = False
        Dim parametry As New List(Of KeyValuePair(Of String, String))
        Dim zestawy As New List(Of String)

        For Each arg As String In args
            If File.Exists(arg) OrElse Not (arg.StartsWith("/") OrElse arg.StartsWith("-")) Then
                zestawy.Add(Path.GetFullPath(arg))
                Continue For
            End If
            Dim opcja As String = arg.Substring(1)
            Select Case opcja.ToLowerInvariant()
                Case "u", "uninstall"
                    odinstaluj = True
                Case "?", "h", "help"
                    Pomoc()
                    Return 0
                Case Else
                    Dim rowna As Integer = opcja.IndexOf("="c)
                    If rowna < 0 Then
                        parametry.Add(New KeyValuePair(Of String, String)(opcja, ""))
                    Else
                        parametry.Add(New KeyValuePair(Of String, String)(opcja.Substring(0, rowna), opcja.Substring(rowna + 1)))
                    End If
            End Select
        Next
        If zestawy.Count = 0 Then
            Pomoc()
            Return 1
        End If

        Dim instalatory As New List(Of Installer)
        Try
            For Each zestaw As String In zestawy
                For Each typ As Type In Assembly.LoadFrom(zestaw).GetExportedTypes()
                    If Not GetType(Installer).IsAssignableFrom(typ) OrElse typ.IsAbstract Then Continue For
                    Dim atrybut As RunInstallerAttribute = CType(Attribute.GetCustomAttribute(typ, GetType(RunInstallerAttribute)), RunInstallerAttribute)
                    If atrybut Is Nothing OrElse Not atrybut.RunInstaller Then Continue For
                    Dim instalator As Installer = CType(Activator.CreateInstance(typ), Installer)
                    instalator.Context = New InstallContext()
                    For Each p As KeyValuePair(Of String, String) In parametry
                        instalator.Context.Parameters(p.Key) = p.Value
                    Next
                    instalatory.Add(instalator)
                Next
                If instalatory.Count = 0 Then Throw New InstallException("No public installers with the RunInstallerAttribute.Yes attribute could be found in the " & zestaw & " assembly.")
            Next
        Catch ex As Exception
            Blad("An exception occurred while loading the installers.", ex)
            Return 1
        End Try

        If odinstaluj Then Return Odinstalowanie(instalatory)
        Return Instalowanie(instalatory)
    End Function

    Private Function Instalowanie(ByVal instalatory As List(Of Installer)) As Integer
        Dim stany As New Dictionary(Of Installer, IDictionary)
        Dim rozpoczete As New List(Of Installer)
        Try
            For Each instalator As Installer In instalatory
                Dim stan As IDictionary = New Hashtable()
                stany(instalator) = stan
                rozpoczete.Add(instalator)
                Wywolaj(instalator, "OnBeforeInstall", stan)
                instalator.Install(stan)
                Wywolaj(instalator, "OnAfterInstall", stan)
            Next
        Catch ex As Exception
            Blad("An exception occurred during the Install phase.", ex)
            Console.WriteLine("The Rollback phase is beginning.")
            rozpoczete.Reverse()
            For Each instalator As Installer In rozpoczete
                Try
                    Wywolaj(instalator, "OnBeforeRollback", stany(instalator))
                    instalator.Rollback(stany(instalator))
                    Wywolaj(instalator, "OnAfterRollback", stany(instalator))
                Catch exRb As Exception
                    Blad("An exception occurred during the Rollback phase.", exRb)
                End Try
            Next
            Console.WriteLine("The Rollback phase has completed. The transacted install has failed.")
            Return 1
        End Try

        Console.WriteLine("The Install phase completed successfully, and the Commit phase is beginning.")
        Dim wynik As Integer = 0
        For Each instalator As Installer In instalatory
            Try
                Wywolaj(instalator, "OnCommitting", stany(instalator))
                instalator.Commit(stany(instalator))
                Wywolaj(instalator, "OnCommitted", stany(instalator))
            Catch ex As Exception
                Blad("An exception occurred during the Commit phase.", ex)
                wynik = 1
            End Try
        Next
        Console.WriteLine("The Commit phase has completed. The transacted install has completed.")
        Return wynik
    End Function

    Private Function Odinstalowanie(ByVal instalatory As List(Of Installer)) As Integer
        Dim wynik As Integer = 0
        For Each instalator As Installer In instalatory
            Dim stan As IDictionary = New Hashtable()
            Try
                Wywolaj(instalator, "OnBeforeUninstall", stan)
                instalator.Uninstall(stan)
                Wywolaj(instalator, "OnAfterUninstall", stan)
            Catch ex As Exception
                Blad("An exception occurred during the Uninstall phase.", ex)
                wynik = 1
            End Try
        Next
        Console.WriteLine("The uninstall has completed.")
        Return wynik
    End Function

    ''' <summary>
    ''' Calls one of the protected OnBefore.../OnAfter... steps of an installer. What the step threw
    ''' goes on as the inner exception, whose message Blad prints (Mono's InstallException drops it).
    ''' </summary>
    Private Sub Wywolaj(ByVal instalator As Installer, ByVal metoda As String, ByVal stan As IDictionary)
        Dim m As MethodInfo = GetType(Installer).GetMethod(metoda, BindingFlags.Instance Or BindingFlags.NonPublic)
        Try
            m.Invoke(instalator, New Object() {stan})
        Catch ex As TargetInvocationException
            Throw New InvalidOperationException("An error occurred in " & metoda & ".", ex.InnerException)
        End Try
    End Sub

    Private Sub Blad(ByVal naglowek As String, ByVal ex As Exception)
        Console.Error.WriteLine(naglowek)
        Dim e As Exception = ex
        While e IsNot Nothing
            Console.Error.WriteLine("  " & e.GetType().FullName & ": " & e.Message)
            e = e.InnerException
        End While
    End Sub

    Private Sub Pomoc()
        Console.WriteLine("InstallUtil [/u | /uninstall] [/name=value ...] assembly ...")
    End Sub

End Module
