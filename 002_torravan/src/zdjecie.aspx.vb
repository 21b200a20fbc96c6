' Sends one full-size article picture, chosen by the 1-based nr value, without scaling. The
' picture source is fetched by ZrodloObrazkow while the page object is being built: "B" means
' bytes in the database, anything else means files under ~/Obrazki/<id>/. OdczytZdjecia then lists
' the pictures for that source. Database bytes are written out unchanged. Files are loaded and
' re-encoded as JPEG or GIF, depending on the extension in column 2. Paths go through
' SciezkaWKatalogu, which returns a 404 for anything outside the folder.
Imports System.Web
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class zdjecie
    Inherits System.Web.UI.Page

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "sklepuser"
    Dim haslo As String = "HASLO_PLACEHOLDER"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ''' <summary>
    ''' Query values captured when the page object is built; nr stays a string and is converted
    ''' implicitly wherever it meets a number.
    ''' </summary>
    Dim idArt As String = HttpContext.Current.Request.Params("id")
    Dim nrZdjecia As String = HttpContext.Current.Request.Params("nr")
    ''' <summary>
    ''' Gdzie szukać zdjęć: w bazie czy w katalogu na serwerze.
    ''' </summary>
    Dim zrodloObr As Char = ZrodloObrazkow()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' nr is compared as a number here. Values below 1 are replaced by 1.
        If nrZdjecia < 1 Then
            ' An absent nr converts to 0 in the comparison above, so it also becomes picture 1.
            nrZdjecia = 1
        End If

        ' Relies on zrodloObr, which is already set by its field initializer.
        Dim dtZdjecia As DataTable = OdczytZdjecia()

        If dtZdjecia.Rows.Count > 0 Then
            ' With 3 rows and nr=5 the method returns without writing anything; with no rows
            ' nothing is written either.
            If dtZdjecia.Rows.Count < nrZdjecia Then
                Exit Sub 'jak jest podane nieprawidłowe numer zdjęcia, to wychodzimy
            Else
                Response.BufferOutput = True

                ' The extension in column 2 of the chosen row sets the header: "jpg" in any case
                ' gives JPEG, anything else gives BMP.
                If dtZdjecia.Rows(nrZdjecia - 1).Item(2).ToString.ToUpper = "JPG" Then
                    Response.ContentType = "Image/JPEG"
                Else
                    Response.ContentType = "Image/BMP"
                End If

                If zrodloObr = "B" Then
                    ' The stored bytes are sent exactly as kept, so only the header set above
                    ' describes their format.
                    Dim b() As Byte = dtZdjecia.Rows(nrZdjecia - 1)(0)
                    Response.BinaryWrite(b)
                Else
                    Dim mem As New MemoryStream
                    Dim b As System.Drawing.Bitmap
                    ' Loaded with embedded color management.
                    b = System.Drawing.Bitmap.FromFile(SciezkaWKatalogu("~/Obrazki/", HttpUtility.UrlDecode(idArt.Trim) & "/" & dtZdjecia.Rows(nrZdjecia - 1)(1)), True)
                    ' A file whose extension is not "jpg" is re-encoded as GIF, and the BMP header
                    ' set earlier is replaced with GIF.
                    If dtZdjecia.Rows(nrZdjecia - 1).Item(2).ToString.ToUpper = "JPG" Then
                        b.Save(mem, ImageFormat.Jpeg)
                    Else
                        Response.ContentType = "Image/GIF"
                        b.Save(mem, ImageFormat.Gif)
                    End If
                    ' Released after encoding into memory, so the file is no longer held open when
                    ' the bytes are written.
                    b.Dispose()
                    Response.BinaryWrite(mem.ToArray)
                End If

                ' Sends the buffered bytes; the response is not ended here.
                Response.Flush()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the relative part inside the mapped folder and throws a 404 HttpException if the
    ''' result falls outside it (case-insensitive prefix check against the folder path with a
    ''' trailing separator).
    ''' </summary>
    Private Function SciezkaWKatalogu(ByVal katalog As String, ByVal wzgledna As String) As String
        Dim katalogPelny As String = Path.GetFullPath(HttpContext.Current.Server.MapPath(katalog)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim pelna As String = Path.GetFullPath(Path.Combine(katalogPelny, wzgledna))
        If Not pelna.StartsWith(katalogPelny, StringComparison.OrdinalIgnoreCase) Then
            Throw New HttpException(404, "Not Found")
        End If
        Return pelna
    End Function

    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim polaczenie As SqlConnection = Conn
        Dim cmd As SqlCommand = New SqlCommand("SH_SelectParametr", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim parID_PARAMETRU As SqlParameter = New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        parID_PARAMETRU.Value = parametr
        cmd.Parameters.Add(parID_PARAMETRU)

        Dim parWARTOSC_PARAMETRU As SqlParameter = New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        parWARTOSC_PARAMETRU.Direction = ParameterDirection.Output
        cmd.Parameters.Add(parWARTOSC_PARAMETRU)

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If polaczenie.State = ConnectionState.Open Then
                polaczenie.Close()
            End If
        End Try

        If IsDBNull(parWARTOSC_PARAMETRU.Value) Then
            Return ""
        Else
            Return CStr(parWARTOSC_PARAMETRU.Value)
        End If
    End Function

    ''' <summary>
    ''' Called from a field initializer, so it runs while the page is built. bazamag is declared
    ''' above zrodloObr and is therefore already set when it is read here. A DBNull result becomes
    ''' ChrW(0), which selects the file branch.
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

        If IsDBNull(parGDZIE_OBRAZKI.Value) = True Then
            Return Nothing
        Else
            Return parGDZIE_OBRAZKI.Value
        End If
    End Function

    ''' <summary>
    ''' Lists the article's pictures through SH_SelectObrazkiDlaArtykulu, filtered by the decoded id
    ''' and the zrodloObr field and sorted by Param(70) and Param(71). Columns are read by position:
    ''' 0 bytes, 1 file name, 2 extension. The connection is closed in Finally even if Fill fails.
    ''' </summary>
    Protected Function OdczytZdjecia() As DataTable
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

End Class
