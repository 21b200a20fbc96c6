Imports System.Configuration.Install
Imports System.Reflection

''' <summary>
''' The installer's rules that need no dialog, through its own members: the order of its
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
        ' A file that is not there stops the installer with its message, instead of an empty script.
        Dim brak = Assert.Throws(Of TargetInvocationException)(Function() Wywolaj(i, "odczytSql", Site.Katalog & "/site/", "update200001.bin"))
        Assert.Equal("Nie można odczytać pliku instalacyjnego!", brak.InnerException.Message)
    End Sub

    <Fact>
    Public Sub ScriptsRunInOrderFromTheStoredVersionToTheInstalledOne()
        ' Every script in this bin folder holds only blank lines, in the installer's DES format, so
        ' Update only signs in and names its version.
        Dim katalog = Path.Combine(Path.GetTempPath(), "torravan-puste-skrypty") & "/"
        Dim i = Instalator(katalog)
        Wywolaj(i, "CreateKey", "CHANGEME")
        Dim pole = Function(nazwa As String) CType(GetType(preinstall.Installer).GetField(nazwa, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(i), Byte())
        Dim puste = Text.Encoding.ASCII.GetBytes(New String(CChar(vbLf), 8))
        Dim skrypt = New Security.Cryptography.DESCryptoServiceProvider().CreateEncryptor(pole("TheKey"), pole("Vector")).TransformFinalBlock(puste, 0, puste.Length)
        Directory.CreateDirectory(katalog & "bin")
        For Each plik In Directory.GetFiles(Bin, "*.bin")
            File.WriteAllBytes(katalog & "bin/" & Path.GetFileName(plik), skrypt)
        Next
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
