' Composes and sends e-mail notifications about shop events such as logins, cart changes, account
' creation and orders, reading the data through stored procedures on the connection from
' GlobalMod.Conn. A caller first constructs Email to load the event id, session id, user, time and
' price and discount flags into thread-static fields. It then calls WyslijMaila, which copies
' those values onto a new low-priority thread and runs Send there, or WyslijMailaTeraz, which runs
' SendTo on the calling thread. Send looks up the recipient by event id, while SendTo uses the
' address that ZawartoscKoszyka2 stores while it builds the body for event 99. Temat and Wiadomosc
' choose subject and body by event id, and the HTML bodies combine the cart procedure's output
' parameters with its result rows.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Threading
Imports System.Web
Imports System.Text

''' <summary>
''' Builds and sends notification mails. The mail's fields are Shared per thread: the constructor
''' overwrites the calling thread's fields, and Send, SendTo and the body builders read whatever
''' values were set last on their thread, not the values of a particular instance.
''' </summary>
Public Class Email
    Private Shared serwer As String = OperacjeXml.Odczytaj("serwer")
    Private Shared baza As String = OperacjeXml.Odczytaj("bazasklep")
    Private Shared uzytkownik As String = "<db-user>"
    Private Shared haslo As String = "<db-password>"
    Private Shared bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ''' <summary>
    ''' ThreadStatic gives each thread its own copy of these fields. The initializers shown take
    ''' effect only on the thread that initializes the class, so on any other thread the fields
    ''' start as Nothing or 0 until the constructor assigns them. This is why WyslijMaila rebuilds
    ''' an Email inside the new thread.
    ''' </summary>
    <ThreadStatic()> Private Shared idSesjiU As String = ""
    <ThreadStatic()> Private Shared idZdarzeniaU As Decimal = 0
    <ThreadStatic()> Private Shared userU As String = ""
    <ThreadStatic()> Private Shared czasU As String = ""
    <ThreadStatic()> Private Shared sessionCzyCenyU As String = "NIE"
    <ThreadStatic()> Private Shared czyPokazywacRabatU As String = "NIE"
    <ThreadStatic()> Private Shared nrZamU As String = ""
    <ThreadStatic()> Private Shared wyslijDoU As String = ""
    ''' <summary>
    ''' Writes every argument into the calling thread's fields, so the most recent construction on a
    ''' thread decides what the next Send, SendTo or body builder on that thread uses. The instance
    ''' itself stores nothing. If nrZam is left empty, ZawartoscKoszyka omits the order-number line.
    ''' wyslijDoU keeps its value from the last event 99 body built on this thread.
    ''' </summary>
    Public Sub New(ByVal idSesji As String, ByVal idZdarzenia As Decimal, ByVal user As String, ByVal czas As String, ByVal sessionCzyCeny As String, ByVal czyPokazywacRabat As String, Optional ByVal nrZam As String = "")
        idSesjiU = idSesji
        idZdarzeniaU = idZdarzenia
        userU = user
        czasU = czas
        sessionCzyCenyU = sessionCzyCeny
        czyPokazywacRabatU = czyPokazywacRabat
        nrZamU = nrZam
    End Sub
    ''' <summary>
    ''' Chooses the body by idZdarzeniaU. Ids 1 to 6 and 9 share one plain-text layout and differ
    ''' only in the first sentence. Ids 7 and 99 return HTML cart summaries, 8 returns account
    ''' details, and any other id yields an empty string. The branches for 7, 8 and 99 query the
    ''' database, so building the body can throw.
    ''' </summary>
    Private Shared Function Wiadomosc() As String
        Dim tekst As String = ""
        Select Case idZdarzeniaU
            Case 1
                tekst = "Użytkownik " & userU & " zalogował się do systemu" & vbCrLf & vbCrLf
                tekst = tekst & "Identyfikator sesji: " & idSesjiU & vbCrLf
                tekst = tekst & "Data i godzina: " & czasU & vbCrLf & vbCrLf
                tekst = tekst & "-----" & vbCrLf
                ' The footer ends every plain-text body and names GlobalMod.Param(22), the same
                ' value that starts each subject in Temat and is the sender's display name in Send
                ' and SendTo.
                tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
            Case 2
                tekst = "Użytkownik " & userU & " wylogował się z systemu" & vbCrLf & vbCrLf
                tekst = tekst & "Identyfikator sesji: " & idSesjiU & vbCrLf
                tekst = tekst & "Data i godzina: " & czasU & vbCrLf & vbCrLf
                tekst = tekst & "-----" & vbCrLf
                tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
            Case 3
                tekst = "Użytkownik " & userU & " otworzył nowy koszyk" & vbCrLf & vbCrLf
                tekst = tekst & "Identyfikator sesji: " & idSesjiU & vbCrLf
                tekst = tekst & "Data i godzina: " & czasU & vbCrLf & vbCrLf
                tekst = tekst & "-----" & vbCrLf
                tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
            Case 4
                tekst = "Użytkownik " & userU & " opróżnił koszyk" & vbCrLf & vbCrLf
                tekst = tekst & "Identyfikator sesji: " & idSesjiU & vbCrLf
                tekst = tekst & "Data i godzina: " & czasU & vbCrLf & vbCrLf
                tekst = tekst & "-----" & vbCrLf
                tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
            Case 5
                tekst = "Użytkownik " & userU & " wprowadził dane klienta" & vbCrLf & vbCrLf
                tekst = tekst & "Identyfikator sesji: " & idSesjiU & vbCrLf
                tekst = tekst & "Data i godzina: " & czasU & vbCrLf & vbCrLf
                tekst = tekst & "-----" & vbCrLf
                tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
            Case 6
                tekst = "Użytkownik " & userU & " zatwierdził swój koszyk" & vbCrLf & vbCrLf
                tekst = tekst & "Identyfikator sesji: " & idSesjiU & vbCrLf
                tekst = tekst & "Data i godzina: " & czasU & vbCrLf & vbCrLf
                tekst = tekst & "-----" & vbCrLf
                tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
            Case 7
                ' Event 7 takes its price and discount switches from the values the caller passed
                ' to the constructor.
                tekst = ZawartoscKoszyka()
            Case 8
                tekst = DaneKonta()
            Case 9
                tekst = "Użytkownik " & userU & " powrócił do sklepu" & vbCrLf & vbCrLf
                tekst = tekst & "Identyfikator sesji: " & idSesjiU & vbCrLf
                tekst = tekst & "Data i godzina: " & czasU & vbCrLf & vbCrLf
                tekst = tekst & "-----" & vbCrLf
                tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
            Case 99
                ' Event 99 takes its price and discount switches from the cart procedure, and
                ' while building the body it also sets wyslijDoU, which SendTo needs.
                tekst = ZawartoscKoszyka2()
            Case Else

        End Select
        Return tekst
    End Function
    ''' <summary>
    ''' Returns the subject for each event id that Wiadomosc handles, as GlobalMod.Param(22)
    ''' followed by a fixed description. An unknown id gives an empty subject.
    ''' </summary>
    Private Shared Function Temat() As String
        Dim tekst As String = ""
        Select Case idZdarzeniaU
            Case 1
                tekst = GlobalMod.Param(22) & " - informacja o logowaniu użytkownika"
            Case 2
                tekst = GlobalMod.Param(22) & " - informacja o wylogowaniu użytkownika"
            Case 3
                tekst = GlobalMod.Param(22) & " - informacja o otwarciu koszyka"
            Case 4
                tekst = GlobalMod.Param(22) & " - informacja o opróżnieniu koszyka"
            Case 5
                tekst = GlobalMod.Param(22) & " - informacja o wprowadzeniu danych klienta"
            Case 6
                tekst = GlobalMod.Param(22) & " - informacja o zatwierdzeniu koszyka"
            Case 7
                tekst = GlobalMod.Param(22) & " - informacja o autoryzacji zamówienia"
            Case 8
                tekst = GlobalMod.Param(22) & " - informacja o założeniu konta użytkownika"
            Case 9
                tekst = GlobalMod.Param(22) & " - informacja o powrocie do sklepu"
            Case 99
                tekst = GlobalMod.Param(22) & " - informacja o złożonym zamówieniu"
            Case Else

        End Select
        Return tekst
    End Function
    Private Shared Function ZawartoscKoszyka() As String
        Dim tekst As String = ""
        Dim tmp As String = ""
        Dim mySqlConn As SqlConnection = GlobalMod.Conn
        ' Every parameter declared below must be accepted by the procedure under the same name.
        ' ZawartoscKoszyka2 calls the procedure with the same set.
        Dim mySqlCmd As New SqlCommand("SH_SelectPozycjeKoszykaMail", mySqlConn)
        mySqlCmd.CommandType = CommandType.StoredProcedure
        ' parametry zapytania: 
        Dim paramBazamag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazamag.Value = bazamag
        mySqlCmd.Parameters.Add(paramBazamag)

        Dim paramIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramIdSesji.Value = idSesjiU
        mySqlCmd.Parameters.Add(paramIdSesji)

        ' Decimal outputs have precision 14 and scale 2, so amounts arrive with two decimal
        ' places. @rabat_kontr below uses precision 12.
        Dim paramRazemNettoBezRabatu As New SqlParameter("@razem_netto_bez_rabatu", SqlDbType.Decimal, 14)
        paramRazemNettoBezRabatu.Scale = 2
        paramRazemNettoBezRabatu.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRazemNettoBezRabatu)

        Dim paramRazemBruttoBezRabatu As New SqlParameter("@razem_brutto_bez_rabatu", SqlDbType.Decimal, 14)
        paramRazemBruttoBezRabatu.Scale = 2
        paramRazemBruttoBezRabatu.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRazemBruttoBezRabatu)

        Dim paramRabatBrutto As New SqlParameter("@rabat_brutto", SqlDbType.Decimal, 14)
        paramRabatBrutto.Scale = 2
        paramRabatBrutto.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRabatBrutto)

        Dim paramDoZaplaty As New SqlParameter("@do_zaplaty", SqlDbType.Decimal, 14)
        paramDoZaplaty.Scale = 2
        paramDoZaplaty.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramDoZaplaty)

        Dim paramRazemVatBezRabatu As New SqlParameter("@razem_vat_bez_rabatu", SqlDbType.Decimal, 14)
        paramRazemVatBezRabatu.Scale = 2
        paramRazemVatBezRabatu.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRazemVatBezRabatu)

        ' The creation time is later placed into the opening sentence through its default string
        ' conversion.
        Dim paramDataUtworzenia As New SqlParameter("@data_utworzenia", SqlDbType.DateTime)
        paramDataUtworzenia.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramDataUtworzenia)

        Dim paramKosztyDostawy As New SqlParameter("@koszty_dostawy", SqlDbType.Decimal, 14)
        paramKosztyDostawy.Scale = 2
        paramKosztyDostawy.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramKosztyDostawy)

        Dim paramNazwaSposobuDostawy As New SqlParameter("@nazwa_sposobu_dostawy", SqlDbType.VarChar, 50)
        paramNazwaSposobuDostawy.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramNazwaSposobuDostawy)

        Dim paramFaktura As New SqlParameter("@czy_faktura", SqlDbType.Char, 3)
        paramFaktura.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramFaktura)

        Dim paramCzyCzesciowo As New SqlParameter("@czy_czesciowo", SqlDbType.Char, 3)
        paramCzyCzesciowo.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramCzyCzesciowo)

        ' The recipient address is returned here too, but only ZawartoscKoszyka2 uses it.
        Dim paramEmailWys As New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        paramEmailWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramEmailWys)

        Dim paramUwagi As New SqlParameter("@uwagi", SqlDbType.VarChar, 100)
        paramUwagi.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramUwagi)

        Dim paramOsobaWys As New SqlParameter("@osoba_wys", SqlDbType.VarChar, 50)
        paramOsobaWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramOsobaWys)

        Dim paramFirmaWys As New SqlParameter("@firma_wys", SqlDbType.VarChar, 50)
        paramFirmaWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramFirmaWys)

        Dim paramKodPoczWys As New SqlParameter("@kod_pocz_wys", SqlDbType.VarChar, 20)
        paramKodPoczWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramKodPoczWys)

        Dim paramMiastoWys As New SqlParameter("@miasto_wys", SqlDbType.VarChar, 50)
        paramMiastoWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramMiastoWys)

        Dim paramAdresWys As New SqlParameter("@adres_wys", SqlDbType.VarChar, 50)
        paramAdresWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramAdresWys)

        Dim paramUzytkownik As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 100)
        paramUzytkownik.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramUzytkownik)

        Dim paramCzyCeny As New SqlParameter("@czy_ceny", SqlDbType.Char, 3)
        paramCzyCeny.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramCzyCeny)

        Dim czyPokazywacRabat As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.Char, 3)
        czyPokazywacRabat.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(czyPokazywacRabat)

        Dim paramCzyRabatDlaArt As New SqlParameter("@czy_rabat_dla_art", SqlDbType.Char, 3)
        paramCzyRabatDlaArt.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramCzyRabatDlaArt)

        Dim paramRabatKontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        paramRabatKontr.Scale = 2
        paramRabatKontr.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRabatKontr)
        ' definicje adapter-a i dataset-u: 
        Dim mySqlDataAdapt As New SqlDataAdapter()
        mySqlDataAdapt.SelectCommand = mySqlCmd
        Dim ds As New System.Data.DataTable
        ' Output parameter values are set only after the result set has been read to the end,
        ' which Fill does, so they are read after this block. Any error is rethrown once the
        ' Finally has closed the connection.
        Try
            mySqlConn.Open()
            mySqlDataAdapt.Fill(ds)
        Catch ex As Exception
            Throw
        Finally
            mySqlDataAdapt.Dispose()
            If mySqlConn.State = ConnectionState.Open Then
                mySqlConn.Close()
            End If
        End Try
        Dim css As String
        ' Per-article discount mode adds a Rabat % column only when all three hold:
        ' GlobalMod.Param(75) is TAK, @czy_rabat_dla_art is TAK, and the gross discount is not
        ' zero. The same test is repeated for each row and for the totals, so the header, cells
        ' and summary stay consistent.
        If GlobalMod.Param(75) = "TAK" And paramCzyRabatDlaArt.Value = "TAK" And paramRabatBrutto.Value <> 0 Then
            css = "<td>Rabat %</td>"
        Else
            css = ""
        End If
        ' The row count of this table sets how many extra columns follow the item name. With 0
        ' rows there are none, with 1 row there is one (POLE_1), and with 2 or more rows there are
        ' two (POLE_1 and POLE_2). Header labels come from column 3 of the first one or two rows.
        ' For example, with three list rows the header uses rows 0 and 1, and row 2 is ignored.
        Dim dt As DataTable = OdczytPolListy()
        ' The user name and order number are HTML-encoded. The creation date is inserted in its
        ' default string form.
        tekst = "<html><body>W dniu " & paramDataUtworzenia.Value & " użytkownik " & HttpUtility.HtmlEncode(userU) & " autoryzował poniższe zamówienie.<br/><br/>"
        If nrZamU <> "" Then
            tekst &= "Numer zamówienia: " & HttpUtility.HtmlEncode(nrZamU) & "<br /><br />"
        End If
        tekst &= "<table>"
        Dim r As DataRow
        ' Without prices, the table has the item name, the optional list columns, quantity and
        ' unit. With prices, gross price, gross value and the optional discount column follow.
        If sessionCzyCenyU = "NIE" Then
            If dt.Rows.Count = 0 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td></tr>"
            ElseIf dt.Rows.Count = 1 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td></tr>"
            Else
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>" & dt.Rows(1).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td></tr>"
            End If
        Else
            If dt.Rows.Count = 0 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & css & "</tr>"
            ElseIf dt.Rows.Count = 1 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & css & "</tr>"
            Else
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>" & dt.Rows(1).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & css & "</tr>"
            End If
        End If
        ' Each cart row must supply NAZWA, ILOSC and JM, plus POLE_1, POLE_2, CENA_BRUTTO,
        ' WARTOSC_BRUTTO and RABAT_PROC whenever the matching column is shown. DataRow.Item raises
        ' an ArgumentException for a column the result set lacks.
        For Each r In ds.Rows
            tekst &= "<tr><td>" & r.Item("NAZWA").ToString & "</td>"
            ' Extra cells are written for one list row, or two cells for two or more rows, matching
            ' the header built above.
            If dt.Rows.Count = 1 Then
                tekst &= "<td>" & r.Item("POLE_1").ToString & "</td>"
            ElseIf dt.Rows.Count >= 2 Then
                tekst &= "<td>" & r.Item("POLE_1").ToString & "</td><td>" & r.Item("POLE_2").ToString & "</td>"
            End If
            tekst &= "<td>" & r.Item("ILOSC").ToString & "</td>"
            tekst &= "<td>" & r.Item("JM").ToString & "</td>"
            If sessionCzyCenyU <> "NIE" Then
                tekst &= "<td>" & r.Item("CENA_BRUTTO").ToString & "</td>"
                tekst &= "<td>" & r.Item("WARTOSC_BRUTTO").ToString & "</td>"
                If GlobalMod.Param(75) = "TAK" And paramCzyRabatDlaArt.Value = "TAK" And paramRabatBrutto.Value <> 0 Then
                    tekst &= "<td>" & r.Item("RABAT_PROC").ToString & "</td>"
                End If
            End If

            tekst &= "</tr>"
        Next
        ' A separator closes the item table before the totals section.
        tekst &= "</table>-----<br/>"

        ' A null customer discount percentage counts as 0. Later this selects the plain "Rabat:"
        ' line instead of the one with a percentage.
        Dim rabatKontrhn As Decimal
        If IsDBNull(paramRabatKontr.Value) Then
            rabatKontrhn = 0
        Else
            rabatKontrhn = paramRabatKontr.Value
        End If
        ' Totals are printed only when prices are shown. The net, VAT and gross lines use the
        ' three ..._bez_rabatu outputs, and any discount is printed on a separate line.
        If sessionCzyCenyU = "NIE" Then
        Else
            tekst &= "Wartość netto zamówienia: " & paramRazemNettoBezRabatu.Value & "zł.<br/>"
            tekst &= "Wartość VAT zamówienia: " & paramRazemVatBezRabatu.Value & "zł.<br/>"
            tekst &= "Wartość brutto zamówienia: " & paramRazemBruttoBezRabatu.Value & "zł.<br/>"
            ' In per-article mode, the discount line shows only the amount. Otherwise it appears
            ' when the discount is not zero and czyPokazywacRabatU is TAK. If @rabat_kontr is
            ' above 0, for example 5, the line reads Rabat(percent%): amountzł.; if it is 0 or
            ' null, it reads Rabat: amountzł.
            If GlobalMod.Param(75) = "TAK" And paramCzyRabatDlaArt.Value = "TAK" And paramRabatBrutto.Value <> 0 Then
                tekst &= "Rabat: " & paramRabatBrutto.Value & "zł.<br/>"
            ElseIf paramRabatBrutto.Value <> 0 And czyPokazywacRabatU = "TAK" Then
                If (rabatKontrhn > 0) Then
                    tekst &= "Rabat(" & paramRabatKontr.Value & "%): " & paramRabatBrutto.Value & "zł.<br/>"
                Else
                    tekst &= "Rabat: " & paramRabatBrutto.Value & "zł.<br/>"
                End If
            End If
            ' The delivery cost and the amount due appear only when the delivery cost is above 0.
            ' With zero delivery cost, the totals end at the gross value and any discount.
            If paramKosztyDostawy.Value > 0 Then
                tekst &= "Koszt dostawy: " & paramKosztyDostawy.Value & "zł.<br/>"
                tekst &= "Razem do zapłaty: " & paramDoZaplaty.Value & "zł.<br/>"
            End If
            tekst &= "<br/>"
        End If
        ' The invoice and partial-delivery flags print TAK only for an exact TAK. Null or any
        ' other value prints NIE.
        tekst &= "Sposób realizacji zamówienia: <br/>"
        If IsDBNull(paramFaktura.Value) Then
            tekst &= "Czy faktura: NIE <br/>"
        Else
            If paramFaktura.Value = "TAK" Then
                tekst &= "Czy faktura: TAK <br/> "
            Else
                tekst &= "Czy faktura: NIE <br/> "
            End If
        End If
        If IsDBNull(paramCzyCzesciowo.Value) Then
            tekst &= "Czy realizacja częściowa: NIE <br/>"
        Else
            If paramCzyCzesciowo.Value = "TAK" Then
                tekst &= "Czy realizacja częściowa: TAK <br/>"
            Else
                tekst &= "Czy realizacja częściowa: NIE <br/>"
            End If
        End If
        ' The delivery method and remarks are left out when null, and only the remarks are
        ' HTML-encoded.
        If IsDBNull(paramNazwaSposobuDostawy.Value) Then
        Else
            tekst &= "Sposób dostawy: " & paramNazwaSposobuDostawy.Value & "<br/>"
        End If

        If IsDBNull(paramUwagi.Value) Then
        Else
            tekst &= "Uwagi: " & HttpUtility.HtmlEncode(paramUwagi.Value.ToString) & "<br/>"
        End If

        ' DBNull.ToString returns an empty string, so a null shipping field counts as blank here
        ' and in the checks below. The heading appears when at least one field has non-space text.
        If paramOsobaWys.Value.ToString.Trim <> "" Or paramFirmaWys.Value.ToString.Trim <> "" Or paramKodPoczWys.Value.ToString.Trim <> "" Or _
            paramMiastoWys.Value.ToString.Trim <> "" Or paramAdresWys.Value.ToString.Trim <> "" Then
            tekst &= "<br/>Dane wysyłkowe: <br/>"
        End If

        If paramOsobaWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramOsobaWys.Value.ToString) & "<br/>"
        End If

        If paramFirmaWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramFirmaWys.Value.ToString) & "<br/>"
        End If

        ' The postal code ends with a space rather than a line break, so the city follows on the
        ' same line. The street address then goes on its own line.
        If paramKodPoczWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramKodPoczWys.Value.ToString) & " "
        End If

        If paramMiastoWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramMiastoWys.Value.ToString) & "<br/>"
        End If

        If paramAdresWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramAdresWys.Value.ToString) & "<br/>"
        End If
        ' The session id and time close the event 7 body. ZawartoscKoszyka2 ends with the notice
        ' from OdczytajInformacje instead.
        tekst &= "<br/>Identyfikator sesji: " & HttpUtility.HtmlEncode(idSesjiU) & "<br/>"
        tekst &= "<br/>Data i godzina: " & czasU & "<br/>"
        tekst &= "----- <br />"
        tekst &= "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
        tekst &= "</body></html>"
        Return tekst
    End Function
    Private Shared Function ZawartoscKoszyka2() As String
        Dim tekst As String = ""
        Dim informacje As String = ""
        Dim tmp As String = ""
        Dim mySqlConn As SqlConnection = GlobalMod.Conn
        Dim mySqlDataAdapt As New SqlDataAdapter()
        Dim mySqlCmd As New SqlCommand("SH_SelectPozycjeKoszykaMail", mySqlConn)
        mySqlCmd.CommandType = CommandType.StoredProcedure
        ' parametry zapytania: 
        Dim paramBazamag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        paramBazamag.Value = bazamag
        mySqlCmd.Parameters.Add(paramBazamag)

        Dim paramIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramIdSesji.Value = idSesjiU
        mySqlCmd.Parameters.Add(paramIdSesji)

        Dim paramRazemNettoBezRabatu As New SqlParameter("@razem_netto_bez_rabatu", SqlDbType.Decimal, 14)
        paramRazemNettoBezRabatu.Scale = 2
        paramRazemNettoBezRabatu.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRazemNettoBezRabatu)

        Dim paramRazemBruttoBezRabatu As New SqlParameter("@razem_brutto_bez_rabatu", SqlDbType.Decimal, 14)
        paramRazemBruttoBezRabatu.Scale = 2
        paramRazemBruttoBezRabatu.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRazemBruttoBezRabatu)

        Dim paramRabatBrutto As New SqlParameter("@rabat_brutto", SqlDbType.Decimal, 14)
        paramRabatBrutto.Scale = 2
        paramRabatBrutto.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRabatBrutto)

        Dim paramDoZaplaty As New SqlParameter("@do_zaplaty", SqlDbType.Decimal, 14)
        paramDoZaplaty.Scale = 2
        paramDoZaplaty.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramDoZaplaty)

        Dim paramRazemVatBezRabatu As New SqlParameter("@razem_vat_bez_rabatu", SqlDbType.Decimal, 14)
        paramRazemVatBezRabatu.Scale = 2
        paramRazemVatBezRabatu.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRazemVatBezRabatu)

        Dim paramDataUtworzenia As New SqlParameter("@data_utworzenia", SqlDbType.DateTime)
        paramDataUtworzenia.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramDataUtworzenia)

        Dim paramKosztyDostawy As New SqlParameter("@koszty_dostawy", SqlDbType.Decimal, 14)
        paramKosztyDostawy.Scale = 2
        paramKosztyDostawy.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramKosztyDostawy)

        Dim paramNazwaSposobuDostawy As New SqlParameter("@nazwa_sposobu_dostawy", SqlDbType.VarChar, 50)
        paramNazwaSposobuDostawy.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramNazwaSposobuDostawy)

        Dim paramFaktura As New SqlParameter("@czy_faktura", SqlDbType.Char, 3)
        paramFaktura.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramFaktura)

        Dim paramCzyCzesciowo As New SqlParameter("@czy_czesciowo", SqlDbType.Char, 3)
        paramCzyCzesciowo.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramCzyCzesciowo)

        Dim paramEmailWys As New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        paramEmailWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramEmailWys)

        Dim paramUwagi As New SqlParameter("@uwagi", SqlDbType.VarChar, 100)
        paramUwagi.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramUwagi)

        Dim paramOsobaWys As New SqlParameter("@osoba_wys", SqlDbType.VarChar, 50)
        paramOsobaWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramOsobaWys)

        Dim paramFirmaWys As New SqlParameter("@firma_wys", SqlDbType.VarChar, 50)
        paramFirmaWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramFirmaWys)

        Dim paramKodPoczWys As New SqlParameter("@kod_pocz_wys", SqlDbType.VarChar, 20)
        paramKodPoczWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramKodPoczWys)

        Dim paramMiastoWys As New SqlParameter("@miasto_wys", SqlDbType.VarChar, 50)
        paramMiastoWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramMiastoWys)

        Dim paramAdresWys As New SqlParameter("@adres_wys", SqlDbType.VarChar, 50)
        paramAdresWys.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramAdresWys)

        Dim paramUzytkownik As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 100)
        paramUzytkownik.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramUzytkownik)

        Dim paramCzyCeny As New SqlParameter("@czy_ceny", SqlDbType.Char, 3)
        paramCzyCeny.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramCzyCeny)

        Dim czyPokazywacRabat As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.Char, 3)
        czyPokazywacRabat.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(czyPokazywacRabat)

        Dim paramCzyRabatDlaArt As New SqlParameter("@czy_rabat_dla_art", SqlDbType.Char, 3)
        paramCzyRabatDlaArt.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramCzyRabatDlaArt)

        Dim paramRabatKontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        paramRabatKontr.Scale = 2
        paramRabatKontr.Direction = ParameterDirection.Output
        mySqlCmd.Parameters.Add(paramRabatKontr)
        ' definicje adapter-a i dataset-u: 

        mySqlDataAdapt.SelectCommand = mySqlCmd
        ' Filled exactly as in ZawartoscKoszyka; output values are read only after Fill has
        ' consumed the result set.
        Dim ds As New System.Data.DataTable
        Try
            mySqlConn.Open()
            mySqlDataAdapt.Fill(ds)
        Catch ex As Exception
            Throw
        Finally
            mySqlDataAdapt.Dispose()
            If mySqlConn.State = ConnectionState.Open Then
                mySqlConn.Close()
            End If
        End Try
        ' SendTo adds the recipient only after Wiadomosc returns, so this assignment is what gives
        ' SendTo its address.
        wyslijDoU = paramEmailWys.Value
        Dim css As String
        If GlobalMod.Param(75) = "TAK" And paramCzyRabatDlaArt.Value = "TAK" And paramRabatBrutto.Value <> 0 Then
            css = "<td>Rabat %</td>"
        Else
            css = ""
        End If
        Dim dt As DataTable = OdczytPolListy()
        ' Unlike event 7, the user name shown here is the procedure's @uzytkownik, not the userU
        ' passed to the constructor.
        tekst = "<html><body> W dniu " & paramDataUtworzenia.Value & " użytkownik " & HttpUtility.HtmlEncode(paramUzytkownik.Value.ToString) & " złożył poniższe zamówienie. <br />"
        tekst &= "Numer zamówienia: " & HttpUtility.HtmlEncode(nrZamU) & "<br /><br />"
        tekst &= "<table>"
        Dim r As DataRow
        ' The price switch here is the procedure's @czy_ceny output, not sessionCzyCenyU.
        If paramCzyCeny.Value = "NIE" Then
            If dt.Rows.Count = 0 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td></tr>"
            ElseIf dt.Rows.Count = 1 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td></tr>"
            Else
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>" & dt.Rows(1).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td></tr>"
            End If
        Else
            If dt.Rows.Count = 0 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & css & "</tr>"
            ElseIf dt.Rows.Count = 1 Then
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & css & "</tr>"
            Else
                tekst &= "<tr><td>Nazwa towaru</td><td>" & dt.Rows(0).Item(3).ToString & "</td><td>" & dt.Rows(1).Item(3).ToString & "</td><td>Ilość</td><td>Jm.</td><td>Cena Brutto</td><td>Wart. Brutto</td>" & css & "</tr>"
            End If
        End If
        For Each r In ds.Rows
            tekst &= "<tr><td>" & r.Item("NAZWA").ToString & "</td>"
            If dt.Rows.Count = 1 Then
                tekst &= "<td>" & r.Item("POLE_1").ToString & "</td>"
            ElseIf dt.Rows.Count >= 2 Then
                tekst &= "<td>" & r.Item("POLE_1").ToString & "</td><td>" & r.Item("POLE_2").ToString & "</td>"
            End If
            tekst &= "<td>" & r.Item("ILOSC").ToString & "</td>"
            tekst &= "<td>" & r.Item("JM").ToString & "</td>"
            If paramCzyCeny.Value = "NIE" Then

            Else
                tekst &= "<td>" & r.Item("CENA_BRUTTO").ToString & "</td>"
                tekst &= "<td>" & r.Item("WARTOSC_BRUTTO").ToString & "</td>"
                If GlobalMod.Param(75) = "TAK" And paramCzyRabatDlaArt.Value = "TAK" And paramRabatBrutto.Value <> 0 Then
                    tekst &= "<td>" & r.Item("RABAT_PROC").ToString & "</td>"
                End If

            End If
            tekst &= "</tr>"
        Next
        ' The remaining sections mirror ZawartoscKoszyka, except that the switches come from the
        ' procedure outputs.
        tekst &= "</table>-----<br/>"

        Dim rabatKontrhn As Decimal

        If IsDBNull(paramRabatKontr.Value) Then
            rabatKontrhn = 0
        Else
            rabatKontrhn = paramRabatKontr.Value
        End If
        If paramCzyCeny.Value = "NIE" Then
        Else
            tekst &= "Wartość netto zamówienia: " & paramRazemNettoBezRabatu.Value & "zł.<br/>"
            tekst &= "Wartość VAT zamówienia: " & paramRazemVatBezRabatu.Value & "zł.<br/>"
            tekst &= "Wartość brutto zamówienia: " & paramRazemBruttoBezRabatu.Value & "zł.<br/>"
            If GlobalMod.Param(75) = "TAK" And paramCzyRabatDlaArt.Value = "TAK" And paramRabatBrutto.Value <> 0 Then
                tekst &= "Rabat: " & paramRabatBrutto.Value & "zł.<br/>"
            ElseIf paramRabatBrutto.Value <> 0 And czyPokazywacRabat.Value = "TAK" Then
                If (rabatKontrhn > 0) Then
                    tekst &= "Rabat(" & paramRabatKontr.Value & "%): " & paramRabatBrutto.Value & "zł.<br/>"
                Else
                    tekst &= "Rabat: " & paramRabatBrutto.Value & "zł.<br/>"
                End If
            End If
            If paramKosztyDostawy.Value > 0 Then
                tekst &= "Koszt dostawy: " & paramKosztyDostawy.Value & "zł.<br/>"
                tekst &= "Razem do zapłaty: " & paramDoZaplaty.Value & "zł.<br/>"
            End If
            tekst &= "<br/>"
        End If
        tekst &= "Sposób realizacji zamówienia: <br/>"
        If IsDBNull(paramFaktura.Value) Then
            tekst &= "Czy faktura: NIE <br/>"
        Else
            If paramFaktura.Value = "TAK" Then
                tekst &= "Czy faktura: TAK <br/> "
            Else
                tekst &= "Czy faktura: NIE <br/> "
            End If
        End If
        If IsDBNull(paramCzyCzesciowo.Value) Then
            tekst &= "Czy realizacja częściowa: NIE <br/>"
        Else
            If paramCzyCzesciowo.Value = "TAK" Then
                tekst &= "Czy realizacja częściowa: TAK <br/>"
            Else
                tekst &= "Czy realizacja częściowa: NIE <br/>"
            End If
        End If
        If IsDBNull(paramNazwaSposobuDostawy.Value) Then
        Else
            tekst &= "Sposób dostawy: " & paramNazwaSposobuDostawy.Value & "<br/>"
        End If
        If IsDBNull(paramUwagi.Value) Then
        Else
            tekst &= "Uwagi: " & HttpUtility.HtmlEncode(paramUwagi.Value.ToString) & "<br/>"
        End If
        If paramOsobaWys.Value.ToString.Trim <> "" Or paramFirmaWys.Value.ToString.Trim <> "" Or paramKodPoczWys.Value.ToString.Trim <> "" Or _
            paramMiastoWys.Value.ToString.Trim <> "" Or paramAdresWys.Value.ToString.Trim <> "" Then
            tekst &= "<br/>Dane wysyłkowe: <br/>"
        End If
        If paramOsobaWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramOsobaWys.Value.ToString) & "<br/>"
        End If
        If paramFirmaWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramFirmaWys.Value.ToString) & "<br/>"
        End If

        If paramKodPoczWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramKodPoczWys.Value.ToString) & " "
        End If

        If paramMiastoWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramMiastoWys.Value.ToString) & "<br/>"
        End If

        If paramAdresWys.Value.ToString.Trim <> "" Then
            tekst &= HttpUtility.HtmlEncode(paramAdresWys.Value.ToString) & "<br/>"
        End If

        ' Notice 3 is appended between separators only when it is not empty. When the procedure
        ' returns no rows, OdczytajInformacje gives an empty string and this block is skipped.
        informacje = OdczytajInformacje(3)

        If informacje <> "" Then
            tekst &= "----- <br />" & informacje & "<br/>"
        End If

        ' Every event 99 body ends with the same automatic-message footer as the plain-text
        ' bodies.
        tekst &= "----- <br />"
        tekst &= "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
        tekst &= "</body></html>"
        Return tekst
    End Function
    ''' <summary>
    ''' Reads one value by id through SH_SelectParametr. Any execution error, or a null result,
    ''' gives an empty string, so a caller cannot tell a missing value from a failure.
    ''' </summary>
    Private Shared Function OdczytParametru(ByVal parametr As Integer) As String
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim addCommand As New SqlCommand("SH_SelectParametr", connect)
        addCommand.CommandType = CommandType.StoredProcedure
        Dim NewParam As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        NewParam.Value = parametr
        addCommand.Parameters.Add(NewParam)
        Dim NewParam2 As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        NewParam2.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParam2)
        Try
            connect.Open()
            addCommand.ExecuteNonQuery()
        Catch e As Exception
            Return ""
        Finally
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If
        End Try
        If IsDBNull(NewParam2.Value) Then
            Return ""
        Else
            Return NewParam2.Value
        End If

    End Function
    ''' <summary>
    ''' Reads the recipient configured for the current thread's event id through
    ''' SH_SelectEmailZdarzenia. Errors and null both give an empty string, and Send then skips the
    ''' message without logging anything.
    ''' </summary>
    Private Shared Function OdczytajEmailDlaZdarzenia() As String
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim addCommand As New SqlCommand("SH_SelectEmailZdarzenia", connect)
        addCommand.CommandType = CommandType.StoredProcedure
        Dim NewParam As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 9)
        NewParam.Value = idZdarzeniaU
        addCommand.Parameters.Add(NewParam)
        Dim NewParam2 As New SqlParameter("@adres_email", SqlDbType.VarChar, 100)
        NewParam2.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParam2)
        Try
            connect.Open()
            addCommand.ExecuteNonQuery()
        Catch e As Exception
            Return ""
        Finally
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If
        End Try
        If IsDBNull(NewParam2.Value) Then
            Return ""
        Else
            Return NewParam2.Value
        End If

    End Function
    ''' <summary>
    ''' Builds the plain-text body for event 8 from DaneMail for the current session. Items 1, 0 and
    ''' 2 are printed by position as first name, surname and login. The company and NIP lines appear
    ''' only when items 4 and 5 are non-empty, and a null output counts as empty because
    ''' DBNull.ToString is empty. Item 3 is not used.
    ''' </summary>
    Private Shared Function DaneKonta() As String
        Dim Daneuzytkownik As ArrayList = DaneMail(idSesjiU)
        Dim tekst As String = "System obsługi transakcji internetowych automatycznie założył konto." & vbCrLf & vbCrLf
        tekst = tekst & "Imię: " & Daneuzytkownik.Item(1).ToString & vbCrLf
        tekst = tekst & "Nazwisko: " & Daneuzytkownik.Item(0).ToString & vbCrLf
        tekst = tekst & "Login: " & Daneuzytkownik.Item(2).ToString & vbCrLf
        If Daneuzytkownik.Item(4).ToString.Length > 0 Then
            tekst = tekst & "Konto założono dla: " & Daneuzytkownik.Item(4) & vbCrLf
        End If
        If Daneuzytkownik.Item(5).ToString.Length > 0 Then
            tekst = tekst & "NIP: " & Daneuzytkownik.Item(5) & vbCrLf
        End If
        tekst = tekst & "-----" & vbCrLf
        tekst = tekst & "Ta wiadomość została wygenerowana automatycznie przez system " & GlobalMod.Param(22) & ". Nie odpowiadaj na nią."
        Return tekst
    End Function
    Private Shared Function DaneMail(ByVal idsesji As String) As ArrayList
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim result As New ArrayList()
        Dim addCommand As New SqlCommand("SH_SelectUserMail", connect)
        addCommand.CommandType = CommandType.StoredProcedure

        Dim Param As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        Param.Value = idsesji
        addCommand.Parameters.Add(Param)

        Dim NewParamNazwisko As New SqlParameter("@nazwisko_u", SqlDbType.VarChar, 50)
        NewParamNazwisko.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParamNazwisko)

        Dim NewParamImie As New SqlParameter("@imie_u", SqlDbType.VarChar, 30)
        NewParamImie.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParamImie)

        Dim NewParamLogin As New SqlParameter("@login", SqlDbType.VarChar, 50)
        NewParamLogin.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParamLogin)

        Dim NewParam As New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        NewParam.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParam)

        Dim NewParamNazwaFirmy As New SqlParameter("@nazwa_firmy", SqlDbType.VarChar, 200)
        NewParamNazwaFirmy.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParamNazwaFirmy)

        Dim NewParamKod As New SqlParameter("@nip", SqlDbType.VarChar, 30)
        NewParamKod.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParamKod)


        ' There is no Catch here. A database error still propagates after the Finally has closed
        ' the connection and added the unset values, so a caller never receives a partial list.
        Try
            connect.Open()
            addCommand.ExecuteNonQuery()
        Finally
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If

            result.Add(NewParamNazwisko.Value)
            result.Add(NewParamImie.Value)
            result.Add(NewParamLogin.Value)
            result.Add(NewParam.Value)
            result.Add(NewParamNazwaFirmy.Value)
            result.Add(NewParamKod.Value)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Starts Send on a new lowest-priority thread and returns at once. The new thread gets the
    ''' calling thread's values as they are now. Errors only go to ErrorLog and are never thrown to
    ''' the caller.
    ''' </summary>
    Public Shared Sub WyslijMaila()
        ' Copies the current thread's values into locals because the new thread has its own
        ' thread-static fields. The lambda captures these locals.
        Dim idSesji As String = idSesjiU, idZdarzenia As Decimal = idZdarzeniaU, user As String = userU, czas As String = czasU
        Dim sessionCzyCeny As String = sessionCzyCenyU, czyPokazywacRabat As String = czyPokazywacRabatU, nrZam As String = nrZamU
        Dim start As ThreadStart = New ThreadStart(Sub()
                                                       ' Re-running the constructor on the new thread fills
                                                       ' that thread's fields, so Send there sees the same
                                                       ' event. The instance is needed only for this side
                                                       ' effect.
                                                       Dim mail As New Email(idSesji, idZdarzenia, user, czas, sessionCzyCeny, czyPokazywacRabat, nrZam)
                                                       Send()
                                                   End Sub)
        Dim thread As System.Threading.Thread = New System.Threading.Thread(start)
        thread.Priority = ThreadPriority.Lowest
        thread.Start()
    End Sub
    ''' <summary>
    ''' Sends synchronously on the calling thread through SendTo, using whatever this thread's
    ''' fields hold. The constructor must already have run on this thread.
    ''' </summary>
    Public Shared Sub WyslijMailaTeraz()

        SendTo()
    End Sub
    ''' <summary>
    ''' The recipient is the event's configured address, looked up before the Try. Lookup failures
    ''' are handled inside OdczytajEmailDlaZdarzenia and come back as an empty string.
    ''' </summary>
    Private Shared Sub Send()
        Dim Msg As New MailMessage()
        Dim MailClient As New SmtpClient()
        Dim myCredential As New Net.NetworkCredential()
        Dim nadAdres As String = OdczytajEmailDlaZdarzenia().Trim

        Try
            ' An empty address means no message is built or sent, and nothing is logged.
            If nadAdres <> "" Then
                Msg.From = New MailAddress(GlobalMod.Param(6), GlobalMod.Param(22))
                Msg.BodyEncoding = Encoding.GetEncoding("utf-8")
                Msg.To.Add(New MailAddress(nadAdres))
                ' Only event 7 is marked as HTML; every other body goes out as plain text.
                If idZdarzeniaU = 7 Then
                    Msg.IsBodyHtml = True
                Else
                    Msg.IsBodyHtml = False
                End If

                Msg.SubjectEncoding = Encoding.GetEncoding("utf-8")
                ' The subject and body are built on this thread, so they read the same
                ' thread-static values that chose the recipient.
                Msg.Subject = Temat()
                Msg.Body = Wiadomosc()
                ' When GlobalMod.Param(27) is TAK, the client logs in with GlobalMod.Param(25) and
                ' GlobalMod.Param(26); otherwise no credentials are set. In both branches, host,
                ' port and SSL come from parameters 7, 28 and 74. A non-numeric port makes CInt
                ' throw, and the Catch logs the error.
                If GlobalMod.Param(27) = "TAK" Then
                    myCredential.UserName = GlobalMod.Param(25)
                    myCredential.Password = GlobalMod.Param(26)
                    MailClient.UseDefaultCredentials = False
                    MailClient.Credentials = myCredential
                    MailClient.Host = GlobalMod.Param(7)
                    MailClient.Port = CInt(GlobalMod.Param(28))
                    MailClient.EnableSsl = CType(IIf(GlobalMod.Param(74) = "TAK", True, False), Boolean)
                    MailClient.DeliveryMethod = SmtpDeliveryMethod.Network
                    MailClient.Send(Msg)
                Else
                    MailClient.Host = GlobalMod.Param(7)
                    MailClient.Port = CInt(GlobalMod.Param(28))
                    MailClient.EnableSsl = CType(IIf(GlobalMod.Param(74) = "TAK", True, False), Boolean)
                    MailClient.DeliveryMethod = SmtpDeliveryMethod.Network
                    MailClient.Send(Msg)
                    ' OdczytIdKoszyka resolves the cart id from idSesjiU before the delete. If no
                    ' cart is found, 0 is passed to the delete procedure.
                    OproznijKoszyk(OdczytIdKoszyka())
                End If
            End If
        Catch ex As Exception
            ErrorLog(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Always sends HTML, and takes the recipient from wyslijDoU, which only an event 99 body sets.
    ''' </summary>
    Private Shared Sub SendTo()
        Dim Msg As New MailMessage()
        Dim MailClient As New SmtpClient()
        Dim myCredential As New Net.NetworkCredential()
        Try
            Msg.From = New MailAddress(GlobalMod.Param(6), GlobalMod.Param(22))
            Msg.BodyEncoding = Encoding.GetEncoding("utf-8")
            Msg.IsBodyHtml = True

            Msg.SubjectEncoding = Encoding.GetEncoding("utf-8")
            Msg.Subject = Temat()
            ' Wiadomosc must run before To.Add, because for event 99 it is what fills wyslijDoU.
            ' For other events, wyslijDoU holds an address from an earlier event 99 body on this
            ' thread, or nothing. An empty or missing address makes MailAddress throw, and the
            ' error is logged.
            Msg.Body = Wiadomosc()
            Msg.To.Add(New MailAddress(wyslijDoU))
            If GlobalMod.Param(27) = "TAK" Then
                myCredential.UserName = GlobalMod.Param(25)
                myCredential.Password = GlobalMod.Param(26)
                MailClient.UseDefaultCredentials = False
                MailClient.Credentials = myCredential
                MailClient.Host = GlobalMod.Param(7)
                MailClient.Port = CInt(GlobalMod.Param(28))
                MailClient.EnableSsl = CType(IIf(GlobalMod.Param(74) = "TAK", True, False), Boolean)
                MailClient.DeliveryMethod = SmtpDeliveryMethod.Network
                MailClient.Send(Msg)
            Else
                MailClient.Host = GlobalMod.Param(7)
                MailClient.Port = CInt(GlobalMod.Param(28))
                MailClient.EnableSsl = CType(IIf(GlobalMod.Param(74) = "TAK", True, False), Boolean)
                MailClient.DeliveryMethod = SmtpDeliveryMethod.Network
                MailClient.Send(Msg)
                ' Same cart cleanup as in Send: the cart id is read for idSesjiU, then the cart is
                ' deleted.
                OproznijKoszyk(OdczytIdKoszyka())
            End If

        Catch ex As Exception
            ErrorLog(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the cart through SH_DeleteKoszyk. Any error is swallowed without logging, so a
    ''' failed delete leaves no trace.
    ''' </summary>
    Private Shared Sub OproznijKoszyk(ByVal idKoszyka As Decimal)
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim addCommand As New SqlCommand("SH_DeleteKoszyk", connect)
        addCommand.CommandType = CommandType.StoredProcedure
        Dim NewParam As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        NewParam.Value = idKoszyka
        addCommand.Parameters.Add(NewParam)
        Try
            connect.Open()
            addCommand.ExecuteNonQuery()
        Catch e As Exception

        Finally
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the cart id for the current thread's session and returns 0 for a null result.
    ''' Errors are not caught here and reach the caller's handler, which is the Catch in Send or
    ''' SendTo.
    ''' </summary>
    Private Shared Function OdczytIdKoszyka() As Decimal
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim mySqlDataAdapt As New SqlDataAdapter()
        Dim addCommand As New SqlCommand("SH_SelectIdKoszyka", connect)
        addCommand.CommandType = CommandType.StoredProcedure

        Dim paramIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramIdSesji.Value = idSesjiU
        addCommand.Parameters.Add(paramIdSesji)

        Dim NewParam As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        NewParam.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(NewParam)
        Try
            connect.Open()
            addCommand.ExecuteNonQuery()
        Finally
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If
        End Try
        If IsDBNull(NewParam.Value) Then
            Return 0
        Else
            Return NewParam.Value
        End If
    End Function
    Private Shared Function OdczytajEmail(ByVal idSesji As String) As String
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim addCommand As New SqlCommand("SH_SelectMailFromKoszyk", connect)
        addCommand.CommandType = CommandType.StoredProcedure
        Dim paramIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramIdSesji.Value = idSesji
        addCommand.Parameters.Add(paramIdSesji)
        Dim paramEmail As New SqlParameter("@email_wys", SqlDbType.VarChar, 50)
        paramEmail.Direction = ParameterDirection.Output
        addCommand.Parameters.Add(paramEmail)
        Try
            connect.Open()
            addCommand.ExecuteNonQuery()
        Finally
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If
        End Try
        Return paramEmail.Value
    End Function
    ''' <summary>
    ''' Appends an entry to App_Data/log.txt. Every failure here is ignored, so logging never raises
    ''' an error of its own. The path is resolved without needing a current HTTP request.
    ''' </summary>
    Private Shared Sub ErrorLog(ByVal blad As String)
        Try
            Dim plik As String = ""
            ' Each entry holds the version from Wersja, the current time, the message and a
            ' separator line. WriteLine adds one more line break after the block.
            plik = "Wersja aplikacji: " & Wersja & vbNewLine
            plik = plik & "Data: " & Date.Now & vbNewLine
            plik = plik & "Blad: " & vbNewLine & blad & vbNewLine
            plik = plik & " -------------------------- " & vbNewLine
            Dim st As IO.StreamWriter
            ' If App_Data does not exist, AppendText throws and the outer Catch drops the entry.
            Dim s As String = AppDomain.CurrentDomain.BaseDirectory & "App_Data\log.txt"
            st = IO.File.AppendText(s)
            ' The inner Finally closes the writer even when the write fails.
            Try
                st.WriteLine(plik)
            Finally
                st.Close()
            End Try
        Catch
            'nic nie rób
        End Try
    End Sub
    ''' <summary>
    ''' Returns every row of SH_SelectPolaListyArtkulow. The cart builders use only the row count
    ''' and column 3 of the first two rows as extra column headers. Errors propagate to the caller.
    ''' </summary>
    Private Shared Function OdczytPolListy() As DataTable
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim addCommand As New SqlCommand("SH_SelectPolaListyArtkulow", connect)
        addCommand.CommandType = CommandType.StoredProcedure
        Dim mySqlDataAdapt As New SqlDataAdapter()
        mySqlDataAdapt.SelectCommand = addCommand
        Dim result As New DataTable()
        Try
            connect.Open()
            mySqlDataAdapt.Fill(result)
        Finally
            mySqlDataAdapt.Dispose()
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Reads the notice with the given id through RT_SelectKomunikaty and returns the first column
    ''' of its first row. Errors are not caught here.
    ''' </summary>
    Private Shared Function OdczytajInformacje(ByVal id_komunikatu As Decimal) As String
        Dim connect As SqlConnection = GlobalMod.Conn
        Dim mySqlDataAdapt As New SqlDataAdapter()
        Dim addCommand As New SqlCommand("RT_SelectKomunikaty", connect)
        addCommand.CommandType = CommandType.StoredProcedure
        mySqlDataAdapt.SelectCommand = addCommand
        Dim param As New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        param.Value = id_komunikatu
        addCommand.Parameters.Add(param)
        Dim result As New DataTable()
        Try
            connect.Open()
            mySqlDataAdapt.Fill(result)
        Finally
            mySqlDataAdapt.Dispose()
            If connect.State = ConnectionState.Open Then
                connect.Close()
            End If
        End Try

        ' No rows gives an empty string, which makes ZawartoscKoszyka2 leave out the notice block.
        If result Is Nothing OrElse result.Rows.Count = 0 Then
            Return ""
        Else
            Return result.Rows(0).Item(0)
        End If

    End Function
End Class
