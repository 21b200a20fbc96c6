' Serves one article picture as a JPEG thumbnail that fits inside a square box. Page_Load first
' asks ZrodloObrazkow where pictures are kept, then passes that answer to OdczytZdjecia to list
' the article's pictures. It takes the row numbered by nr, or the first row, and loads the picture
' either from the bytes in column 0 (source "B") or from the file named in column 1 under
' ~/Obrazki/<id>/. With no rows it uses nophoto.jpg. The image is shrunk with its aspect ratio
' kept, written to the response, and the response is ended.
Imports System.Web
Imports System.Web.UI
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class zdjeciamini
    Inherits System.Web.UI.Page

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "sklepuser"
    Dim haslo As String = "HASLO_PLACEHOLDER"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    ''' <summary>
    ''' Read from the current request when the page object is built, before Page_Load runs. id is
    ''' URL-decoded wherever it is used, nr is a 1-based row number, and page only chooses the box
    ''' size.
    ''' </summary>
    Dim idArt As String = HttpContext.Current.Request.Params("id")
    Dim nrArt As String = HttpContext.Current.Request.Params("nr")
    Dim sPage As String = HttpContext.Current.Request.Params("page")

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim img As System.Drawing.Bitmap
        ' Must run before OdczytZdjecia, because its answer is sent as @gdzie_obrazki and also
        ' decides below whether column 0 or column 1 is read.
        Dim zrodloObr As Char = ZrodloObrazkow
        Dim dtZdjecia As DataTable = OdczytZdjecia(zrodloObr)

        Response.BufferOutput = True
        If dtZdjecia.Rows.Count > 0 Then

            If dtZdjecia.Rows(0).Item(2).ToString.ToUpper = "JPG" Then
                Response.ContentType = "Image/JPEG"
            Else
                Response.ContentType = "Image/JPEG"
            End If

            If zrodloObr = "B" Then
                If nrArt IsNot Nothing Then
                    ' nr is 1-based and converted implicitly, so nr=2 reads row index 1; a number
                    ' above the row count throws.
                    Dim img1 As Byte() = dtZdjecia.Rows(nrArt - 1)(0)
                    Dim myStream As MemoryStream = New MemoryStream(img1)
                    ' The stream is left open because GDI+ needs it for as long as the image is
                    ' used.
                    img = System.Drawing.Image.FromStream(myStream)
                Else
                    Dim img1 As Byte() = dtZdjecia.Rows(0)(0)
                    Dim myStream As MemoryStream = New MemoryStream(img1)
                    img = System.Drawing.Image.FromStream(myStream)
                End If
            Else
                If nrArt IsNot Nothing Then
                    ' When the file is missing, img stays Nothing and the If at the end writes no
                    ' image body.
                    If System.IO.File.Exists(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(nrArt - 1)(1))) Then
                        img = System.Drawing.Image.FromFile(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(nrArt - 1)(1)))
                    End If
                Else
                    If System.IO.File.Exists(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(0)(1))) Then
                        img = System.Drawing.Image.FromFile(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(0)(1)))
                    End If
                End If
            End If
        Else
            Response.ContentType = "Image/JPEG"
            img = System.Drawing.Image.FromFile(HttpContext.Current.Server.MapPath("~/Obrazki/nophoto.jpg"))
        End If
        If img IsNot Nothing Then
            Dim width As Integer
            ' An absent page value is Nothing, which VB compares equal to "", so only a non-empty
            ' page gives 260 pixels; otherwise the box comes from Param(35).
            If sPage <> "" Then
                width = 260
            Else
                width = Param(35)
            End If
            ' Held as Object, so the comparisons and divisions below are late-bound.
            Dim wysokość As Object = img.Height
            Dim sredokość As Object = img.Width

            Dim mwysokość As Integer = width
            Dim mszerokość As Integer = width

            ' The longer side is shrunk to the box and the other side keeps the ratio; smaller
            ' images keep their size. Example: 800x600 in a 260 box gives f=800/260≈3.077 and
            ' height 600/3.077=195, so 260x195. A 200x100 image stays 200x100.
            If sredokość > wysokość Then
                If sredokość > width Then
                    mszerokość = width
                    Dim f As Double = sredokość / width
                    mwysokość = wysokość / f
                Else
                    mszerokość = sredokość
                    mwysokość = wysokość
                End If
            Else
                If wysokość > width Then
                    mwysokość = width
                    Dim f As Double = wysokość / width
                    mszerokość = sredokość / f
                Else
                    mwysokość = wysokość
                    mszerokość = sredokość
                End If
            End If

            ' The Bitmap constructor already scales img to the target size; DrawImage then paints
            ' it again over the same area with bicubic interpolation.
            Dim mapa As Bitmap = New Bitmap(img, mszerokość, mwysokość)
            Dim g As Graphics = Graphics.FromImage(mapa)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(img, 0, 0, mszerokość, mwysokość)

            ' Saved before any disposal; the graphics object is released first, then the bitmap it
            ' draws on, then the source image.
            mapa.Save(Response.OutputStream, ImageFormat.Jpeg)
            g.Dispose()
            mapa.Dispose()
            img.Dispose()

            If Response.IsClientConnected Then
                Response.Flush()
            End If
            ' Stops further page processing, so no page markup follows the JPEG bytes.
            Response.End()
        End If
    End Sub

    ''' <summary>
    ''' Maps the virtual folder to a physical path that ends with one separator, then combines it
    ''' with the relative part and resolves ".." segments. It throws a 404 HttpException unless the
    ''' result still starts with that folder (case-insensitive). The trailing separator stops a
    ''' sibling such as "Obrazki2" from passing the prefix test. "../x" therefore gets a 404.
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
    ''' Fills a table from SH_SelectObrazkiDlaArtykulu using the decoded id, the source letter, and
    ''' the sort field and direction from Param(70) and Param(71). Callers read columns by position:
    ''' 0 image bytes, 1 file name, 2 extension. The Finally closes the connection even when Fill
    ''' throws.
    ''' </summary>
    Protected Function OdczytZdjecia(ByVal zrodloObr As Char) As DataTable
        Dim polaczenie As SqlConnection = Conn
        Dim da As SqlDataAdapter = New SqlDataAdapter()
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectObrazkiDlaArtykulu", polaczenie)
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

        ' A DBNull result returns Nothing, which as a Char is ChrW(0). That never equals "B", so
        ' the file branch is used.
        If IsDBNull(parGDZIE_OBRAZKI.Value) = True Then
            Return Nothing
        Else
            Return parGDZIE_OBRAZKI.Value
        End If

    End Function
End Class
