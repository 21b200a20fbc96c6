' Builds a delimited text export of the article offer and sends it to the browser as the download
' oferta.txt. The export button passes the chosen separator and code page to EksportDoPliku, which
' calls OdczytArtykulowExport to run the SH_SelectArtykulEksport stored procedure. The procedure's
' parameters come from the page's search controls, session values and GlobalMod settings. The
' procedure returns the rows and, through an output parameter, the header line, which is stored in
' txtNaglowek. EksportDoPliku writes that header, so it must read the table first. Any exception
' along the way produces a file containing only EXPORT-ERROR, and the message is logged.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO


Partial Public Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs the export procedure with the same filters as the on-page search and returns the filled
    ''' table. It opens and closes the shared GlobalMod.Conn itself. Each checkbox filter is sent as
    ''' the text "TAK" or "NIE", never as a boolean.
    ''' </summary>
    Protected Function OdczytArtykulowExport(ByVal separator As Char) As System.Data.DataTable
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim daSzukaj As New SqlDataAdapter
        Dim cmd As SqlCommand
        cmd = New SqlCommand("SH_SelectArtykulEksport", Conn)
        cmd.CommandType = CommandType.StoredProcedure


        Dim prmniedostepne As SqlParameter
        prmniedostepne = New SqlParameter("@czy_niedostepne_towary", SqlDbType.Char, 3)
        prmniedostepne.Value = GlobalMod.Param(14)
        cmd.Parameters.Add(prmniedostepne)

        'nie mo¿e byæ null
        Dim ctrl As String = ""

        ' When the search-by list is hidden, the search always goes by "NAZWA".
        If dlSzukajPo.Visible = True Then
            ctrl = dlSzukajPo.SelectedValue
        Else
            ctrl = "NAZWA"
        End If

        Dim prmczy_nazwa As SqlParameter
        prmczy_nazwa = New SqlParameter("@wyszukaj_wg", SqlDbType.VarChar, 20)
        prmczy_nazwa.Value = ctrl
        cmd.Parameters.Add(prmczy_nazwa)


        Dim prmstring As SqlParameter
        prmstring = New SqlParameter("@string", SqlDbType.VarChar, 20)
        prmstring.Value = FiltrujZnaki(tbWyszukaj.Text)
        cmd.Parameters.Add(prmstring)


        Dim czy_promocje As String
        If cbPromo.Checked = True Then
            czy_promocje = "TAK"
        Else
            czy_promocje = "NIE"
        End If

        Dim prmczy_promo As SqlParameter
        prmczy_promo = New SqlParameter("@tylko_promocje", SqlDbType.Char, 3)
        prmczy_promo.Value = czy_promocje
        cmd.Parameters.Add(prmczy_promo)


        Dim prmrodzKat As SqlParameter
        prmrodzKat = New SqlParameter("@kategorie_artykulow", SqlDbType.VarChar, 50)
        prmrodzKat.Value = System.Web.HttpContext.Current.Session("rodzKat")
        cmd.Parameters.Add(prmrodzKat)


        'Wysy³anie wartoœci
        Dim id_kategorii As Decimal
        Dim kod_tree As String

        ' In "KW" category mode the selected tree node's value is sent as a code with id 0.
        ' Otherwise the value must parse as a decimal id, or CDec throws. A missing selected node
        ' also throws here, before the Try, so the error reaches EksportDoPliku's handler without
        ' being logged under this function's name.
        If System.Web.HttpContext.Current.Session("rodzKat") = "KW" Then
            id_kategorii = 0
            kod_tree = tvKategorie.SelectedNode.Value
        Else
            id_kategorii = CDec(tvKategorie.SelectedNode.Value)
            kod_tree = ""
        End If

        Dim prmid_kategorii As SqlParameter
        prmid_kategorii = New SqlParameter("@id_kategorii", SqlDbType.Decimal, 14)
        prmid_kategorii.Value = id_kategorii
        cmd.Parameters.Add(prmid_kategorii)

        Dim prmkod_tree As SqlParameter
        prmkod_tree = New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        prmkod_tree.Value = kod_tree
        cmd.Parameters.Add(prmkod_tree)


        'Wysy³anie wartoœci
        Dim pokaz_tylko_dostepne As String
        If cbDostepne.Checked = True Then
            pokaz_tylko_dostepne = "TAK"
        Else
            pokaz_tylko_dostepne = "NIE"
        End If
        Dim prmPokazdostepne As SqlParameter
        prmPokazdostepne = New SqlParameter("@pokaz_tylko_dostepne", SqlDbType.VarChar, 3)
        prmPokazdostepne.Value = pokaz_tylko_dostepne
        cmd.Parameters.Add(prmPokazdostepne)


        Dim prmNowosci As SqlParameter
        prmNowosci = New SqlParameter("@tylko_nowosci", SqlDbType.Char, 3)
        If cbTylkoNowosci.Checked = True Then
            prmNowosci.Value = "TAK"
        Else
            prmNowosci.Value = "NIE"
        End If
        cmd.Parameters.Add(prmNowosci)

        Dim prmjm As SqlParameter
        prmjm = New SqlParameter("@obsluga_jm", SqlDbType.Char, 1)
        prmjm.Value = GlobalMod.Param(49)
        cmd.Parameters.Add(prmjm)

        Dim prmpunkty As SqlParameter
        prmpunkty = New SqlParameter("@tylko_prg_lojal", SqlDbType.Char, 3)
        ' A hidden loyalty-points checkbox always sends "NIE", even if it is still checked.
        If cbTylkoPunkty.Visible = True Then 'zmiany
            If cbTylkoPunkty.Checked = True Then
                prmpunkty.Value = "TAK"
            Else
                prmpunkty.Value = "NIE"
            End If
        Else
            prmpunkty.Value = "NIE"
        End If
        cmd.Parameters.Add(prmpunkty)

        Dim czy_wyprz As String
        If cbWyprz.Checked = True Then
            czy_wyprz = "TAK"
        Else
            czy_wyprz = "NIE"
        End If
        Dim prmwyprz As SqlParameter
        prmwyprz = New SqlParameter("@tylko_wyprzedaze", SqlDbType.Char, 3)
        prmwyprz.Value = czy_wyprz
        cmd.Parameters.Add(prmwyprz)


        Dim prmrabaty As SqlParameter
        prmrabaty = New SqlParameter("@tylko_rabaty", SqlDbType.VarChar, 3)
        If cbRabaty.Checked = True Then
            prmrabaty.Value = "TAK"
        Else
            prmrabaty.Value = "NIE"
        End If

        cmd.Parameters.Add(prmrabaty)

        'Wysy³anie wartoœci
        Dim prmIdMagazynu As SqlParameter
        prmIdMagazynu = New SqlParameter("@id_magazynu", SqlDbType.Decimal, 18)

        ' The dropdown selection is used only when warehouses are enabled and the list has items.
        ' In every other case the default warehouse from GlobalMod.Param(16) is sent.
        If System.Web.HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
            If dlMagazyny.Items.Count = 0 Then
                prmIdMagazynu.Value = GlobalMod.Param(16)
            Else
                prmIdMagazynu.Value = dlMagazyny.SelectedValue
            End If
        Else
            prmIdMagazynu.Value = GlobalMod.Param(16)
        End If

        cmd.Parameters.Add(prmIdMagazynu)


        Dim prmPromo As SqlParameter
        prmPromo = New SqlParameter("@czy_promo", SqlDbType.Char, 3)

        ' A missing CzyPromo session value is sent as an empty string. IIf evaluates both
        ' branches, but reading the session twice has no side effect.
        prmPromo.Value = IIf(System.Web.HttpContext.Current.Session("CzyPromo") = Nothing,
                               "", System.Web.HttpContext.Current.Session("CzyPromo"))
        cmd.Parameters.Add(prmPromo)

        Dim prmczy_grupy_cen As SqlParameter
        prmczy_grupy_cen = New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        If System.Web.HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            prmczy_grupy_cen.Value = "TAK"
        Else
            prmczy_grupy_cen.Value = "NIE"
        End If

        cmd.Parameters.Add(prmczy_grupy_cen)

        Dim prmBazamag As SqlParameter
        prmBazamag = New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBazamag.Value = GlobalMod.Bazamag
        cmd.Parameters.Add(prmBazamag)

        Dim prmIdKlienta As SqlParameter
        prmIdKlienta = New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' The client id is sent only for a logged-in user, meaning a non-zero IdUzytkownika. An
        ' anonymous session sends 0.
        If System.Web.HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            prmIdKlienta.Value = System.Web.HttpContext.Current.Session("IdKlienta")
        Else
            prmIdKlienta.Value = 0
        End If
        cmd.Parameters.Add(prmIdKlienta)

        Dim prmWynik As SqlParameter
        prmWynik = New SqlParameter("@ilosc_rekordow", SqlDbType.Decimal, 12)
        prmWynik.Direction = System.Data.ParameterDirection.Output
        cmd.Parameters.Add(prmWynik)

        Dim prmSeparator As SqlParameter
        prmSeparator = New SqlParameter("@separator", SqlDbType.Char, 1)
        prmSeparator.Value = separator
        cmd.Parameters.Add(prmSeparator)

        Dim prmNaglowek As SqlParameter
        ' Receives the ready-made header line, up to 2000 characters, including the separator
        ' passed in above.
        prmNaglowek = New SqlParameter("@naglowek_final", SqlDbType.VarChar, 2000)
        prmNaglowek.Direction = System.Data.ParameterDirection.Output
        cmd.Parameters.Add(prmNaglowek)

        Dim prmIle_dni_hist As SqlParameter
        prmIle_dni_hist = New SqlParameter("@ile_dni_historii", SqlDbType.Int, 12)

        Dim ile_dni_hist As Integer
        ile_dni_hist = 0
        ' A blank history field sends 0 days. Non-numeric text makes CInt throw, which ends in the
        ' EXPORT-ERROR file.
        If Not (tbIlDniHist.Text.Trim = "") Then
            ile_dni_hist = CInt(tbIlDniHist.Text.Trim())
        End If
        prmIle_dni_hist.Value = ile_dni_hist
        cmd.Parameters.Add(prmIle_dni_hist)


        daSzukaj.SelectCommand = cmd


        Dim dtArtykul As New DataTable
        Try
            Conn.Open()
            daSzukaj.Fill(dtArtykul)
            ' Output parameter values become available only after the reader has been consumed, so
            ' the header is read after Fill has returned.
            txtNaglowek = prmNaglowek.Value
        Catch ex As Exception
            ' A database error is logged and passed on, so the caller's handler writes the
            ' EXPORT-ERROR marker instead of the file.
            Log.Zapisz(ex.Message, Application("vbazamag"), "OdczytArtykulowExport")
            Throw
        Finally
            daSzukaj.Dispose()
            ' The connection was opened explicitly, so Fill leaves it open. It is closed here
            ' whether or not the query failed.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return dtArtykul

    End Function


    ''' <summary>
    ''' Encoding to UTF-8 and decoding back returns the same text for well-formed strings. The
    ''' actual byte encoding happens through Response.ContentEncoding.
    ''' </summary>
    Private Function ConvertToUTF8(ByVal input As String) As String
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(input)
        Dim utf8System = Encoding.UTF8.GetString(bytes)
        Return utf8System
    End Function

    ''' <summary>
    ''' Round-trips the text through code page 1250. Characters the code page cannot hold are
    ''' replaced by the encoding's fallback before writing, so the written text matches what the
    ''' response encoding can send.
    ''' </summary>
    Private Function ConvertToWindows(ByVal input As String) As String
        Dim bytes As Byte() = Encoding.GetEncoding(1250).GetBytes(input)
        Dim utf8System = Encoding.GetEncoding(1250).GetString(bytes)
        Return utf8System
    End Function

    ''' <summary>
    ''' Turns the table into one header line plus one line per row, then writes the result as an
    ''' attachment. On any error it replaces the output with the EXPORT-ERROR marker.
    ''' </summary>
    Private Sub EksportDoPliku(ByVal separator As Char, ByVal kodowanie As String)

        Try
            Dim dt As DataTable
            dt = OdczytArtykulowExport(separator)

            Dim str As New System.Text.StringBuilder
            'wstawienie naglowka
            str.Append(txtNaglowek)
            str.Append(vbNewLine)

            Dim dr As DataRow
            Dim dc As DataColumn
            Dim antyrozdzielardrugirazy As String
            antyrozdzielardrugirazy = ""


            ' The separator string is empty before the first column of each row and holds the
            ' separator afterwards. For example, values A, B, C with ';' give "A;B;C" with no
            ' leading or trailing separator.
            For Each dr In dt.Rows
                antyrozdzielardrugirazy = ""
                For Each dc In dt.Columns
                    ' Decimal values print with the current culture, so a comma decimal mark is
                    ' swapped for a dot. For example, "12,50" becomes "12.50". Other columns are
                    ' appended as they are, and a null value adds nothing.
                    If dc.DataType.Name = "Decimal" Then
                        str.Append(antyrozdzielardrugirazy).Append(dr(dc.ColumnName).ToString().Replace(",", "."))
                    Else
                        str.Append(antyrozdzielardrugirazy).Append(dr(dc.ColumnName))
                    End If
                    antyrozdzielardrugirazy = separator
                Next
                str.Append(vbNewLine)

            Next

            Dim filename As String
            filename = "oferta.txt"
            Response.Clear()
            Response.ClearHeaders()
            Response.ContentType = "application/octet-stream"
            Response.BufferOutput = True
            Response.AddHeader("Content-Disposition", "attachment; filename=" + filename)

            ' A kodowanie value other than "WINDOWS" or "UTF" sends the headers with an empty
            ' body.
            If kodowanie = "WINDOWS" Then
                Response.ContentEncoding = System.Text.Encoding.GetEncoding(1250)
                Response.Write(ConvertToWindows(str.ToString))
            ElseIf kodowanie = "UTF" Then
                Response.ContentEncoding = System.Text.Encoding.UTF8
                Response.Write(ConvertToUTF8(str.ToString))
            End If
            ' The buffered file is flushed only if the browser is still connected. Otherwise it is
            ' dropped.
            If (Response.IsClientConnected) Then
                Response.Flush()
                Response.Close()
            End If
        Catch ex As Exception
            Dim filename As String
            filename = "oferta.txt"
            ' Clear empties the buffered body, including any partly written export, so the file
            ' holds only the marker.
            Response.Clear()

            Response.ContentType = "application/octet-stream"
            Response.AddHeader("Content-Disposition", "attachment; filename=" + filename)

            Response.Write("EXPORT-ERROR")
            Response.Flush()
            Dim komunikat As String = ex.Message
            ' The inner exception's message is appended directly after the outer one, with no
            ' separator between them.
            If ex.InnerException IsNot Nothing Then komunikat += ex.InnerException.Message.ToString()
            Log.Zapisz(komunikat, Application("vbazamag"), "Export")
            ' Ends the request so nothing else from the page is written after the marker.
            Response.End()
        End Try

    End Sub

    Private Sub bEksport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEksport.Click

        ' CChar keeps only the first character of the selected separator value.
        EksportDoPliku(CChar(ddlSeparator.SelectedValue), ddlStronaKodowa.SelectedValue)

    End Sub

End Class
