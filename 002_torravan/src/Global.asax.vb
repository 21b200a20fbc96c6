Imports System.Web.HttpRuntime
Imports System.Web.Hosting
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Each helper opens and closes a fresh connection per call, so no two calls share a connection or
''' a transaction.
''' </summary>
Public Class Global_asax
    Inherits System.Web.HttpApplication
    ''' <summary>
    ''' SQL login name used in every connection string this class builds; Integrated Security is
    ''' turned off, so this and the password below are the only credentials sent.
    ''' </summary>
    Private Const uzytkownik = "<DB_USER>"
    Private Const haslo = "<DB_PASSWORD>"
    ''' <summary>
    ''' Only the first six characters take part in the license key; for "2014.1.1" that is "2014.1".
    ''' </summary>
    Private Const ostatniaPlatnaWersja As String = "2014.1.1"


    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim serwer, bazasklep, bazamag As String
            ' Without the settings file the site still starts, but weryfikacja is "non" and
            ' wersjaOk is "X", the same state as an incomplete configuration below.
            If File.Exists(AppDomain.CurrentDomain.BaseDirectory & "App_Data\ustawienia.xml") Then
                serwer = OperacjeXml.Odczytaj("serwer")
                bazasklep = OperacjeXml.Odczytaj("bazasklep")
                bazamag = OperacjeXml.Odczytaj("bazamag")

                ' Both a server and a shop database name are required; the warehouse name may be
                ' blank and only decides whether the warehouse steps run later.
                If bazasklep.Trim <> "" And serwer.Trim <> "" Then

                    ' The three values are written under one lock so a request never sees a new
                    ' server paired with an old database name.
                    Application.Lock()
                    Application("serwer") = serwer
                    Application("baza") = bazasklep
                    Application("bazamag") = bazamag
                    Application.UnLock()

                    ' This must come after the values above are stored, because ResetujSesje and
                    ' every later helper build their connection string from them.
                    ResetujSesje()

                    ' Row 0 is read without a count check, so an empty license result throws
                    ' IndexOutOfRangeException; the outer Catch logs it and weryfikacja and
                    ' wersjaOk are then never set.
                    Dim odczyt As DataTable = OdczytajLicencje()

                    Dim wersjaBD As String = OdczytajWersje()
                    Dim temp As String
                    Dim kluczWersji As String
                    Dim liczba As Decimal

                    ' The key input is, in order, "2014.1", parameter 23, then license columns 2,
                    ' 1 and 0, each trimmed and joined with no separators.
                    temp = ostatniaPlatnaWersja.Trim.Substring(0, 6) & OdczytParametru(23).Trim & odczyt.Rows(0)(2).ToString.Trim & odczyt.Rows(0)(1).ToString.Trim & odczyt.Rows(0)(0).ToString.Trim
                    kluczWersji = ConvStr(temp)
                    ' Worked example: ConvStr yields at most 22 characters; with 22, liczba =
                    ' Floor(22/4) = 5.
                    liczba = Math.Floor(kluczWersji.Length / 4)
                    ' The groups are taken from the end toward the front. With liczba = 5 that is
                    ' characters 15-18, 10-13, 5-8 and 0-3, giving a key like
                    ' "PPPP-KKKK-FFFF-AAAA". Any length from 16 up keeps 3*liczba+4 within the
                    ' string.
                    kluczWersji = kluczWersji.Substring(3 * liczba, 4) & "-" & kluczWersji.Substring(2 * liczba, 4) & "-" & kluczWersji.Substring(liczba, 4) & "-" & kluczWersji.Substring(0, 4)
                    Dim zweryfikowana As String = "non"

                    ' Column 4 is compared exactly, without trimming or case folding, so stored
                    ' spaces or lower case make the check fail.
                    If odczyt.Rows(0)(4).ToString = kluczWersji Then

                        ' The prefix test is case-insensitive after trimming, so " deal..." also
                        ' yields "D-oui".
                        If odczyt.Rows(0)(1).ToString.Trim.ToUpper.StartsWith("DEAL") = True Then
                            zweryfikowana = "D-oui"
                        Else
                            zweryfikowana = "oui"
                        End If

                    End If

                    Dim wersjaok As Char
                    ' "T" means the database version equals GlobalMod.Wersja and "N" means it
                    ' differs; "X" is set only on the unconfigured paths.
                    If wersjaBD <> GlobalMod.Wersja Then
                        wersjaok = "N"
                    Else
                        wersjaok = "T"
                    End If

                    Application.Lock()
                    Application("weryfikacja") = zweryfikowana
                    Application("wersjaOk") = wersjaok
                    Application.UnLock()

                    If bazamag.Trim <> "" Then
                        ' No WHERE clause, so every row of BAZA_MAG gets the configured warehouse
                        ' name.
                        Dim kwerenda As String = "UPDATE BAZA_MAG SET BAZA_MAG=@baza_mag"
                        OdpalTsql(kwerenda, New SqlParameter("@baza_mag", bazamag))
                        ' A blank parameter 11 skips both replication creation and the post-update
                        ' sync.
                        If OdczytParametru(11).Trim <> "" Then
                            ' CzyIstniejeJob reports True when its query returns no row, so a
                            ' failed lookup does not trigger UtworzReplikacje.
                            If (Not CzyIstniejeJob()) Then
                                UtworzReplikacje()
                            End If
                            AktualizujPoUpdate()
                        End If
                    End If

                    ' Reached only on the configured path, after the license, version and
                    ' warehouse steps; an exception earlier in the Try skips it.
                    GlobalMod.StartupLoad(serwer, bazasklep, bazamag)

                Else
                    Application.Lock()
                    Application("weryfikacja") = "non"
                    Application("wersjaOk") = "X"
                    Application.UnLock()
                End If
            Else
                Application.Lock()
                Application("weryfikacja") = "non"
                Application("wersjaOk") = "X"
                Application.UnLock()
            End If

        Catch ex As Exception
            ' Only the message is logged; any Application values not yet assigned stay unset.
            Log(ex.Message, "App_start")
        Finally

        End Try

    End Sub

    Sub Application_End()
        ' HttpRuntime exposes no public accessor for its shutdown message and stack, so the
        ' private fields are read by reflection.
        ' A runtime without the field (Mono's) gives Nothing instead of a MissingFieldException.
        Dim pole As Reflection.FieldInfo = GetType(System.Web.HttpRuntime).GetField("_theRuntime", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim runtime As HttpRuntime = If(pole Is Nothing, Nothing, DirectCast(pole.GetValue(Nothing), HttpRuntime))

        If runtime IsNot Nothing Then
            Dim aplicationStopMessage As String = CStr(runtime.[GetType]().InvokeMember("_shutDownMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.GetField, Nothing, runtime, Nothing))
            Dim applicationStopStackMessage As String = CStr(runtime.[GetType]().InvokeMember("_shutDownStack", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.GetField, Nothing, runtime, Nothing))
            Dim StopReason As ApplicationShutdownReason = HostingEnvironment.ShutdownReason
            Me.Log("Zatrzymanie aplikacji", "Komunikat zatrzymania: " & aplicationStopMessage & vbCrLf & "Stos: " & applicationStopStackMessage & vbCrLf & "Powód: " & StopReason)
        End If
    End Sub

    Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Parameter 30 must be whole-number text; Session.Timeout is in minutes, so "20" gives a
        ' 20-minute idle timeout. There is no Try here, so text CInt cannot convert raises out of
        ' Session_Start.
        Dim czas As Integer = CInt(OdczytParametru(30))
        Session.Timeout = czas

    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Logging happens before the redirect, because the redirect ends the response and
            ' Server.GetLastError is only read inside ErrorLog.
            ErrorLog()
            Response.Redirect("~/info/info.aspx?id=38", True)
        Catch ex As Exception

        End Try
    End Sub

    Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' In VB a Nothing session value compares equal to "", so a session that never stored
            ' idSesji skips the delete.
            If Session("idSesji") <> "" Then
                UsunSesje()
            End If

            ' An HttpException from this redirect is ignored, while any other failure, including
            ' one raised by UsunSesje, is logged.
            Response.Redirect("~/Info/info.aspx?id=27")
        Catch wyj As HttpException

        Catch ex As Exception
            Log(ex.Message, "Session_end")
        End Try

    End Sub

    ''' <summary>
    ''' The result is True whether or not the statement ran; failures show up only in the log.
    ''' </summary>
    Private Function OdpalTsql(ByVal kwerenda As String, ByVal ParamArray parametry() As SqlParameter) As Boolean


        ' Same connection string pattern as every helper: the catalog and server come from
        ' application state and the login from the class constants.
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As SqlCommand = polaczenie.CreateCommand()

        komenda.CommandText = kwerenda
        ' With no parameters passed, the ParamArray is an empty array and nothing is added.
        komenda.Parameters.AddRange(parametry)

        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.Message, "global [OdpalTsql]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
        Return True
    End Function

    Private Sub DodajCenniki()
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")

        ' CommandTimeout is in seconds, so 6000 allows the procedure up to 100 minutes.
        Dim komenda As New SqlCommand("SH_InsertCennikiIndywidualne", polaczenie) With {.CommandType = CommandType.StoredProcedure, .CommandTimeout = 6000}

        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.StackTrace.ToString & ": " & ex.Message, "global [DodajCenniki]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

    Private Sub UsunSesje()
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        ' There is no Catch here, so a failure reaches Session_End, which logs it.
        Dim komenda As New SqlCommand("SH_DeleteSesja", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure

        Dim parametr As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50) With {.Value = Session("idSesji")}
        komenda.Parameters.Add(parametr)

        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

    Private Sub ResetujSesje()


        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("SH_DeleteSesje", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        ' The empty Catch lets Application_Start go on even if stored sessions could not be
        ' removed.
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This returns "" when the value is NULL or the call failed, and failures are logged. The
    ''' output size of 50 caps the returned text at 50 characters.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("SH_SelectParametr", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        ' The parameter id is sent as a decimal, so callers pass numbers such as 11, 23, 30, 37 or
        ' 49.
        Dim p_id_parametru As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9) With {.Value = parametr}
        komenda.Parameters.Add(p_id_parametru)

        Dim p_wartosc_parametru As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        p_wartosc_parametru.Direction = ParameterDirection.Output

        komenda.Parameters.Add(p_wartosc_parametru)

        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()
        Catch ex As Exception
            Log(ex.Message, "global [OdczytParametru]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
        If IsDBNull(p_wartosc_parametru.Value) Then
            OdczytParametru = ""
        Else
            OdczytParametru = CStr(p_wartosc_parametru.Value)
        End If

    End Function
    Private Sub ErrorLog()

        Try

            ' Reads Request and Server.GetLastError, so it only produces a useful entry while a
            ' request's error is being handled, as in Application_Error.
            Dim errorInfo As String = ""
            errorInfo = "Wersja aplikacji: " & GlobalMod.Wersja & vbCrLf
            errorInfo += "Wersja Maga: " & Application("vbazamag") & vbCrLf
            ' Colons are stripped from the client address, so an IPv6 loopback "::1" is written as
            ' "1".
            errorInfo += "Adres: " & Request.ServerVariables("REMOTE_ADDR").Replace(":", "") & " ; Klient: " & Request.ServerVariables("HTTP_USER_AGENT") & vbCrLf
            errorInfo += "Strona: " & Request.Url.AbsoluteUri & vbCrLf & vbCrLf
            errorInfo += "Data: " & DateTime.Now & vbCrLf

            ' The inner exception's full text, with its stack, is added only when one exists;
            ' otherwise only the top message is written.
            If Server.GetLastError.InnerException IsNot Nothing Then
                errorInfo += "Blad: " & vbCrLf & Server.GetLastError.Message.ToString & vbCrLf
                errorInfo += Server.GetLastError.InnerException.ToString & vbCrLf
            Else
                errorInfo += "Blad: " & vbCrLf & Server.GetLastError.Message.ToString & vbCrLf
            End If
            errorInfo += " -------------------------- " & vbCrLf

            Dim t_filePath As String = AppDomain.CurrentDomain.BaseDirectory & "App_Data\log.txt"
            Dim t_file As StreamWriter
            ' File.AppendText creates log.txt if it is missing, and the inner Finally closes the
            ' writer even when the write fails.
            t_file = File.AppendText(t_filePath)
            Try
                t_file.WriteLine(errorInfo)
            Finally
                t_file.Close()
            End Try

        Catch ex As Exception
            ' A failure to write the error entry goes to Log with "Errorlog" as the message and
            ' the exception text as the description.
            Me.Log("Errorlog", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every exception is swallowed here, so callers can log from inside their own Catch blocks
    ''' without a second exception escaping.
    ''' </summary>
    Private Sub Log(ByVal wiadomosc As String, Optional ByVal info As String = "")
        Try
            Dim errorInfo As String = ""
            errorInfo = "Wersja aplikacji: " & GlobalMod.Wersja & vbCrLf
            errorInfo += "Wersja Maga: " & Application("vbazamag") & vbCrLf
            errorInfo += "Data: " & DateTime.Now & vbCrLf
            errorInfo += "Info: " & wiadomosc & vbCrLf
            errorInfo += "Dodatkowy opis: " & info & vbCrLf & vbCrLf
            errorInfo += " -------------------------- " & vbCrLf

            Dim t_filePath As String = AppDomain.CurrentDomain.BaseDirectory & "App_Data\log.txt"
            Dim t_file As StreamWriter
            t_file = File.AppendText(t_filePath)
            Try
                t_file.WriteLine(errorInfo)
            Finally
                t_file.Close()
            End Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' There is no Catch, so a connection or procedure failure propagates to the caller;
    ''' Application_Start relies on its own Catch for this.
    ''' </summary>
    Protected Function OdczytajLicencje() As DataTable
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")

        Dim adapter As New SqlDataAdapter
        Dim komenda As New SqlCommand("SH_SelectLicencja", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = komenda
        Dim wynik As New DataTable
        Try
            polaczenie.Open()
            adapter.Fill(wynik)
        Finally
            adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()

            End If
        End Try
        OdczytajLicencje = wynik
    End Function

    Protected Function OdczytajWersje() As String
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")

        Dim adapter As New SqlDataAdapter
        Dim komenda As New SqlCommand("SH_SelectWersja", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = komenda
        Dim wynik As New DataTable
        Try
            polaczenie.Open()
            adapter.Fill(wynik)
        Finally
            adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()

            End If
        End Try
        ' The first cell of the first row is read without a row check, so an empty result throws
        ' to the caller.
        If IsDBNull(wynik.Rows(0)(0)) Then
            OdczytajWersje = ""
        Else
            OdczytajWersje = CStr(wynik.Rows(0)(0))
        End If
    End Function

    ''' <summary>
    ''' Returns Base64 of the SHA-1 digest of the UTF-8 text followed by the salt, with that same
    ''' salt appended after the digest so a checker can recover it.
    ''' </summary>
    Private Function ComputeHash(ByVal plainText As String, ByVal saltBytes() As Byte) As String

        ' jezeli nie przekazano parametru saltValue
        If saltBytes Is Nothing Then

            ' to utworz nowy dla wartosci tekstu (pomiedzy 4 a 8 bajtów)
            Dim minSaltSize As Integer = 4
            Dim maxSaltSize As Integer = 8

            ' utworz losowa generacje pomiedzy 4 a 8 bajtow
            Dim random As New Random
            ' Random.Next excludes its upper bound, so the generated salt is 4 to 7 bytes long,
            ' not 8.
            Dim saltSize As Integer = random.Next(minSaltSize, maxSaltSize)

            ' alokacja pamieci dla tablicy bajtów
            saltBytes = New Byte(saltSize - 1) {}

            ' alokuj losowa
            Dim rng As New RNGCryptoServiceProvider
            ' GetNonZeroBytes fills the salt from the cryptographic generator with no zero bytes.
            rng.GetNonZeroBytes(saltBytes)

        End If

        ' konwersja tekstu zwyklego do tablicy bajtów
        Dim plainTextBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(plainText)

        ' alokuj tablice, ktora utrzyma bajty wartosci tekstu oraz solone
        Dim plainTextWithSaltBytes(plainTextBytes.Length + saltBytes.Length - 1) As Byte

        ' kopiuj wartosc do tablicy tekstu
        Dim i As Integer

        For i = 0 To plainTextBytes.Length - 1
            plainTextWithSaltBytes(i) = plainTextBytes(i)
        Next i

        ' teraz dodaj przyprawiona wartosc
        For i = 0 To saltBytes.Length - 1
            ' Salt bytes go directly after the text bytes, so the digest covers text then salt.
            plainTextWithSaltBytes(plainTextBytes.Length + i) = saltBytes(i)
        Next i

        ' nanoszenie na hash 
        Dim Hash As System.Security.Cryptography.HashAlgorithm
        Hash = New System.Security.Cryptography.SHA1Managed()

        ' compute hash value of our plain text with appended salt.
        Dim hashBytes() As Byte = Hash.ComputeHash(plainTextWithSaltBytes)

        ' utworz tablice, ktora przetrzyma bajty skrótu
        ' oraz dodane przyprawy
        Dim hashWithSaltBytes(hashBytes.Length + saltBytes.Length - 1) As Byte

        ' kopiuj zawartość hasha do tablicy bajtów
        For i = 0 To hashBytes.Length - 1
            hashWithSaltBytes(i) = hashBytes(i)
        Next i

        ' teraz dodaj do zakodowanej wartosci przyyprawe
        For i = 0 To saltBytes.Length - 1

            ' SHA-1 digests are 20 bytes, so the salt starts at offset 20. For a 5-byte salt the
            ' array is 25 bytes and the Base64 result is 36 characters.
            hashWithSaltBytes(hashBytes.Length + i) = saltBytes(i)

        Next i

        ' konwersja do base64 ciag znaków -- -Base64 zakodowany
        Dim hashValue As String = Convert.ToBase64String(hashWithSaltBytes)

        ' skoro zakresowanie jest zakonczone, wtedy zwrotnie tablica bajtów w ciage znaków
        ComputeHash = hashValue

    End Function

    ''' <summary>
    ''' Hashes the text plus a fixed suffix with MD5 and returns the Base64 form with the listed
    ''' characters removed and letters upper-cased; Application_Start slices this into the license
    ''' key.
    ''' </summary>
    Private Function ConvStr(ByVal tekst As String) As String
        Dim bytesData() As Byte
        bytesData = System.Text.Encoding.UTF8.GetBytes(tekst & "WsAd")
        Dim haszowanie As HashAlgorithm
        haszowanie = New MD5CryptoServiceProvider
        Dim haszowaneBytes() As Byte
        haszowaneBytes = haszowanie.ComputeHash(bytesData)

        ' A 16-byte MD5 digest always encodes to 24 Base64 characters ending in "==", so at most
        ' 22 remain after removal, fewer when "+" or "/" occur.
        Dim haszowaneString As String = Convert.ToBase64String(haszowaneBytes)
        Dim arrZnaki() As Char = New Char() {"+"c, "|"c, "\"c, "/"c, "?"c, "!"c, "="c, "-"c}
        ConvStr = UsunZnaki(arrZnaki, haszowaneString).ToUpper
    End Function

    ''' <summary>
    ''' Removes every occurrence of each listed character, one Replace pass per character.
    ''' </summary>
    Private Function UsunZnaki(ByVal arrZnaki() As Char, ByVal tekst As String) As String
        For Each c As Char In arrZnaki
            tekst = tekst.Replace(CStr(c), "")
        Next
        UsunZnaki = tekst
    End Function

    ''' <summary>
    ''' ZrodloObrazkow is called outside the Try, so its failure leaves this method unlogged. Called
    ''' from AktualizujPoUpdate, the failure is logged there and JobStart still runs.
    ''' </summary>
    Protected Sub AktualizujTowary()
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("SH_UpdateTowaryMag", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        Dim p_baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50) With {.Value = Application("bazamag")}
        komenda.Parameters.Add(p_baza_mag)

        ' Parameter 37 is passed as the description field name, capped at 50 characters by the
        ' parameter size.
        Dim idOpisu As New SqlParameter("@pole_opisu", SqlDbType.VarChar, 50) With {.Value = OdczytParametru(37)}
        komenda.Parameters.Add(idOpisu)

        ' ZrodloObrazkow opens and closes its own connection before this command's connection is
        ' opened.
        Dim p_obrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1) With {.Value = ZrodloObrazkow()}
        komenda.Parameters.Add(p_obrazki)

        Dim p_jm As New SqlParameter("@obsluga_jm", SqlDbType.Char, 1) With {.Value = OdczytParametru(49)}
        komenda.Parameters.Add(p_jm)

        ' The 6000-second timeout matches the other long-running upkeep procedures.
        komenda.CommandTimeout = 6000

        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.Message, "global.asax [Aktualizuj Towary]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Failures propagate, since there is no Catch, and reach whichever caller wraps this in a Try.
    ''' </summary>
    Protected Function ZrodloObrazkow() As Char
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("SH_GdzieObrazki", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        Dim p_baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50) With {.Value = Application("bazamag")}
        komenda.Parameters.Add(p_baza_mag)

        ' Parameter 11 is read as text and passed as a decimal, so it must hold numeric text for
        ' the call to succeed.
        Dim p_id_firmy As New SqlParameter("@id_firmy", SqlDbType.Decimal, 12) With {.Value = OdczytParametru(11)}
        komenda.Parameters.Add(p_id_firmy)

        Dim p_gdzieObrazki As New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        p_gdzieObrazki.Direction = ParameterDirection.Output

        komenda.Parameters.Add(p_gdzieObrazki)
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
        If IsDBNull(p_gdzieObrazki.Value) Then
            ZrodloObrazkow = ""
        Else
            ZrodloObrazkow = CChar(p_gdzieObrazki.Value)
        End If
    End Function

    ''' <summary>
    ''' Runs the price-list and goods refresh only when a replication setting is present and no
    ''' replication is running, pausing the scheduled job around the work.
    ''' </summary>
    Private Sub AktualizujPoUpdate()
        If OdczytajUstawienieReplikacji() <> "" Then
            If Not CzyTrwaReplikacja() Then
                If Application("bazamag").Trim = "" Then
                Else
                    ' The job is stopped before the refresh, and the Finally below restarts it
                    ' whether the refresh succeeds or fails.
                    JobStop()
                    Try
                        DodajCenniki()
                        AktualizujTowary()
                    Catch ex As Exception
                        Log(ex.Message, "global.asax [AktualizujPoUpdate]")
                        ' Returning here still runs JobStart in the Finally, but skips
                        ' CzyscUstawienieReplikacji, so the setting stays and the refresh is
                        ' attempted again at the next start.
                        Return
                    Finally
                        JobStart()
                    End Try
                End If
                ' Reached after a successful refresh, or directly when no warehouse name is
                ' stored.
                CzyscUstawienieReplikacji()
            End If
        End If
    End Sub

    Protected Sub CzyscUstawienieReplikacji()
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("SH_UpdateWersjaReplikacja", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.Message, "global.asax [CzyscUstawieniaReplikacji]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

    Protected Sub JobStop()
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("SH_JobStop", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.Message, "global.asax [JobStop]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

    Protected Sub JobStart()
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("SH_JobStart", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.Message, "global.asax [JobStart]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A failed query is logged and leaves the table empty, which gives "" and so skips the refresh
    ''' in AktualizujPoUpdate.
    ''' </summary>
    Protected Function OdczytajUstawienieReplikacji() As String
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim adapter As New SqlDataAdapter
        Dim komenda As New SqlCommand("SH_SelectWersjaReplikacja", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        adapter.SelectCommand = komenda
        Dim wynik As New DataTable
        Try
            polaczenie.Open()
            adapter.Fill(wynik)
        Catch ex As Exception
            Log(ex.Message, "global.asax [OdczytajUstawieniaReplikacji]")
        Finally
            adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
        If wynik.Rows.Count > 0 Then
            If IsDBNull(wynik.Rows(0)(0)) Then
                OdczytajUstawienieReplikacji = ""
            Else
                OdczytajUstawienieReplikacji = CStr(wynik.Rows(0)(0))
            End If
        Else
            OdczytajUstawienieReplikacji = ""
        End If
    End Function

    ''' <summary>
    ''' Reports whether P_ScheduledJobs holds any row, counting with COUNT(*).
    ''' </summary>
    Protected Function CzyIstniejeJob() As Boolean
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim adapter As New SqlDataAdapter
        Dim komenda As New SqlCommand("SELECT COUNT(*) FROM P_ScheduledJobs ", polaczenie)
        komenda.CommandType = CommandType.Text
        adapter.SelectCommand = komenda
        Dim wynik As New DataTable
        Try
            polaczenie.Open()
            adapter.Fill(wynik)
        Catch ex As Exception
            Log(ex.Message, "global.asax [CzyIstniejeJob]")
        Finally
            adapter.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
        If wynik.Rows.Count > 0 Then
            ' A NULL count is treated as no job.
            If IsDBNull(wynik.Rows(0)(0)) Then
                CzyIstniejeJob = False
            Else
                If wynik.Rows(0)(0) > 0 Then
                    CzyIstniejeJob = True
                Else
                    CzyIstniejeJob = False
                End If
            End If
        Else
            ' An empty result, as after a logged query failure, counts as an existing job, so
            ' Application_Start does not create replication on an error.
            CzyIstniejeJob = True
        End If
    End Function

    Protected Function CzyTrwaReplikacja() As Boolean
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")
        Dim komenda As New SqlCommand("RT_CzyTrwaReplikacja", polaczenie)
        komenda.CommandType = CommandType.StoredProcedure
        Dim p_trwa As New SqlParameter("@trwa", SqlDbType.Bit, 1) With {.Direction = ParameterDirection.Output}
        komenda.Parameters.Add(p_trwa)
        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.Message, "global.asax [CzyTrwaReplikacja]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
        ' A bit output of 1 gives True; any other value gives False.
        If p_trwa.Value = True Then
            CzyTrwaReplikacja = True
        Else
            CzyTrwaReplikacja = False
        End If
    End Function

    Private Sub UtworzReplikacje()
        Dim polaczenie As New SqlConnection("Initial Catalog=" & Application("baza") & ";Data Source=" & Application("serwer") & ";Integrated Security=False;User Id=" & uzytkownik & ";password=" & haslo & ";")

        ' Runs SH_UtworzReplikacje with a 6000-second timeout; failures are logged with their
        ' stack trace and not raised, so startup continues.
        Dim komenda As New SqlCommand("SH_UtworzReplikacje", polaczenie) With {.CommandType = CommandType.StoredProcedure, .CommandTimeout = 6000}

        Try
            polaczenie.Open()
            komenda.ExecuteNonQuery()

        Catch ex As Exception
            Log(ex.StackTrace.ToString & ": " & ex.Message, "global [UtworzReplikacje]")
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try
    End Sub

End Class
