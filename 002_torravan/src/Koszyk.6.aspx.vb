' Builds the HTML body of an order-confirmation e-mail for the current shopping cart. The same
' page also has two helpers: one fills the delivery-method drop-down and one reads a cart's
' shipping e-mail address. Each method calls one stored procedure over GlobalMod.Conn, opens the
' connection itself and closes it in a Finally block. ZawartoscKoszyka reads the cart lines and
' about twenty output parameters in one call, then combines them with session values (idSesji,
' idKoszyka, CzyCeny, RabatKontr), numbered settings from Param and the extra columns from
' OdczytPolListy to assemble the message. A failed call in ZawartoscKoszyka is reported in lMsg;
' the other two methods let exceptions propagate.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Net.Mail

Partial Public Class koszyk
    Inherits System.Web.UI.Page
#Region "wygenerowanie maila"
    ''' <summary>
    ''' Returns the full HTML message for the cart keyed by Session("idSesji"), adding confirm and
    ''' cancel links when czyLinkAktywujacy is True. If the database call fails it writes an error
    ''' to lMsg and returns an empty string, so a caller should check for "" before sending
    ''' anything.
    ''' </summary>
    Protected Function ZawartoscKoszyka(ByVal czyLinkAktywujacy As Boolean) As String


        ' Customer discount taken from the session; below, only whether it is greater than zero
        ' matters, deciding if the percentage is printed.
        Dim rabatKontr As Decimal


        Dim conn As SqlConnection = GlobalMod.Conn

        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectPozycjeKoszykaMail", conn)
        cmd.CommandType = CommandType.StoredProcedure


        ' The warehouse database name and the session id select which cart lines and totals the
        ' procedure returns.
        Dim pBaza As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        pBaza.Value = Me.bazamag
        cmd.Parameters.Add(pBaza)

        Dim pIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        pIdSesji.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(pIdSesji)

        ' Money outputs are Decimal with scale 2, so every amount printed in the summary comes
        ' back rounded to two decimal places.
        Dim pRazemNettoBezRabatu As New SqlParameter("@razem_netto_bez_rabatu", SqlDbType.Decimal, 14)
        pRazemNettoBezRabatu.Scale = 2
        pRazemNettoBezRabatu.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pRazemNettoBezRabatu)

        Dim pRazemBruttoBezRabatu As New SqlParameter("@razem_brutto_bez_rabatu", SqlDbType.Decimal, 14)
        pRazemBruttoBezRabatu.Scale = 2
        pRazemBruttoBezRabatu.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pRazemBruttoBezRabatu)

        Dim pRabatBrutto As New SqlParameter("@rabat_brutto", SqlDbType.Decimal, 14)
        pRabatBrutto.Scale = 2
        pRabatBrutto.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pRabatBrutto)


        Dim pDoZaplaty As New SqlParameter("@do_zaplaty", SqlDbType.Decimal, 14)
        pDoZaplaty.Scale = 2
        pDoZaplaty.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pDoZaplaty)

        Dim pRazemVatBT As New SqlParameter("@razem_vat_bez_rabatu", SqlDbType.Decimal, 14)
        pRazemVatBT.Scale = 2
        pRazemVatBT.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pRazemVatBT)


        Dim pDataUtworzenia As New SqlParameter("@data_utworzenia", SqlDbType.DateTime)
        pDataUtworzenia.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pDataUtworzenia)

        Dim pKosztyDostawy As New SqlParameter("@koszty_dostawy", SqlDbType.Decimal, 14)
        pKosztyDostawy.Scale = 2
        pKosztyDostawy.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pKosztyDostawy)

        Dim pNazwaSposobuDostawy As New SqlParameter("@nazwa_sposobu_dostawy", SqlDbType.VarChar, 50)
        pNazwaSposobuDostawy.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pNazwaSposobuDostawy)

        ' Yes/no flags come back as Char(3), which exactly fits "TAK" and "NIE", so the
        ' comparisons with "TAK" below need no trimming.
        Dim pCzyFaktura As New SqlParameter("@czy_faktura", SqlDbType.Char, 3)
        pCzyFaktura.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pCzyFaktura)


        Dim pCzyCzesciowo As New SqlParameter("@czy_czesciowo", SqlDbType.Char, 3)
        pCzyCzesciowo.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pCzyCzesciowo)

        Dim pEmailWys As New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        pEmailWys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pEmailWys)

        Dim pUwagi As New SqlParameter("@uwagi", SqlDbType.VarChar, 200)
        pUwagi.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pUwagi)

        Dim pOsobaWys As New SqlParameter("@osoba_wys", SqlDbType.VarChar, 50)
        pOsobaWys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pOsobaWys)

        Dim pFirmaWys As New SqlParameter("@firma_wys", SqlDbType.VarChar, 50)
        pFirmaWys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pFirmaWys)

        Dim pKodWys As New SqlParameter("@kod_pocz_wys", SqlDbType.VarChar, 20)
        pKodWys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pKodWys)

        Dim pMiastoWys As New SqlParameter("@miasto_wys", SqlDbType.VarChar, 50)
        pMiastoWys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pMiastoWys)

        Dim pAdresWys As New SqlParameter("@adres_wys", SqlDbType.VarChar, 50)
        pAdresWys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pAdresWys)

        Dim pUzytkownik As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 100)
        pUzytkownik.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pUzytkownik)

        Dim pCzyCeny As New SqlParameter("@czy_ceny", SqlDbType.Char, 3)
        pCzyCeny.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pCzyCeny)

        Dim pCzyPokazywacRabat As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.Char, 3)
        pCzyPokazywacRabat.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pCzyPokazywacRabat)

        Dim pCzyRabatDlaArt As New SqlParameter("@czy_rabat_dla_art", SqlDbType.Char, 3)
        pCzyRabatDlaArt.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pCzyRabatDlaArt)

        Dim pRabatKontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        pRabatKontr.Scale = 2
        pRabatKontr.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pRabatKontr)

        da.SelectCommand = cmd
        Dim targetData As String = ""
        Dim dt5 As New DataTable


        ' Opening explicitly keeps the connection open through Fill; the output parameter values
        ' are readable only after Fill has read the whole result set, which it does before
        ' returning.
        Try
            conn.Open()
            da.Fill(dt5)

        Catch ex As Exception

            ' Returning here still runs the Finally block, so the adapter is disposed and the
            ' connection closed on the error path too.
            lMsg.Text = " Nie udało się utworzyć wiadomości e-mail. Wystąpił wewnętrzny błąd programu."
            Return ""
        Finally

            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Dim strPodsumowanieRabat As String
        ' The per-article discount column needs all three conditions: setting 75 switched on,
        ' per-article discounts for this cart, and a nonzero gross discount. The same test is
        ' repeated for each row and for the summary so header, cells and totals stay aligned.
        If (Param(75) = "TAK" And pCzyRabatDlaArt.Value = "TAK" And pRabatBrutto.Value <> 0) Then
            strPodsumowanieRabat = "<td>Rabat %</td>"
        Else
            strPodsumowanieRabat = ""
        End If

        ' Each row of this table adds one extra column whose header is taken from its fourth item
        ' (index 3); only the first two rows are used, so three or more rows still give exactly
        ' two extra columns.
        Dim dtPola As DataTable = OdczytPolListy()


        ' Concatenating with "" turns a missing user name into text before HtmlEncode, so the
        ' sentence is still built when the value is null.
        targetData = "<html><body> W dniu " & pDataUtworzenia.Value & " użytkownik " & HttpUtility.HtmlEncode("" & pUzytkownik.Value) & " złożył poniższe zamówienie. <br />"
        targetData &= "Numer tymczasowy zamówienia: " & HttpContext.Current.Session("idKoszyka") & "<br /><br />"
        targetData += "<table>"


        ' A CzyCeny session value of "NIE" drops both price columns and the discount column.
        ' Example: CzyCeny "NIE" with two dtPola rows gives five header cells: name, two extra
        ' fields, quantity, unit.
        If HttpContext.Current.Session("CzyCeny") = "NIE" Then 'jesli w przegladarce nie ma cen i pozycji
            If dtPola.Rows.Count = 0 Then
                targetData += "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td></tr>"
            ElseIf dtPola.Rows.Count = 1 Then
                targetData += "<tr><td>Nazwa towaru</td><td>" + dtPola.Rows(0).Item(3).ToString() + "</td><td>Ilość</td><td>Jm.</td></tr>"
            Else
                targetData += "<tr><td>Nazwa towaru</td><td>" + dtPola.Rows(0).Item(3).ToString() + "</td><td>" + dtPola.Rows(1).Item(3).ToString() + "</td><td>Ilość</td><td>Jm.</td></tr>"
            End If
        Else
            If dtPola.Rows.Count = 0 Then
                targetData += "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" + strPodsumowanieRabat + "</tr>"
            ElseIf dtPola.Rows.Count = 1 Then
                targetData += "<tr><td>Nazwa towaru</td><td>" + dtPola.Rows(0).Item(3).ToString() + "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" + strPodsumowanieRabat + "</tr>"
            Else
                targetData += "<tr><td>Nazwa towaru</td><td>" + dtPola.Rows(0).Item(3).ToString() + "</td><td>" + dtPola.Rows(1).Item(3).ToString() + "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" + strPodsumowanieRabat + "</tr>"
            End If
        End If

        ' Each cart line becomes one table row whose cells follow exactly the column order chosen
        ' for the header above.
        For Each row As DataRow In dt5.Rows
            targetData += "<tr><td>" & row("NAZWA").ToString() & "</td>"
            ' POLE_1 is written for one dtPola row, POLE_1 and POLE_2 for two or more, mirroring the
            ' header branches above.
            If dtPola.Rows.Count = 1 Then
                targetData += "<td>" + row("POLE_1").ToString() + "</td>"
            ElseIf dtPola.Rows.Count >= 2 Then
                targetData += "<td>" + row("POLE_1").ToString() + "</td><td>" + row("POLE_2").ToString() + "</td>"
            End If
            targetData += "<td>" & row("ILOSC").ToString() & "</td>"
            targetData += "<td>" & row("JM").ToString() & "</td>"
            If HttpContext.Current.Session("CzyCeny") = "NIE" Then 'jesli w przegladarce nie ma cen i pozycji
            Else
                targetData += "<td>" & row("CENA_BRUTTO").ToString() & "</td>"
                targetData += "<td>" & row("WARTOSC_BRUTTO").ToString() & "</td>"
                If (Param(75) = "TAK" And pCzyRabatDlaArt.Value = "TAK" And pRabatBrutto.Value <> 0) Then
                    targetData += "<td>" + row("RABAT_PROC").ToString() + "</td>"
                End If
            End If
            targetData += "</tr>"
        Next

        'pokazuje rabat zatwierdzony przez kontrachetnta

        targetData += "</table>-----<br/>"

        ' A missing session value counts as no customer discount, so the percentage form of the
        ' discount line is not used.
        If HttpContext.Current.Session("RabatKontr") IsNot Nothing Then
            rabatKontr = HttpContext.Current.Session("RabatKontr")
        Else
            rabatKontr = 0
        End If

        If HttpContext.Current.Session("CzyCeny") = "NIE" Then
            ''nie wypelniamy nic
        Else
            'wypelniamy informacje o cenach
            targetData &= "Wartość netto zamówienia: " & pRazemNettoBezRabatu.Value & "zł.<br/>"
            targetData &= "Wartość VAT zamówienia: " & pRazemVatBT.Value & "zł.<br/>"
            targetData &= "Wartość brutto zamówienia: " & pRazemBruttoBezRabatu.Value & "zł.<br/>"
            ' In the per-article case only the amount is shown. Otherwise a cart-level discount
            ' appears only if the procedure allows showing it, and it includes pRabatKontr as a
            ' percentage when the session discount is positive, e.g. "Rabat(5%): " followed by the
            ' gross discount amount.
            If (Param(75) = "TAK" And pCzyRabatDlaArt.Value = "TAK" And pRabatBrutto.Value <> 0) Then
                targetData &= "Rabat: " & pRabatBrutto.Value & "zł.<br/>"
            ElseIf (pRabatBrutto.Value <> 0 And pCzyPokazywacRabat.Value = "TAK") Then
                If rabatKontr > 0 Then
                    targetData &= "Rabat(" & pRabatKontr.Value & "%): " & pRabatBrutto.Value & "zł.<br/>"
                Else
                    targetData &= "Rabat: " & pRabatBrutto.Value & "zł.<br/>"
                End If

            End If

            'koszty dostawy oraz sume zamowienia wykazujemy, gdy koszty_dostawy >0

            If pKosztyDostawy.Value > 0 Then
                ' Delivery cost and the amount to pay are printed only when delivery cost is above
                ' zero; with zero cost neither line appears.
                targetData &= "Koszt dostawy: " & pKosztyDostawy.Value & "zł.<br/>"
                targetData &= "Razem do zapłaty: " & pDoZaplaty.Value & "zł.<br/>"

            End If


            targetData += "<br/>"
        End If

        targetData += "Sposób realizacji zamówienia: <br/>"
        ' A null flag, or any value other than "TAK", is printed as NIE; the partial-delivery flag
        ' below follows the same rule.
        If IsDBNull(pCzyFaktura.Value) Then
            targetData += "Czy faktura: NIE <br/>"
        ElseIf pCzyFaktura.Value = "TAK" Then
            targetData += "Czy faktura: TAK <br/> "
        Else
            targetData += "Czy faktura: NIE <br/> "
        End If

        If IsDBNull(pCzyCzesciowo.Value) Then
            targetData += "Czy realizacja częściowa: NIE <br/>"
        ElseIf pCzyCzesciowo.Value = "TAK" Then
            targetData += "Czy realizacja częściowa: TAK <br/>"
        Else
            targetData += "Czy realizacja częściowa: NIE <br/>"
        End If

        ' The delivery-method line is omitted entirely when the procedure returns no method name.
        If Not IsDBNull(pNazwaSposobuDostawy.Value) Then

            targetData &= "Sposób dostawy: " & pNazwaSposobuDostawy.Value & "<br/>"

        End If

        If Not IsDBNull(pUwagi.Value) Then

            ' Free-text remarks are HTML-encoded so characters such as < or & show as text instead
            ' of changing the message markup.
            targetData &= "Uwagi: " & HttpUtility.HtmlEncode(CStr(pUwagi.Value)) & "<br/>"

        End If


        'zawsze na końcu wypełniamy informacje o sposobie realizacji zamówienia

        Dim osoba As String
        ' Prefixing with "" turns null address fields into strings so Trim can be called on each
        ' one safely.
        osoba = "" & pOsobaWys.Value
        Dim firma As String
        firma = "" & pFirmaWys.Value
        Dim kod As String
        kod = "" & pKodWys.Value
        Dim miasto As String
        miasto = "" & pMiastoWys.Value
        Dim adres As String
        adres = "" & pAdresWys.Value

        ' The heading appears once if any shipping field is non-blank. The postcode is followed by
        ' a space rather than a break, so the city lands on the same line.
        If ((osoba.Trim() <> "") Or (firma.Trim() <> "") Or (kod.Trim() <> "") Or (miasto.Trim() <> "") Or (adres.Trim() <> "")) Then
            targetData += "<br/>Dane wysyłkowe: <br/>"
            'wypełniamy dane wysyłkowe
        End If

        If osoba.Trim() <> "" Then
            targetData += HttpUtility.HtmlEncode(osoba) & "<br/>"
        End If
        If firma.Trim() <> "" Then
            targetData += HttpUtility.HtmlEncode(firma) & "<br/>"
        End If
        If kod.Trim() <> "" Then
            targetData += HttpUtility.HtmlEncode(kod) & " "
        End If
        If miasto.Trim() <> "" Then
            targetData += HttpUtility.HtmlEncode(miasto) & "<br/>"
        End If
        If adres.Trim() <> "" Then
            targetData += HttpUtility.HtmlEncode(adres) & "<br/>"
        End If

        If czyLinkAktywujacy Then


            ' aktywuj link
            targetData += "<br/>To zamówienie oczekuje na Twoją autoryzację. W tym celu kliknij poniższy link. <br />"

            ' Param(23) is the site base address and the session id is the id query value. Each
            ' address is written both as the href and as visible text, so it can be copied when
            ' links are not clickable.
            targetData &= "<a href=""" + Param(23) + "/potwierdzenie.aspx?id=" & HttpContext.Current.Session("idSesji") & """ " & " target=""_blank"" >" & Param(23) & "/potwierdzenie.aspx?id=" & HttpContext.Current.Session("idSesji") & "</a><br />"

            ' Param(2) supplies the number of days quoted before an unconfirmed order is removed.
            targetData += "Jeżeli w ciągu " & Param(2) & " dni nie autoryzujesz swojego zamówienia, zostanie ono automatycznie usunięte. <br /><br />"

            targetData += "Jeżeli twój agent poczty elektronicznej nie pozwala na kliknięcie tego linku, skopiuj go do przeglądarki i uruchom.<br /><br />"

            targetData += "Jeśli chcesz anulować złożone zamówienie kliknij pooniższy link: <br />"

            targetData &= "<a href=""" + Param(23) + "/anuluj.aspx?id=" & HttpContext.Current.Session("idSesji") & """ " & " target=""_blank"" >" & Param(23) & "/anuluj.aspx?id=" & HttpContext.Current.Session("idSesji") & "</a><br /><br />"

        End If
        'sprawdzenie czy jest informacja do wyświetlenia
        Dim inf As String
        ' Notice number 3 is appended between separators only when it is non-empty.
        inf = OdczytajInformacje(3)
        If inf <> "" Then
            targetData += "----- <br />" + inf + "<br/>"
        End If
        targetData += "----- <br />"

        ' Param(22) supplies the system name shown in the footer.
        targetData += "Ta wiadomość została wygenerowana automatycznie przez system " & Param(22) & ". Nie odpowiadaj na nią."
        targetData += "</body></html>"

        Return (targetData)

    End Function
#End Region

    ''' <summary>
    ''' Loads the delivery methods into dlSposWysylki, using column 1 as the displayed name and
    ''' column 0, an id, as the item value.
    ''' </summary>
    Private Sub WypelnijSposWysylki()

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectSposobyDostawy", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim reader As SqlDataReader = Nothing
        Try
            conn.Open()
            reader = cmd.ExecuteReader()
            Dim i As Integer = 0
            While reader.Read()
                Dim idSposobu As Decimal = CDec(reader(0))
                Dim nazwaSposobu As String = CStr(reader(1))
                dlSposWysylki.Items.Add(nazwaSposobu)
                ' i is the index of the item just added. It only matches when the list is empty on
                ' entry, so calling this again without clearing would assign values to the wrong
                ' items.
                dlSposWysylki.Items(i).Value = CStr(idSposobu)
                i += 1
            End While
            dlSposWysylki.DataBind()
        Finally
            ' There is no Catch, so a database error propagates to the caller after the reader and
            ' connection are closed.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Returns the shipping e-mail address stored for the cart of the given session id, as the
    ''' procedure's only output.
    ''' </summary>
    Private Function OdczytajEmail(ByVal idSesji As String) As String

        Dim conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("SH_SelectMailFromKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim pIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        pIdSesji.Value = idSesji
        cmd.Parameters.Add(pIdSesji)

        Dim pEmailWys As New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        pEmailWys.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pEmailWys)

        Try
            conn.Open()
            ' ExecuteNonQuery is enough because only the output parameter is needed, not a result
            ' set.
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        ' The output value stays on the parameter object after the connection is closed, so it can
        ' be read here; CStr turns it into the returned string.
        Dim email As String = CStr(pEmailWys.Value)
        Return email

    End Function

End Class
