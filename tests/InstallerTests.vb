Imports System.Configuration.Install
Imports System.Reflection

''' <summary>
''' J30: the installer's rules that need no dialog, through its own members: the order of its
''' database scripts and the versions they lead to, and reading the scripts the build writes into
''' the site's bin folder (scripts/site.sh).
''' </summary>
Public Class InstallerTests

    Private Shared ReadOnly Bin As String = Path.Combine(Site.Katalog, "site", "bin")

    ''' <summary>An installer as InstallUtil makes it, signed in to the SQL Server stand-in.</summary>
    Private Shared Function Instalator(targetDir As String) As preinstall.Installer
        Dim i As New preinstall.Installer With {.Context = New InstallContext()}
        i.Context.Parameters("TARGETDIR") = targetDir
        Ustaw(i, "localServer", "127.0.0.1")
        Ustaw(i, "localPass", "Torravan1!")
        Return i
    End Function

    Private Shared Sub Ustaw(i As preinstall.Installer, pole As String, wartosc As Object)
        GetType(preinstall.Installer).GetField(pole, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(i, wartosc)
    End Sub

    Private Shared Function Wywolaj(i As preinstall.Installer, metoda As String, ParamArray args() As Object) As Object
        Return GetType(preinstall.Installer).GetMethod(metoda, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(i, args)
    End Function

    <Fact>
    Public Sub InstallBinHoldsTheShopDatabaseScriptAfterCreatingTheDatabase()
        Dim i = Instalator(Site.Katalog & "/site/")
        Dim sql = CStr(Wywolaj(i, "odczytSql", Site.Katalog & "/site/", "install.bin"))
        Assert.StartsWith("CREATE DATABASE TORRAVAN" & vbLf & "GO" & vbLf & "USE TORRAVAN" & vbLf & "GO" & vbLf, sql)
        Assert.Contains(File.ReadAllText(Path.Combine(Site.Katalog, "004_preinstall", "sql", "install.sql")).TrimEnd(), sql)
        ' A file that is not there reads as nothing.
        Assert.Null(Wywolaj(i, "odczytSql", Site.Katalog & "/site/", "update200001.bin"))
    End Sub

    <Fact>
    Public Sub ScriptsRunInOrderFromTheStoredVersionToTheInstalledOne()
        ' With no bin folder every script is empty, so Update only signs in and names its version.
        Dim i = Instalator(Path.GetTempPath())
        Assert.Equal(1, Wywolaj(i, "PoczatkowyUpdate", ""))
        Dim numer = 1
        Dim wersja = CStr(Wywolaj(i, "Update", numer))
        Assert.Equal("2008.1.1", wersja)
        Do While wersja <> "2014.1.1"
            ' The step after a stored version is the next one, and its script brings WERSJA there.
            Assert.Equal(numer + 1, Wywolaj(i, "PoczatkowyUpdate", wersja))
            numer += 1
            wersja = CStr(Wywolaj(i, "Update", numer))
            Dim plik = "update" & wersja.Replace(".", "") & ".bin"
            Assert.Contains("SET NR_WERSJI = '" & wersja & "'", CStr(Wywolaj(i, "odczytSql", Bin & "/../", plik)))
        Loop
        Assert.Equal(21, numer)
        ' Past the last step there is none; the installed version needs no update.
        Assert.Equal("", Wywolaj(i, "Update", numer + 1))
        Assert.Equal(0, Wywolaj(i, "PoczatkowyUpdate", wersja))
        Assert.Equal(21, Directory.GetFiles(Bin, "*.bin").Length)
    End Sub

End Class
