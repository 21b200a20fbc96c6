' Builds a JPEG thumbnail of an article picture whose longer side equals the size returned by
' Param(35), and can also keep a copy as ~/Obrazki/mini/<id>/1.jpg. Page_Load gets the picture
' source from ZrodloObrazkow, then passes it to OdczytZdjecia, which calls
' SH_SelectObrazekDlaArtykulu. It loads the row picked by nr, or the first row, from database
' bytes or from a file. It scales the image, hands it to ZapiszJPG when Param(73) is "NIE", then
' writes it to the response and ends it. SciezkaWKatalogu keeps every built path inside its base
' folder or throws a 404.
Imports System.Web
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class zdjeciemini
    Inherits System.Web.UI.Page

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "sklepuser"
    Dim haslo As String = "HASLO_PLACEHOLDER"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    Dim idArt As String = HttpContext.Current.Request.Params("id")
    ''' <summary>
    ''' Captured at construction; nr is a 1-based row number converted implicitly where it is used.
    ''' </summary>
    Dim nrArt As String = HttpContext.Current.Request.Params("nr")

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The source letter is needed before the query, because it is passed to it and also
        ' selects which column is read below.
        Dim zrodloObr As Char = ZrodloObrazkow()
        Dim dtZdjecia As DataTable = OdczytZdjecia(zrodloObr)

        ' With no rows nothing is written and no fallback picture is sent.
        If dtZdjecia.Rows.Count > 0 Then
            Response.BufferOutput = True

            If dtZdjecia.Rows(0).Item(2).ToString.ToUpper = "JPG" Then
                Response.ContentType = "Image/JPEG"
            Else
                Response.ContentType = "Image/JPEG"
            End If

            Dim img As System.Drawing.Bitmap
            If zrodloObr = "B" Then
                If nrArt IsNot Nothing Then
                    ' nr=3 reads row index 2; a number above the row count throws.
                    Dim img1 As Byte() = dtZdjecia.Rows(nrArt - 1)(0)
                    Dim myStream As MemoryStream = New MemoryStream(img1)
                    ' The stream stays open because GDI+ needs it while the image is in use.
                    img = System.Drawing.Image.FromStream(myStream)
                Else
                    Dim img1 As Byte() = dtZdjecia.Rows(0)(0)
                    Dim myStream As MemoryStream = New MemoryStream(img1)
                    img = System.Drawing.Image.FromStream(myStream)
                End If
            Else
                If nrArt IsNot Nothing Then
                    ' A missing file leaves img as Nothing, so the scaling block below is skipped
                    ' and no body is sent.
                    If System.IO.File.Exists(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(nrArt - 1)(1))) Then
                        img = System.Drawing.Image.FromFile(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(nrArt - 1)(1)))
                    End If
                Else
                    If System.IO.File.Exists(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(0)(1))) Then
                        img = System.Drawing.Image.FromFile(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(0)(1)))
                    End If
                End If
            End If
            If img IsNot Nothing Then
                Dim width As Integer = Param(35) 'czytamy wartość szerokości mini kasku
                Dim height As Object = img.Height 'odczytujemy wysokość kliknięcego zdjęcia
                Dim sredokość As Object = img.Width

                Dim mwysokość As Integer = width
                Dim mszerokość As Integer = width
                ' The longer side is always set to the box, so small images are enlarged too.
                ' Example with a 150 box: 100x50 gives f=100/150≈0.667 and height 50/0.667=75, so
                ' 150x75. A square image takes the Else branch and becomes 150x150.
                If sredokość > height Then
                    mszerokość = width
                    Dim f As Double = sredokość / width
                    mwysokość = height / f
                Else
                    mwysokość = width
                    Dim f As Double = height / width
                    mszerokość = sredokość / f
                End If

                ' The constructor already scales to the target size; DrawImage then repaints the
                ' same area with bicubic interpolation.
                Dim mapa As Bitmap = New Bitmap(img, mszerokość, mwysokość)
                Dim g As Graphics = Graphics.FromImage(mapa)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(img, 0, 0, mszerokość, mwysokość)

                ' Only the exact text "NIE" triggers saving. The copy is written before the
                ' response, so it is the same scaled bitmap the client receives.
                If Param(73) = "NIE" Then
                    ZapiszJPG(mapa)
                End If
                mapa.Save(Response.OutputStream, ImageFormat.Jpeg)
                g.Dispose()
                mapa.Dispose()
                img.Dispose()

                If Response.IsClientConnected Then
                    Response.Flush()
                End If
                ' Ends processing so no page markup follows the image bytes.
                Response.End()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the thumbnail only when 1.jpg is not already there, so the first saved picture is
    ''' kept and later calls leave it alone. The file name is always 1.jpg, whatever nr was
    ''' requested. The article folder is created when it is missing.
    ''' </summary>
    Private Sub ZapiszJPG(ByVal b As Bitmap)
        ''Zapisywanie zdjęcia na serwerze'
        Try
            If System.IO.File.Exists(SciezkaWKatalogu("~/Obrazki/mini/", HttpUtility.UrlDecode(idArt.Trim) & "/1.jpg")) = True Then
                Exit Sub
            Else
                'Sprawdzamy czy istnieje katalog na zdjęcia dla artykułu.
                If System.IO.Directory.Exists(SciezkaWKatalogu("~/Obrazki/mini/", HttpUtility.UrlDecode(idArt))) Then
                    'jesli tak, to zapisujemy plik w odpowiednim katalogu
                    b.Save(SciezkaWKatalogu("~/Obrazki/mini/", HttpUtility.UrlDecode(idArt.Trim) & "/1.jpg"), ImageFormat.Jpeg)
                Else
                    System.IO.Directory.CreateDirectory(SciezkaWKatalogu("~/Obrazki/mini/", HttpUtility.UrlDecode(idArt)))
                    b.Save(SciezkaWKatalogu("~/Obrazki/mini/", HttpUtility.UrlDecode(idArt.Trim) & "/1.jpg"), ImageFormat.Jpeg)
                End If
            End If
        Catch ex As Exception
            ' Every exception is swallowed, including a 404 from SciezkaWKatalogu, so a failed
            ' save never stops the image from being sent.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Maps the folder to a physical path ending in one separator, resolves the combined path, and
    ''' throws a 404 HttpException if the result does not start with that folder (case-insensitive).
    ''' For example, "../x" is rejected.
    ''' </summary>
    Private Function SciezkaWKatalogu(ByVal katalog As String, ByVal wzgledna As String) As String
        Dim katalogPelny As String = Path.GetFullPath(HttpContext.Current.Server.MapPath(katalog)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim pelna As String = Path.GetFullPath(Path.Combine(katalogPelny, wzgledna))
        If Not pelna.StartsWith(katalogPelny, StringComparison.OrdinalIgnoreCase) Then
            Throw New HttpException(404, "Not Found")
        End If
        Return pelna
    End Function

    ''' <summary>
    ''' Calls SH_SelectObrazekDlaArtykulu with the decoded id, the source letter and the sort
    ''' settings from Param(70) and Param(71). Page_Load reads columns by position: 0 bytes, 1 file
    ''' name, 2 extension. The connection is closed in Finally even if Fill throws.
    ''' </summary>
    Protected Function OdczytZdjecia(ByVal zrodloObr As Char) As DataTable
        Dim polaczenie As SqlConnection = Conn()
        Dim da As SqlDataAdapter = New SqlDataAdapter()
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectObrazekDlaArtykulu", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim parBAZA_MAG As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBAZA_MAG.Value = bazamag
        cmd.Parameters.Add(parBAZA_MAG)

        Dim parINDEKS_KATALOGOWY As SqlParameter = New SqlParameter("@indeks_katalogowy", SqlDbType.VarChar, 20)
        parINDEKS_KATALOGOWY.Value = HttpUtility.UrlDecode(idArt)
        cmd.Parameters.Add(parINDEKS_KATALOGOWY)

        Dim parGDZIE_OBRAZKI As SqlParameter = New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        parGDZIE_OBRAZKI.Value = zrodloObr
        cmd.Parameters.Add(parGDZIE_OBRAZKI)

        Dim parsortuj_po As SqlParameter = New SqlParameter("@sortuj_po", SqlDbType.VarChar, 10)
        parsortuj_po.Value = Param(70)
        cmd.Parameters.Add(parsortuj_po)

        Dim parsort_kierunek As SqlParameter = New SqlParameter("@sort_kierunek", SqlDbType.VarChar, 4)
        parsort_kierunek.Value = Param(71)
        cmd.Parameters.Add(parsort_kierunek)

        da.SelectCommand = cmd

        Dim dt As DataTable = New DataTable
        Try
            polaczenie.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Asks SH_GdzieObrazki, with the store database and the company id from Param(11), where
    ''' pictures are kept; the answer comes back in a one-character output parameter.
    ''' </summary>
    Protected Function ZrodloObrazkow() As Char
        Dim polaczenie As SqlConnection = Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_GdzieObrazki", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim parBAZA_MAG As SqlParameter = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        parBAZA_MAG.Value = bazamag
        cmd.Parameters.Add(parBAZA_MAG)

        Dim parID_FIRMY As SqlParameter = New SqlParameter("@id_firmy", SqlDbType.Decimal, 12)
        parID_FIRMY.Value = Param(11)
        cmd.Parameters.Add(parID_FIRMY)

        Dim parGDZIE_OBRAZKI As SqlParameter = New SqlParameter("@gdzie_obrazki", SqlDbType.Char, 1)
        parGDZIE_OBRAZKI.Direction = ParameterDirection.Output
        cmd.Parameters.Add(parGDZIE_OBRAZKI)

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        ' DBNull becomes Nothing, which as a Char is ChrW(0). That never equals "B", so pictures
        ' are then looked up as files.
        If IsDBNull(parGDZIE_OBRAZKI.Value) = True Then
            Return Nothing
        Else
            Return parGDZIE_OBRAZKI.Value
        End If
    End Function
End Class
