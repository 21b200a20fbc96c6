Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO 
Imports System.Text
Imports System.Xml
Imports System.Math
Imports System.Net.Mail
Imports System.Web

Public Partial Class licencja
    Inherits System.Web.UI.Page

  
    ''' <summary>
    ''' The database server and shop database names are read through OperacjeXml.Odczytaj each time
    ''' a page instance is created, using the keys "serwer" and "bazasklep".
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "portemaster"
    Dim haslo As String = "HASLO_BAZY_DANYCH"

   

    ''' <summary>
    ''' Only the first six characters of this constant feed the activation code in Aktywuj, so
    ''' "2014.1.1" contributes "2014.1". Changing those six characters changes the expected code for
    ''' every installation.
    ''' </summary>
    Private Const ostatniaPlatnaWersja As String = "2014.1.1"
  

    ''' <summary>
    ''' On the first request the page shows the activation state and fills the five text boxes from
    ''' the stored licence. On a postback it only clears the two message labels, so an earlier
    ''' result does not carry over to the next action.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

      If Page.IsPostBack = False Then

        ' Application("weryfikacja") is read, not set, here. "oui" means a normal activation and
        ' "D-oui" a dealer activation. Any other value, including an empty one, shows the
        ' not-activated message.
        If Application("weryfikacja") = "oui" Then
          lLicencjatxt.CssClass = "obszKomInfo"
          lLicencjatxt.Text = "Program jest aktywowany"
        ElseIf Application("weryfikacja") = "D-oui" Then
          lLicencjatxt.CssClass = "obszKomInfo"
          lLicencjatxt.Text = "Program jest aktywowany - wersja dealerska"
        Else
          lLicencjatxt.CssClass = "obszKomWazne"
          lLicencjatxt.Text = "Program nie jest aktywowany"
        End If

        ' Only the first row is used, and its columns are taken by position: licence number,
        ' installation code, NIP, e-mail and activation code. If the procedure returns no rows,
        ' Rows(0) throws.
        Dim dtLicencja As DataTable = OdczytajLicencje()

        tbNrLic.Text = dtLicencja.Rows(0)(0).ToString.Trim
        tbKodInst.Text = dtLicencja.Rows(0)(1).ToString
        tbNIP.Text = dtLicencja.Rows(0)(2).ToString
        tbEmail.Text = dtLicencja.Rows(0)(3).ToString
        tbKodAkt.Text = dtLicencja.Rows(0)(4).ToString

      Else
            lInfo2.Text = ""
            lInfo1.Text = ""
        End If


    End Sub

  ''' <summary>
  ''' The required-field validators are run explicitly, but the handler's branching does not read
  ''' their IsValid results. Aktywuj repeats its own check that all five fields are filled.
  ''' </summary>
  Protected Sub bAktywuj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bAktywuj.Click

        lInfo1.Text = ""
        rfvNrLic.Validate()
        rfvKodInst.Validate()
        rfvNIP.Validate()
        rfvEmail.Validate()

        If tbKodAkt.Text.Trim = "" Then
            lInfo2.CssClass = "obszKomWazne"
            lInfo2.Text = "Pole Kod aktywacyjny musi być wypełnione!"
        ElseIf param(23).Trim.Length < 11 Then
            lInfo2.CssClass = "obszKomWazne"
            lInfo2.Text = """Adres internetowy sklepu"" w zakładce Konfiguracja jest za krótki!"
        Else
            ' The entered data is saved before the code is checked, so it is stored even when
            ' activation fails. Aktywuj then saves it a second time.
            ZapiszLicencje(tbNrLic.Text.Trim, tbKodInst.Text.Trim, tbNIP.Text.Trim, tbEmail.Text.Trim, tbKodAkt.Text.Trim)
            Dim Status As String = Aktywuj()
            ' Only "restart" leads on. Restart schedules the application domain unload, and the
            ' session is dropped so the next request starts fresh with the new activation state.
            If Status = "restart" Then
                Restart()
                HttpContext.Current.Session.Abandon()
                HttpContext.Current.Response.Redirect("~/default.aspx")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the SH_SelectLicencja stored procedure into a new DataTable. The connection is closed
    ''' in Finally even when Fill throws, and the exception still reaches the caller.
    ''' </summary>
    Protected Function OdczytajLicencje() As DataTable


      Dim da As New SqlDataAdapter
      Dim cnn As SqlConnection = Conn
      Dim cmd As New SqlCommand("SH_SelectLicencja", cnn)
      cmd.CommandType = System.Data.CommandType.StoredProcedure
      da.SelectCommand = cmd
      Dim dtTemp As New DataTable

      Try
        cnn.Open()
        da.Fill(dtTemp)
      Finally
        da.Dispose()
        If cnn.State = ConnectionState.Open Then cnn.Close()
      End Try

      Return dtTemp

    End Function

    ''' <summary>
    ''' Writes all five licence fields through SH_UpdateLicencja. The activation parameter is Char
    ''' 19, which matches the generated form of four 4-character groups joined by three dashes
    ''' (4×4+3 = 19).
    ''' </summary>
    Private Sub ZapiszLicencje(ByVal nrLic As String, _
                                ByVal kodInst As String, _
                                ByVal nip As String, _
                                ByVal email As String, _
                                ByVal kodAktyw As String)

        Dim cnn As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_UpdateLicencja", cnn)
        cmd.CommandType = CommandType.StoredProcedure

        '*** Create parameters

        Dim parNrLic As SqlParameter = New SqlParameter("@nr_licencji", System.Data.SqlDbType.Char, 6)
        parNrLic.Value = nrLic
        cmd.Parameters.Add(parNrLic)

        Dim parKodInst As SqlParameter = New SqlParameter("@kod_instalacyjny", System.Data.SqlDbType.Char, 14)
        parKodInst.Value = kodInst
        cmd.Parameters.Add(parKodInst)

        Dim parNip As SqlParameter = New SqlParameter("@nip", System.Data.SqlDbType.VarChar, 13)
        parNip.Value = nip
        cmd.Parameters.Add(parNip)

        Dim parEmail As SqlParameter = New SqlParameter("@adres_email", System.Data.SqlDbType.VarChar, 50)
        parEmail.Value = email
        cmd.Parameters.Add(parEmail)

        Dim parKodApmp As SqlParameter = New SqlParameter("@kod_aktywacyjny", System.Data.SqlDbType.Char, 19)
        parKodApmp.Value = kodAktyw
        cmd.Parameters.Add(parKodApmp)

        ' A failed save is not rethrown; it only puts a message in lInfo1. Callers carry on as if
        ' the save succeeded.
        Try

            ' Execute commands
            cnn.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            lInfo1.CssClass = "obszKomWazne"
            lInfo1.Text = "Nie można zapisać danych!"
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Removes every occurrence of each listed character. For example, "a+b=c" with {"+", "="}
    ''' becomes "abc".
    ''' </summary>
    Private Function UsunZnaki(ByVal arrZnaki() As Char, ByVal tekst As String) As String
        For Each znak As Char In arrZnaki
            tekst = tekst.Replace(znak, "")
        Next

        Return tekst

    End Function



    ''' <summary>
    ''' Returns "restart" when the entered code matches the derived one, and "blad" on a mismatch or
    ''' an empty field. When the address is too short it returns an empty string, so the caller does
    ''' nothing further.
    ''' </summary>
    Private Function Aktywuj() As String

      Dim Status As String = ""

      lInfo1.Text = ""
      If tbKodInst.Text.Trim <> "" And tbNrLic.Text.Trim <> "" And tbEmail.Text.Trim <> "" And tbNIP.Text.Trim <> "" And tbKodAkt.Text.Trim <> "" Then

        If param(23).Trim.Length > 10 Then
          lInfo2.Text = ""
          ZapiszLicencje(tbNrLic.Text.Trim, tbKodInst.Text.Trim, tbNIP.Text.Trim, tbEmail.Text.Trim, tbKodAkt.Text.Trim)

          ' The input is the six-character version prefix, then param(23), the NIP, the trimmed
          ' installation code and the trimmed licence number. The NIP is not trimmed here, so
          ' spaces around it change the expected code even though the saved value is trimmed.
          Dim strWejscie As String = ostatniaPlatnaWersja.Trim.Substring(0, 6) + param(23) + tbNIP.Text + tbKodInst.Text.Trim + tbNrLic.Text.Trim
          Dim strWyjscie As String = ConvStr(strWejscie)
          ' n is a quarter of the cleaned hash length, rounded down. For a 22-character string, n
          ' = 5, so the groups start at 15, 10, 5 and 0. The slice at 3*n needs at least 3*n+4
          ' characters.
          Dim n As Decimal = Floor(strWyjscie.Length / 4)

          ' The four 4-character groups are taken from the end of the string towards the start and
          ' joined with dashes.
          Dim KodWzorcowy As String = strWyjscie.Substring(3 * n, 4) + "-" + strWyjscie.Substring(2 * n, 4) + "-" + strWyjscie.Substring(n, 4) + "-" + strWyjscie.Substring(0, 4)

          ' The comparison is case-sensitive and ConvStr returns upper case, so a code typed in
          ' lower case does not match.
          If tbKodAkt.Text.Trim = KodWzorcowy Then
            lInfo2.CssClass = "obszKomInfo"
            lInfo2.Text = "Kod poprawny. Aplikacja została aktywowana."
            Status = "restart"

          Else
            lInfo2.CssClass = "obszKomWazne"
            lInfo2.Text = "Niepoprawne dane. Aplikacja nie została aktywowana."
            Status = "blad"
          End If

        Else
          lInfo2.CssClass = "obszKomWazne"
          lInfo2.Text = """Adres internetowy sklepu"" w zakładce Konfiguracja jest za krótki!"
        End If

      Else
        lInfo2.CssClass = "obszKomWazne"
        lInfo2.Text = "Wszystkie pola muszą być wypełnione, aby aktywować program!"
        Status = "blad"
      End If

      Return Status

    End Function

  ''' <summary>
  ''' Returns 1 when the order e-mail is sent and 0 when any exception occurs. It attaches
  ''' App_Data/licencja.xml, so that file must be written first, as lbWyslijZamowienie_Click does.
  ''' </summary>
  Private Function WyslijMailAktywacyjny() As Byte

    Dim Status As Byte = 1

    Dim trescWysylanejWiadomosci As String = "Zamówienie w załączniku"

    Dim message As New MailMessage
    Dim client As New SmtpClient 'Tworzy nowego klienta SMTP
    Dim basicUserInfo As New Net.NetworkCredential

    Try


      message.From = New MailAddress(param(6), param(22))
      ' Code page 65001 is UTF-8, used here for the body and, below, for the subject.
      message.BodyEncoding = Text.Encoding.GetEncoding(65001) '//metoda która powoduje poprawne wyświetlanie polskich znaków
      message.To.Add("licencje@producent.example")
      message.IsBodyHtml = False
      message.SubjectEncoding = Text.Encoding.GetEncoding(65001) '//metoda która powoduje poprawne wyświetlanie polskich znaków

      message.Subject = "Zamówienie kodu aktywacyjnego"
      message.Body = trescWysylanejWiadomosci
      Dim att As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(HttpContext.Current.Server.MapPath("~/App_Data/licencja.xml"))
      message.Attachments.Add(att)
      ' "TAK" in param(27) selects sending with a user name and password. Otherwise the same host,
      ' port and SSL settings are used without credentials. param(28) is converted implicitly to
      ' the integer port.
      If param(27) = "TAK" Then
        basicUserInfo.UserName = param(25)
        basicUserInfo.Password = param(26)
        client.UseDefaultCredentials = False
        client.Credentials = basicUserInfo
        client.Host = param(7)
        client.Port = param(28)
        client.EnableSsl = IIf(param(74) = "TAK", True, False)
        client.DeliveryMethod = SmtpDeliveryMethod.Network
        client.Send(message)
      Else
        client.Host = param(7) 'Smtp, ktory nie wymaga autentyfikacji uzytkownika
        client.Port = param(28)
        client.EnableSsl = IIf(param(74) = "TAK", True, False)
        client.DeliveryMethod = SmtpDeliveryMethod.Network
        client.Send(message)

      End If


    Catch ex As Exception
      lInfo1.Text = " Nie udało się wysłać wiadomości. Najprawdopodobniej podane są niepoprawne dane dotyczące konta pocztowego w zakładce Konfiguracja."
      Return 0
    End Try

    Return Status 'Funkcja zwraca 1 jeśli wiadomość wysłała się pomyślnie
  End Function


  ''' <summary>
  ''' Returns the first column of the first row from SH_SelectWersja, or "" when that value is
  ''' DBNull. If no row is returned, Rows(0) throws.
  ''' </summary>
  Protected Function OdczytajWersje() As String

    Dim cnn As SqlConnection = Conn
    Dim da As New SqlDataAdapter
    Dim cmd As New SqlCommand("SH_SelectWersja", cnn)
    cmd.CommandType = System.Data.CommandType.StoredProcedure
    da.SelectCommand = cmd
    Dim dt As New DataTable

    Try
      cnn.Open()
      da.Fill(dt)
    Finally
      da.Dispose()
      If cnn.State = ConnectionState.Open Then cnn.Close()
    End Try

    If IsDBNull(dt.Rows(0)(0)) Then
      Return ""
    Else
      Return dt.Rows(0)(0)
    End If

  End Function

  Protected Function OdczytParametru(ByVal parametr As Integer) As String

    Dim cnn As SqlConnection = Conn
    Dim cmd As New SqlCommand("SH_SelectParametr", cnn)
    cmd.CommandType = System.Data.CommandType.StoredProcedure

    Dim parId As SqlParameter = New SqlParameter("@id_parametru", System.Data.SqlDbType.Decimal, 9)
    parId.Value = parametr
    cmd.Parameters.Add(parId)

    Dim parWartosc As SqlParameter = New SqlParameter("@wartosc_parametru", System.Data.SqlDbType.VarChar, 50)
    parWartosc.Direction = ParameterDirection.Output
    cmd.Parameters.Add(parWartosc)

    Try

      cnn.Open()
      cmd.ExecuteNonQuery()

    Finally
      If cnn.State = ConnectionState.Open Then cnn.Close()
    End Try

    If IsDBNull(parWartosc.Value) Then
      Return ""
    Else
      Return parWartosc.Value
    End If
  End Function

    ''' <summary>
    ''' When saltBytes is Nothing, a new salt of 4 to 7 non-zero bytes is made, because Random.Next
    ''' excludes its upper bound. The SHA-1 hash of text plus salt is 20 bytes and the salt is
    ''' appended after it. For example, a 5-byte salt gives 25 bytes, which is 36 Base64 characters.
    ''' </summary>
    Private Function ComputeHash(ByVal plainText As String, ByVal saltBytes() As Byte) As String

        'Jeżeli nie przesłano soli to ją utwórzsz
        If saltBytes Is Nothing Then

            Dim minSaltSize As Integer = 4
            Dim maxSaltSize As Integer = 8

            Dim rnd As New System.Random()
            Dim saltSize As Integer = rnd.Next(minSaltSize, maxSaltSize)

            saltBytes = New Byte(saltSize - 1) {}

            Dim rng As New RNGCryptoServiceProvider()

            rng.GetNonZeroBytes(saltBytes)

        End If

        'Konwersacja zwykłego tekstu do tablicy bajtów
        Dim plainTextBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(plainText)

        'Łączenie utworu tablic zwykłego tekstu i soli 

        Dim plainTextWithSaltBytes As Byte() = New Byte(plainTextBytes.Length + saltBytes.Length - 1) {}

        For i As Integer = 0 To plainTextBytes.Length - 1
            plainTextWithSaltBytes(i) = plainTextBytes(i)
        Next
        For i As Integer = 0 To saltBytes.Length - 1
            plainTextWithSaltBytes(plainTextBytes.Length + i) = saltBytes(i)
        Next

        Dim hash As System.Security.Cryptography.HashAlgorithm = New SHA1Managed()
        Dim hashBytes As Byte() = hash.ComputeHash(plainTextWithSaltBytes)

        Dim hashWithSaltBytes As Byte() = New Byte(hashBytes.Length + saltBytes.Length - 1) {}

        For i As Integer = 0 To hashBytes.Length - 1
            hashWithSaltBytes(i) = hashBytes(i)
        Next
        For i As Integer = 0 To saltBytes.Length - 1
            hashWithSaltBytes(hashBytes.Length + i) = saltBytes(i)
        Next

        'Konwersacja zahaszowanego tekstu do stringu

        Dim hashValue As String = Convert.ToBase64String(hashWithSaltBytes)

        Return hashValue

    End Function

  ''' <summary>
  ''' Appends a fixed suffix to the text, takes the MD5 hash (16 bytes), and Base64-encodes it into
  ''' 22 significant characters plus "==" padding. It then strips the listed characters and
  ''' upper-cases the result. Each "+" or "/" removed shortens the result below 22 characters.
  ''' </summary>
  Private Function ConvStr(ByVal tekst As String) As String
    'Algorytm służący do konwersji numeru isntalacyjnego na numer aktywujący produkt

    Dim bajty As Byte() = System.Text.Encoding.UTF8.GetBytes(tekst + "WsAd")
    Dim hashMD5 As System.Security.Cryptography.HashAlgorithm = New System.Security.Cryptography.MD5CryptoServiceProvider()
    Dim data As Byte() = hashMD5.ComputeHash(bajty)

    Dim tekst64 As String = Convert.ToBase64String(data)

    Dim arrZnaki() As Char = {"+", "|", "\", "/", "?", "!", "=", "-"}

    Dim wyrazenie As String = UsunZnaki(arrZnaki, tekst64).ToUpper

    Return wyrazenie


  End Function

  Private Sub Restart()

    ' Obejście powodujące zniszczenie domeny programu (obiektów tabeli Application, Cache)
    ' i zrestartowanie go tak, jakby ponownie został włączony 

    ' Mono wyładowuje domenę od razu i przerywa żądanie, które o to prosi, więc wyładowanie
    ' następuje chwilę później, gdy to żądanie już odpowie.
    System.Threading.ThreadPool.QueueUserWorkItem(Sub(stan)
                                                    System.Threading.Thread.Sleep(1000)
                                                    HttpRuntime.UnloadAppDomain()
                                                  End Sub)

    ' The downloaded bytes are not used; only the call itself happens before the queued unload
    ' runs.
    Dim client As System.Net.WebClient = Nothing
    Try
      Dim strUrl As String = Server.MapPath("~/default.aspx")
      client = New System.Net.WebClient()
      Dim buffor As Byte() = client.DownloadData(strUrl)
    Finally
      client.Dispose()
    End Try
  End Sub

  ''' <summary>
  ''' Saves the entered data and writes it, with the version and param(23), to
  ''' App_Data/licencja.xml. It then e-mails that file. A restart and a dropped session follow only
  ''' a successful send.
  ''' </summary>
  Private Sub lbWyslijZamowienie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbWyslijZamowienie.Click
    lInfo2.Text = ""

    Try
      rfvNrLic.Validate()
      rfvNIP.Validate()
      rfvEmail.Validate()
      rfvKodInst.Validate()


      If param(23).Trim.Length > 10 Then
        lInfo1.Text = ""

        ZapiszLicencje(tbNrLic.Text.Trim, tbKodInst.Text.Trim, tbNIP.Text.Trim, tbEmail.Text.Trim, tbKodAkt.Text.Trim)

        Dim doc As New XmlDocument()
        ' The six empty child elements are added as one fragment and filled afterwards through
        ' InnerText, which escapes any markup characters in the entered values.
        doc.AppendChild(doc.CreateElement("Rejestracja"))
        Dim contents As String = "<nrlicencji></nrlicencji>" & vbCrLf
        contents += "<kodinstalacyjny></kodinstalacyjny>" & vbCrLf
        contents += "<wersja></wersja>" & vbCrLf
        contents += "<adreswww></adreswww>" & vbCrLf
        contents += "<nip></nip>" & vbCrLf
        contents += "<email></email>" & vbCrLf
        Dim bb As XmlDocumentFragment = doc.CreateDocumentFragment()
        bb.InnerXml = contents

        doc.DocumentElement.AppendChild(bb)

        doc.DocumentElement("nrlicencji").InnerText = tbNrLic.Text
        doc.DocumentElement("kodinstalacyjny").InnerText = tbKodInst.Text
        doc.DocumentElement("wersja").InnerText = OdczytajWersje()
        doc.DocumentElement("adreswww").InnerText = param(23)
        doc.DocumentElement("email").InnerText = tbEmail.Text
        doc.DocumentElement("nip").InnerText = tbNIP.Text

        doc.Save(HttpContext.Current.Server.MapPath("~/App_Data/licencja.xml"))

        lInfo1.CssClass = "obszKomWazne"
        lInfo1.Text = "E-mail z zamówieniem kodu aktywacyjnego został wysłany na adres licencje@producent.example"

        ' The Byte result converts to Boolean, so 1 becomes True and 0 becomes False.
        Dim Status As Boolean = WyslijMailAktywacyjny()
        If Status Then
          Restart()
          HttpContext.Current.Session.Abandon()
        End If
        ' The redirect runs whether or not the e-mail was sent.
        HttpContext.Current.Response.Redirect("~/default.aspx")

      Else
        lInfo1.CssClass = "obszKomWazne"
        lInfo1.Text = " ""Adres internetowy sklepu"" w zakładce Konfiguracja musi być wypełniony!"
      End If

    Catch IOEx As IOException
      ' A message is shown only when Err.Number is 57. Any other IOException is caught and leaves
      ' no message.
      If Err.Number = 57 Then
        lInfo1.CssClass = "obszKomWazne"
        lInfo1.Text = "Proces nie może uzyskać dostępu do pliku '\App_Data\licencja.xml', ponieważ jest on używany przez inny proces."
      End If

    Finally

    End Try

  End Sub


End Class
