' Code-behind for the shopping-cart page. It reads the cart's positions, recalculates totals,
' deletes positions or the whole cart, changes quantities and edits a free-text description per
' position, each through a stored procedure. Every data method follows the same pattern: take a
' connection from GlobalMod.Conn, build a stored-procedure command, open the connection, execute,
' and close it in Finally only if it opened. State passes between requests through session keys
' such as idKoszyka, idSesji, idUzytkownika, CzyCeny, CzyPokazywacRabat and RabatKontr.
' gvKoszyk_RowCreated writes each row's index into its buttons' CommandArgument, and
' gvKoszyk_RowCommand reads that index back to find the row and its ID_POZYCJI_KOSZYKA data key.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Collections.Generic
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class koszyk
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Loads the positions of the cart whose id is in session idKoszyka into a DataTable; an empty
    ''' cart gives a table with no rows. Fill leaves an already opened connection open, so the
    ''' Finally closes it. Errors from Open or Fill propagate after the adapter is disposed.
    ''' </summary>
    Private Function OdczytKoszyka() As DataTable

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectPozycjeKoszykaView", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim c1 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        c1.Value = bazamag
        cmd.Parameters.Add(c1)

        Dim c2 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 18)
        c2.Value = HttpContext.Current.Session("idKoszyka")
        cmd.Parameters.Add(c2)

        da.SelectCommand = cmd

        Dim dt As New DataTable

        Try
            conn.Open()
            da.Fill(dt)

        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        Return dt
    End Function




    ''' <summary>
    ''' Deletes one cart position and reports whether the procedure also removed the whole cart. It
    ''' returns True only when the output flag comes back as 1, and gvKoszyk_RowCommand uses that to
    ''' decide between going to the shop and reloading the cart.
    ''' </summary>
    Protected Function UsunPozycjeKoszyka(ByVal id As Decimal) As Boolean

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_DeletePozycjaKoszyka", conn)
        cmd.CommandType = CommandType.StoredProcedure

        ' Stored-procedure parameters are matched by name, so this output parameter can be added
        ' after the id parameter.
        Dim czyUsunietoKoszykParam As New SqlParameter("czy_koszyk_usuniety", SqlDbType.TinyInt, 1)
        czyUsunietoKoszykParam.Direction = ParameterDirection.Output


        Dim idpar As New SqlParameter("@id_pozycji_koszyka", SqlDbType.Decimal, 9)
        idpar.Value = id
        cmd.Parameters.Add(idpar)

        cmd.Parameters.Add(czyUsunietoKoszykParam)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If czyUsunietoKoszykParam.Value = 1 Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Deletes the whole cart with the given id. It does not clear session idKoszyka, so a caller
    ''' that empties the cart must remove that key itself.
    ''' </summary>
    Private Sub OproznijKoszyk(ByVal idKoszyka As Decimal)

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_DeleteKoszyk", conn)
        cmd.CommandType = CommandType.StoredProcedure


        Dim c2 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        c2.Value = idKoszyka
        cmd.Parameters.Add(c2)


        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Converts text to Decimal with CDec. If conversion fails, for example for "abc", it logs the
    ''' message with "sDec = abc" and redirects to the default page, ending the response. The Return
    ''' 0 in the Catch only completes the function.
    ''' </summary>
    Private Function Dec(ByVal sDec As String) As Decimal

        Dim dec1 As Decimal = 0

        Try
            dec1 = CDec(sDec)
            Return dec1
        Catch ex As Exception
            Log.Zapisz(ex.Message, "sDec = " & sDec, "Dec")
            HttpContext.Current.Response.Redirect("~/default.aspx", True)
            Return 0
        End Try
    End Function

    Private Function SumujKoszyk(ByVal idKoszyka As Integer) As Decimal

        Dim conn As SqlConnection = GlobalMod.Conn


        Dim cmd As New SqlCommand("SH_SumujKoszykView", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim c2 As New SqlParameter("@id_koszyka", SqlDbType.VarChar, 50)
        c2.Value = idKoszyka
        cmd.Parameters.Add(c2)

        Dim c5 As New SqlParameter("@id_sposobu_dostawy", SqlDbType.Decimal, 14)
        ' The selected value is text from the delivery drop-down and is converted to the decimal
        ' parameter type when the command executes.
        c5.Value = dlSposWysylki.SelectedValue
        cmd.Parameters.Add(c5)


        ' The number of positions available to fulfil; zero disables both order buttons further
        ' down.
        Dim c3 As New SqlParameter("@ilosc_pozycji", SqlDbType.Int, 9)
        c3.Direction = ParameterDirection.Output
        cmd.Parameters.Add(c3)

        Dim c10 As New SqlParameter("@wartosc_netto", SqlDbType.Decimal, 16)
        c10.Scale = 2
        c10.Direction = ParameterDirection.Output
        cmd.Parameters.Add(c10)

        Dim c4 As New SqlParameter("@wartosc_brutto", SqlDbType.Decimal, 14)
        c4.Scale = 2
        c4.Direction = ParameterDirection.Output
        cmd.Parameters.Add(c4)

        Dim c4b As New SqlParameter("@wartosc_brutto_bez_rabatu", SqlDbType.Decimal, 14)
        c4b.Scale = 2
        c4b.Direction = ParameterDirection.Output
        cmd.Parameters.Add(c4b)


        Dim c10b As New SqlParameter("@wartosc_netto_bez_rabatu", SqlDbType.Decimal, 14)
        c10b.Scale = 2
        c10b.Direction = ParameterDirection.Output
        cmd.Parameters.Add(c10b)


        Dim cR As New SqlParameter("@rabat_netto", SqlDbType.Decimal, 14)
        cR.Scale = 2
        cR.Direction = ParameterDirection.Output
        cmd.Parameters.Add(cR)

        Dim cR2 As New SqlParameter("@rabat_brutto", SqlDbType.Decimal, 14)
        cR2.Scale = 2
        cR2.Direction = ParameterDirection.Output
        cmd.Parameters.Add(cR2)

        Dim c8 As New SqlParameter("@koszty_dostawy", SqlDbType.Decimal, 14)
        c8.Scale = 2
        c8.Direction = ParameterDirection.Output
        cmd.Parameters.Add(c8)

        Dim c9 As New SqlParameter("@do_zaplaty", SqlDbType.Decimal, 14)
        c9.Scale = 2
        c9.Direction = ParameterDirection.Output
        cmd.Parameters.Add(c9)

        Try
            conn.Open()

            cmd.ExecuteNonQuery()

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            ' The label updates run in Finally, after the connection is closed. With CzyCeny set
            ' to "NIE", every price, discount, delivery and total label is hidden and the buttons
            ' are left as they were.
            If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                lCenaBrutto.Visible = False
                lWartoscZamTxt.Visible = False
                lZl.Visible = False

                lRabat.Visible = False
                lRabatTxt.Visible = False

                lDostawa.Visible = False
                lDostawaTxt.Visible = False

                lRazem.Visible = False
                lRazemTxt.Visible = False
            Else
                ' No positions to fulfil means the order cannot go on: both the next-step and send
                ' buttons are disabled and the info label explains why.
                If c3.Value = 0 Then
                    bDalej.Enabled = False
                    bWyslij.Enabled = False
                    lInfo.Text = "Nie można złożyć zamówienia. Brak pozycji do realizacji."

                Else
                    bWyslij.Enabled = True
                    bDalej.Enabled = True
                End If

                lCenaBrutto.Visible = True
                lWartoscZamTxt.Visible = True
                lZl.Visible = True

                ' lCenaBrutto shows the gross value before discount and lWartBrutto the gross
                ' value after it.
                lCenaBrutto.Text = c4b.Value
                lWartBrutto.Text = c4.Value

                Dim rabatKontr As Decimal

                ' A missing RabatKontr counts as 0. Then the discount caption keeps its existing
                ' text instead of getting a percentage.
                If HttpContext.Current.Session("RabatKontr") IsNot Nothing Then
                    rabatKontr = CDec(HttpContext.Current.Session("RabatKontr"))
                Else
                    rabatKontr = 0
                End If

                ' The discount row appears only when the session allows showing discounts and the
                ' gross discount is nonzero. For example, RabatKontr 5 and a discount of 12.50
                ' give the caption "Rabat (5%): " and the amount followed by " zł".
                If HttpContext.Current.Session("CzyPokazywacRabat") = "TAK" Then

                    If cR2.Value <> 0 Then
                        lRabatTxt.Visible = True

                        If rabatKontr <> 0 Then
                            lRabatTxt.Text = "Rabat (" & rabatKontr & "%): "
                        End If

                        lRabat.Visible = True
                        lRabat.Text = cR2.Value & " zł"
                    Else
                        lRabatTxt.Visible = False
                        lRabat.Visible = False
                    End If
                Else
                    lRabatTxt.Visible = False
                    lRabat.Visible = False
                End If

                ' When configuration entry 75 is "TAK" and the gross discount is positive, the
                ' discount row is shown with the plain caption "Rabat: ", even if
                ' CzyPokazywacRabat hid it above. And evaluates both sides.
                If GlobalMod.Param(75) = "TAK" And cR2.Value > 0 Then
                    lRabatTxt.Visible = True
                    lRabat.Visible = True
                    lRabatTxt.Text = "Rabat: "
                    lRabat.Text = cR2.Value & " zł"
                End If

                ' Delivery cost is shown only when positive; zero or a negative value hides both
                ' delivery labels.
                If c8.Value > 0 Then
                    lDostawaTxt.Visible = True
                    lDostawa.Visible = True
                    lDostawa.Text = c8.Value & " zł"
                Else
                    lDostawaTxt.Visible = False
                    lDostawa.Visible = False
                End If

                ' The amount to pay is always written here, whatever the discount and delivery
                ' visibility.
                lRazem.Text = c9.Value & " zł"
            End If
        End Try


        Return c4.Value


    End Function

    ''' <summary>
    ''' Sets a new quantity on one cart position through the update procedure.
    ''' </summary>
    Private Sub PoprawPozycjeKoszyka(ByVal idPozycji As Decimal, ByVal ilosc As Decimal)

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_UpdatePozycjaKoszyka", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim c2 As New SqlParameter("@id_pozycji_koszyka", SqlDbType.Decimal, 14)
        c2.Value = idPozycji
        cmd.Parameters.Add(c2)

        Dim c3 As New SqlParameter("@ilosc", SqlDbType.Decimal, 15)
        c3.Value = ilosc
        cmd.Parameters.Add(c3)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If


        End Try
    End Sub

    ''' <summary>
    ''' Links the cart records of session idSesji to the user in session idUzytkownika, using both
    ''' values exactly as stored in the session.
    ''' </summary>
    Private Sub AktualizujIdUzytkownikaKoszyk()

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_UpdateKoszykIdUzytkownika", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim p1 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        p1.Value = HttpContext.Current.Session("idSesji")

        cmd.Parameters.Add(p1)

        Dim p2 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        p2.Value = HttpContext.Current.Session("idUzytkownika")

        cmd.Parameters.Add(p2)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the stored session record for idSesji. idKoszyka is removed in Finally, so the
    ''' session loses its cart id even when the procedure fails; the exception still propagates.
    ''' </summary>
    Private Sub UsunSesje()
        Dim conn As SqlConnection = GlobalMod.Conn


        Dim cmd As New SqlCommand("SH_DeleteSesja", conn)
        cmd.CommandType = CommandType.StoredProcedure


        Dim p1b As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        p1b.Value = HttpContext.Current.Session("idSesji")
        cmd.Parameters.Add(p1b)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()

        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            HttpContext.Current.Session.Remove("idKoszyka")
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches grid commands by CommandName. CommandArgument holds the row index that
    ''' gvKoszyk_RowCreated wrote into the button, and that index selects both the grid row and its
    ''' data key.
    ''' </summary>
    Private Sub gvKoszyk_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvKoszyk.RowCommand
        If e.CommandName = "Usun" Then
            Dim index As Int32 = Convert.ToInt32(e.CommandArgument)
            ' The position id is read from the grid's DataKeys, not from row cells, so the delete
            ' also works for hidden columns.
            Dim id As Int32 = Convert.ToInt32(gvKoszyk.DataKeys(index).Item("ID_POZYCJI_KOSZYKA").ToString)
            Dim czyUsunietoKoszyk As Boolean = UsunPozycjeKoszyka(id)

            ' These visual changes are followed by a redirect in both branches, so the next
            ' request rebuilds the grid from the database.
            gvKoszyk.Rows(index).Visible = False
            gvKoszyk.AlternatingRowStyle.BackColor = Drawing.Color.FromArgb(237, 237, 237)

            ' If deleting the last position removed the whole cart, the event is recorded, the
            ' cart id is dropped from the session and the user is sent to the shop. Otherwise the
            ' totals are recalculated and the cart page is reloaded.
            If czyUsunietoKoszyk Then
                DodajZdarzenie(4, "")
                HttpContext.Current.Session.Remove("idKoszyka")
                HttpContext.Current.Response.Redirect("~/sklep.aspx")
            Else
                ' If the session cart id cannot be converted, Dec redirects to the default page
                ' instead.
                SumujKoszyk(Dec(HttpContext.Current.Session("idKoszyka")))
            End If
            HttpContext.Current.Response.Redirect("~/Koszyk/koszyk.aspx")

        End If


        ' Column 1 holds the description panels, and its visibility shows whether a panel is open.
        ' Clicking the row whose panel is open closes it and hides the column. Clicking another
        ' row closes the open panel and opens the clicked one; for example, with row 2 open,
        ' clicking row 5 hides row 2's arrow and panel and loads row 5.
        If e.CommandName = "Opis" Then 'Panel z opisem pozycji
            Dim index As Int32 = Convert.ToInt32(e.CommandArgument)

            If gvKoszyk.Columns(1).Visible = True Then

                For Each row As GridViewRow In gvKoszyk.Rows
                    Dim imgStrzalka As Image = CType(row.FindControl("imgStrzalka"), Image)

                    ' Only the row with a visible arrow has an open panel, so rows without an
                    ' arrow are skipped.
                    If imgStrzalka.Visible = True Then
                        If row.RowIndex = index Then
                            Dim pOpis As Panel = CType(row.FindControl("pOpis"), Panel)
                            pOpis.Visible = False
                            imgStrzalka.Visible = False
                            gvKoszyk.Columns(1).Visible = False
                        Else
                            imgStrzalka.Visible = False
                            Dim pOpis2 As Panel = CType(row.FindControl("pOpis"), Panel)
                            pOpis2.Visible = False
                            ZaladujpOpis(index)
                        End If
                    End If
                Next


            Else
                ' No panel is open yet, so the column is shown first and then the clicked row's
                ' panel is filled.
                gvKoszyk.Columns(1).Visible = True
                ZaladujpOpis(index)


            End If

        End If


        ' Closes the clicked row's panel and hides the description column, which leaves no panel
        ' open.
        If e.CommandName = "Zamknij" Then 'Zamyka panel z opisem pozycji

            Dim index As Int32 = Convert.ToInt32(e.CommandArgument)
            Dim pOpis As Panel = CType(gvKoszyk.Rows(index).FindControl("pOpis"), Panel)
            pOpis.Visible = False
            gvKoszyk.Columns(1).Visible = False

            Dim imgStrzalka As Image = CType(gvKoszyk.Rows(index).FindControl("imgStrzalka"), Image)
            imgStrzalka.Visible = False

        End If

        ' Saves the description exactly as typed, then picks the icon by its trimmed text. A
        ' description of only spaces is stored but still shows the "add description" icon and
        ' tooltip. Afterwards the panel is closed as in Zamknij.
        If e.CommandName = "Zapisz" Then

            Dim index As Int32 = Convert.ToInt32(e.CommandArgument)
            Dim id As Int32 = Convert.ToInt32(gvKoszyk.DataKeys(index).Item("ID_POZYCJI_KOSZYKA").ToString)
            Dim tbOpis As TextBox = CType(gvKoszyk.Rows(index).FindControl("tbOpis"), TextBox)
            ZapiszOpis(id, tbOpis.Text)

            Dim bOpis As ImageButton = CType(gvKoszyk.Rows(index).FindControl("bOpis"), ImageButton)

            If tbOpis.Text.Trim <> "" Then
                bOpis.ImageUrl = "~/Obrazki/opis_pozycji_jest.gif"
                bOpis.ToolTip = "Zmień opis pozycji"
            Else
                bOpis.ImageUrl = "~/Obrazki/opis_pozycji.gif"
                bOpis.ToolTip = "Dodaj opis pozycji"

            End If

            Dim pOpis As Panel = CType(gvKoszyk.Rows(index).FindControl("pOpis"), Panel)
            pOpis.Visible = False
            gvKoszyk.Columns(1).Visible = False

            Dim imgStrzalka As Image = CType(gvKoszyk.Rows(index).FindControl("imgStrzalka"), Image)
            imgStrzalka.Visible = False


        End If
    End Sub

    ''' <summary>
    ''' Opens the description panel for one row: it shows the panel and arrow, loads the stored text
    ''' into the text box, focuses it and copies the position's name label from cell 3 when
    ''' configuration entry 17 is "TAK", otherwise from cell 2.
    ''' </summary>
    Private Sub ZaladujpOpis(ByVal rowIndex As Int32)

        Dim idPozKoszyka As Int32 = Convert.ToInt32(gvKoszyk.DataKeys(rowIndex).Item("ID_POZYCJI_KOSZYKA").ToString)
        Dim pOpis As Panel = CType(gvKoszyk.Rows(rowIndex).FindControl("pOpis"), Panel)
        pOpis.Visible = True

        pOpis.CssClass = "pOpis"

        Dim imgStrzalka As Image = CType(gvKoszyk.Rows(rowIndex).FindControl("imgStrzalka"), Image)
        imgStrzalka.Visible = True

        Dim tbOpis As TextBox = CType(gvKoszyk.Rows(rowIndex).FindControl("tbOpis"), TextBox)
        tbOpis.Text = OdczytajOpis(idPozKoszyka)
        tbOpis.Focus()

        Dim lOpis As Label = CType(gvKoszyk.Rows(rowIndex).FindControl("lOpis"), Label)

        If GlobalMod.Param(17) = "TAK" Then
            lOpis.Text = gvKoszyk.Rows(rowIndex).Cells(3).Text
        Else
            lOpis.Text = gvKoszyk.Rows(rowIndex).Cells(2).Text
        End If

    End Sub

    ''' <summary>
    ''' Runs for every row each time the grid's rows are created, including postbacks where rows
    ''' come back from view state. This writes the row-index CommandArguments before
    ''' gvKoszyk_RowCommand reads them.
    ''' </summary>
    Protected Sub gvKoszyk_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvKoszyk.RowCreated
        If e.Row.RowType = DataControlRowType.Header Then

            Dim l1Txt As Label = CType(e.Row.FindControl("l1Txt"), Label)
            ' The header's discount caption gets client-side tooltip handlers calling the page's
            ' tooltip and exit script functions.
            l1Txt.Attributes.Add("onmouseover", "tooltip('Rabat');")
            l1Txt.Attributes.Add("onmouseout", "exit();")


        ElseIf e.Row.RowType = DataControlRowType.DataRow Then
            Dim bUsun As ImageButton = CType(e.Row.FindControl("bUsun"), ImageButton)
            bUsun.CommandArgument = e.Row.RowIndex

            Dim tbIlosc As TextBox = CType(e.Row.FindControl("tbIlosc"), TextBox)
            ' Values come from Klucze rather than DataItem because this handler also runs when
            ' rows are rebuilt from view state, where DataItem is Nothing. A quantity of 0
            ' disables the quantity box.
            Dim ilosc As Decimal = Klucze(gvKoszyk, e.Row).Item("ILOSC")

            If ilosc = 0 Then
                tbIlosc.Enabled = False
            End If

            If HttpContext.Current.Session("CzyCeny") = "NIE" Then
            Else
                Dim lInforp As Label = CType(e.Row.FindControl("lInforp"), Label)
                ' INFO_RP codes drive the marker tooltip: "R" for discount, "P" for promotion,
                ' "RP" for both. When discounts are hidden, an "R" marker cell is blanked and "RP"
                ' is shown as plain "P" with the promotion tooltip.
                If Klucze(gvKoszyk, e.Row).Item("INFO_RP").ToString.Trim() = "R" Then

                    If HttpContext.Current.Session("CzyPokazywacRabat") = "TAK" Then
                        lInforp.Attributes.Add("onmouseover", "tooltip('W pozycji uwzględniono rabat');")
                        lInforp.Attributes.Add("onmouseout", "exit();")
                    Else
                        e.Row.Cells(6).Text = ""
                    End If


                ElseIf Klucze(gvKoszyk, e.Row).Item("INFO_RP").ToString.Trim() = "P" Then

                    lInforp.Attributes.Add("onmouseover", "tooltip('Pozycja w cenie promocyjnej');")
                    lInforp.Attributes.Add("onmouseout", "exit();")

                ElseIf Klucze(gvKoszyk, e.Row).Item("INFO_RP").ToString.Trim() = "RP" Then

                    If HttpContext.Current.Session("CzyPokazywacRabat") = "TAK" Then
                        lInforp.Attributes.Add("onmouseover", "tooltip('Pozycja w cenie promocyjnej <BR />z uwzględnieniem rabatu');")
                        lInforp.Attributes.Add("onmouseout", "exit();")
                    Else
                        e.Row.Cells(6).Text = "P"
                        lInforp.Attributes.Add("onmouseover", "tooltip('Pozycja w cenie promocyjnej');")
                        lInforp.Attributes.Add("onmouseout", "exit();")
                    End If

                End If
            End If



            ' With configuration entry 54… entry 51 set to "TAK", the description buttons receive
            ' the row index. A JEST_OPIS count above 0 switches the icon and tooltip to "change
            ' description".
            If GlobalMod.Param(51) = "TAK" Then
                Dim bOpis As ImageButton = CType(e.Row.FindControl("bOpis"), ImageButton)
                bOpis.CommandArgument = e.Row.RowIndex

                Dim ibZamknij As ImageButton = CType(e.Row.FindControl("ibZamknij"), ImageButton)
                ibZamknij.CommandArgument = e.Row.RowIndex

                Dim ibZapisz As ImageButton = CType(e.Row.FindControl("ibZapisz"), ImageButton)
                ibZapisz.CommandArgument = e.Row.RowIndex

                If Klucze(gvKoszyk, e.Row).Item("JEST_OPIS") > 0 Then
                    Dim bOpisJest As ImageButton = CType(e.Row.FindControl("bOpis"), ImageButton)
                    bOpisJest.ImageUrl = "~/Obrazki/opis_pozycji_jest.gif"
                    bOpisJest.ToolTip = "Zmień opis pozycji"
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only during data binding, where DataItem is available. A divisible position (PODZIELNA
    ''' = 1) shows its quantity as is. Otherwise the filter's extra valid characters are cleared and
    ''' the quantity is shown as Int32. Convert.ToInt32 rounds half to even, so 2.5 shows as 2 and
    ''' 3.5 as 4.
    ''' </summary>
    Protected Sub gvKoszyk_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvKoszyk.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim tbIlosc As TextBox = CType(e.Row.FindControl("tbIlosc"), TextBox)
            Dim ilosc As Decimal = e.Row.DataItem("ILOSC")

            Dim ftbE As AjaxControlToolkit.FilteredTextBoxExtender = CType(e.Row.FindControl("ftbE"), AjaxControlToolkit.FilteredTextBoxExtender)
            If e.Row.DataItem("PODZIELNA") = 1 Then
                tbIlosc.Text = ilosc
            Else
                ftbE.ValidChars = ""
                tbIlosc.Text = Convert.ToInt32(ilosc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty-cart view: hides the summary table and the empty-cart button and shows the "no
    ''' products" message. PokazDane reverses exactly these three settings.
    ''' </summary>
    Private Sub UkryjDane()
        tPodsumowanie.Visible = False
        lbOproznij.Visible = False

        lInfo.Text = "Brak produktów w koszyku"
    End Sub

    Private Sub PokazDane()
        tPodsumowanie.Visible = True
        lbOproznij.Visible = True
        lInfo.Text = ""
    End Sub

    ''' <summary>
    ''' Stores the description text for one cart position. The VarChar parameter has size 500, and
    ''' longer input is cut to that size when sent.
    ''' </summary>
    Protected Sub ZapiszOpis(ByVal idPozycji As Decimal, ByVal opis As String)

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_UpdatePozycjaKoszykaOpis", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim c2 As New SqlParameter("@id_pozycji_koszyka", SqlDbType.Decimal, 14)
        c2.Value = idPozycji
        cmd.Parameters.Add(c2)

        Dim c3 As New SqlParameter("@opis", SqlDbType.VarChar, 500)
        c3.Value = opis
        cmd.Parameters.Add(c3)

        Try
            conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If


        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row the procedure yields, or an empty string when
    ''' there is no row. A NULL value also becomes an empty string through DBNull's ToString.
    ''' </summary>
    Protected Function OdczytajOpis(ByVal idPozycji As Decimal) As String

        Dim conn As SqlConnection = GlobalMod.Conn

        Dim cmd As New SqlCommand("SH_SelectPozycjaKoszykaOpis", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim id As New SqlParameter("@id_pozycji_koszyka", SqlDbType.Decimal, 14)
        id.Value = idPozycji
        cmd.Parameters.Add(id)

        Dim dt As New DataTable

        Dim da As New SqlDataAdapter
        da.SelectCommand = cmd

        Try
            conn.Open()
            da.Fill(dt)

        Finally
            da.Dispose()
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try

        If dt.Rows.Count > 0 Then
            Return dt.Rows(0).Item(0).ToString
        Else
            Return ""
        End If

    End Function

End Class
