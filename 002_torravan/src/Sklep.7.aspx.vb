' Adds the quantities typed into the product grid to a shopping basket kept in the database,
' creating the visitor session and the basket first when they do not exist yet.
' DodajDoKoszykaWypelnione drives the flow: it reads idSesji, idKoszyka and idUzytkownika from
' session state, then calls ZapiszSesje, DodajKoszyk and OdczytIdKoszyka as needed, and calls
' DodajDoKoszyka once per row with a positive quantity. Each helper runs one stored procedure on
' the shared GlobalMod.Conn connection, which it opens and always closes in a Finally block. The
' session must exist before the basket, and the basket id must be read back into session state
' before any item is inserted.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Caching
Imports System.Net.Mail

Partial Public Class sklep
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Turns every grid row with a positive quantity into a basket line. There are three paths:
    ''' session and basket both exist, the session exists without a basket, or neither exists. Rows
    ''' that are empty or zero are skipped. If no row has a positive quantity, nothing is written
    ''' and no message is shown.
    ''' </summary>
    Private Sub DodajDoKoszykaWypelnione()

        'id_sesji
        'id_uzytkownika zapisz jesli znany
        'id_magazynu
        'id_artykulu
        'ilosc

        Try
            Dim idsesji As String
            Dim idkoszyka As Decimal

            ' Session values arrive as Object. A missing idKoszyka or idUzytkownika converts to 0,
            ' and a missing idSesji compares equal to "" in the test below, so a missing key
            ' counts as "not created yet".
            idsesji = HttpContext.Current.Session("idSesji")
            idkoszyka = HttpContext.Current.Session("idKoszyka")
            Dim idUzytkownika As Decimal
            idUzytkownika = HttpContext.Current.Session("idUzytkownika")
            ' This pre-scan runs CDec on every filled box before anything is written. Text that is
            ' not a number throws here and lands in the quantity-error handler, so no session,
            ' basket or line is created for that click.
            Dim bylyNiezerowe As Integer = 0
            For Each row As GridViewRow In gvArtykuly.Rows
                Dim txtIlosc As TextBox = CType(row.FindControl("tbIlosc"), TextBox)
                If txtIlosc.Text <> "" Then
                    If CDec(txtIlosc.Text) > 0 Then
                        bylyNiezerowe = 1
                    End If
                End If
            Next
            If bylyNiezerowe > 0 Then
                'przypadek 1 - jest idSesji
                If idsesji <> "" Then
                    'jesli jest idSesji
                    If idkoszyka = 0 Then
                        ' The basket's warehouse comes from the dlMagazyny drop-down only when
                        ' session CzyMagazyny is "TAK". Otherwise the fixed value Param(16) is
                        ' used.
                        If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                            DodajKoszyk(idsesji, dlMagazyny.SelectedValue)
                        Else
                            DodajKoszyk(idsesji, Param(16))
                        End If

                        ' DodajKoszyk does not return the new id, so it is read back by session
                        ' id. If no basket is found it is stored as 0, and the visibility check
                        ' below then hides the basket link and the order buttons.
                        idkoszyka = OdczytIdKoszyka(idsesji)
                        HttpContext.Current.Session.Add("idKoszyka", idkoszyka)
                        DodajZdarzenie(3)
                        ' A logged-in user has the new basket reassigned to their id at once. A
                        ' guest instead gets message 3 loaded.
                        If idUzytkownika > 0 Then
                            AktualizujIdUzytkownikaKoszyk()
                            UkryjInfooKoszykach()
                        Else
                            ZaladujKomunikat(3)
                        End If

                        For Each row As GridViewRow In gvArtykuly.Rows
                            Dim txtIlosc As TextBox = CType(row.FindControl("tbIlosc"), TextBox)
                            Dim Wybra As DropDownList = row.FindControl("dlJednostka")
                            ' The unit drop-down value is a ";"-separated list. Element 0 is
                            ' passed as the unit id, and element 4 is read as a byte flag that
                            ' picks whole-number rounding.
                            Dim cena() As String = Wybra.SelectedValue.ToString.Split(";")

                            If txtIlosc.Text <> "" Then
                                If CDec(txtIlosc.Text) > 0 Then
                                    Dim jedn() As String = Wybra.SelectedValue.ToString.Split(";")
                                    ' In "W" mode the unit and its divisibility come from the
                                    ' selected drop-down entry. In the other mode they come from
                                    ' the grid's PODZIELNA and ID_JEDNOSTKI data keys.
                                    If Param(49) = "W" Then 'ZAKRĄGLANIE ILOŚCI MINIMALNEJ

                                        ' A flag of 0 sends CInt of the quantity, so a fractional
                                        ' entry is rounded to the nearest integer (2.6 becomes 3,
                                        ' and an exact 2.5 goes to the even 2). A non-zero flag
                                        ' passes the typed text, which converts to Decimal
                                        ' unchanged.
                                        If CByte(jedn(4)) = 0 Then
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, CInt(txtIlosc.Text), cena(0))
                                        Else
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, txtIlosc.Text, cena(0))
                                        End If
                                    Else
                                        If CByte(gvArtykuly.DataKeys(row.RowIndex)("PODZIELNA")) = 0 Then
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, CInt(txtIlosc.Text), gvArtykuly.DataKeys(row.RowIndex)("ID_JEDNOSTKI"))
                                        Else
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, txtIlosc.Text, gvArtykuly.DataKeys(row.RowIndex)("ID_JEDNOSTKI"))
                                        End If
                                    End If

                                    ' Only rows that were actually inserted are cleared. If a
                                    ' later row throws, the earlier rows stay in the basket and
                                    ' their boxes stay empty, while the failing row and the ones
                                    ' after it keep their text.
                                    txtIlosc.Text = ""
                                    lError.Text = ""
                                End If
                            End If
                        Next
                        ' The basket link on the master page and both order buttons are shown or
                        ' hidden based on whether a non-zero basket id is now in session.
                        Dim btn2 As HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                        If HttpContext.Current.Session("idKoszyka") = 0 Then
                            btn2.Visible = False
                            lbRealizuj.Visible = False
                            lbRealizuj2.Visible = False
                        Else
                            btn2.Visible = True
                            lbRealizuj.Visible = True
                            lbRealizuj2.Visible = True
                        End If
                        ' Refreshes the basket summary after the inserts, so the display includes
                        ' the lines just added.
                        OdczytInfoKoszyk()
                    Else
                        ' The basket already exists, so items go straight into it. The visibility
                        ' of the link and buttons is left as it is.
                        For Each row As GridViewRow In gvArtykuly.Rows
                            Dim txtIlosc As TextBox = CType(row.FindControl("tbIlosc"), TextBox)
                            Dim Wybra As DropDownList = row.FindControl("dlJednostka")
                            Dim cena() As String = Wybra.SelectedValue.ToString.Split(";")

                            If txtIlosc.Text <> "" Then
                                If CDec(txtIlosc.Text) > 0 Then
                                    Dim jedn() As String = Wybra.SelectedValue.ToString.Split(";")
                                    If Param(49) = "W" Then 'ZAKRĄGLANIE ILOŚCI MINIMALNEJ

                                        If CByte(jedn(4)) = 0 Then
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, CInt(txtIlosc.Text), cena(0))
                                        Else
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, txtIlosc.Text, cena(0))
                                        End If
                                    Else
                                        If CByte(gvArtykuly.DataKeys(row.RowIndex)("PODZIELNA")) = 0 Then
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, CInt(txtIlosc.Text), gvArtykuly.DataKeys(row.RowIndex)("ID_JEDNOSTKI"))
                                        Else
                                            DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, txtIlosc.Text, gvArtykuly.DataKeys(row.RowIndex)("ID_JEDNOSTKI"))
                                        End If
                                    End If
                                    txtIlosc.Text = ""
                                    lError.Text = ""
                                End If
                            End If
                        Next
                        OdczytInfoKoszyk()
                    End If
                Else
                    'jesli nie ma idSesji
                    'przypadek 2 - nie ma zmiennej idSesji
                    Dim idu As Decimal = Nothing
                    'Jesli uzytkownik nie jest zalogowany
                    If idUzytkownika = 0 Then
                        ZaladujKomunikat(3)
                    Else
                        'jesli uzytkownik jest zalogowany
                        idu = HttpContext.Current.Session("idUzytkownika")
                        UkryjInfooKoszykach()

                    End If
                    Dim Ip As Object
                    ' The forwarded-for header is preferred. When it is empty, REMOTE_ADDR is used
                    ' with its colons removed before being stored with the session.
                    Ip = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
                    If Ip = "" Then
                        Ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")
                    End If
                    ' The new session id comes back as an output parameter and is cached in
                    ' session state with the IP. Later clicks from this visitor then take the
                    ' first branch.
                    idsesji = ZapiszSesje(idu, Ip)
                    HttpContext.Current.Session.Add("IP", Ip)
                    HttpContext.Current.Session.Add("idSesji", idsesji)

                    If HttpContext.Current.Session("CzyMagazyny") = "TAK" Then
                        DodajKoszyk(idsesji, dlMagazyny.SelectedValue)
                    Else
                        DodajKoszyk(idsesji, Param(16))
                    End If
                    idkoszyka = OdczytIdKoszyka(idsesji)
                    HttpContext.Current.Session.Add("idKoszyka", idkoszyka)
                    DodajZdarzenie(3)
                    'Jesli zamawiajacy jest zalogowany - zmien Id Uzytkownika w koszyku
                    If idu > 0 Then
                        AktualizujIdUzytkownikaKoszyk()
                    End If
                    Dim btn2 As HtmlAnchor = FindControlRecursive(Master, "lbKoszyk")
                    If HttpContext.Current.Session("idKoszyka") = 0 Then
                        btn2.Visible = False
                        lbRealizuj.Visible = False
                        lbRealizuj2.Visible = False
                    Else
                        btn2.Visible = True
                        lbRealizuj.Visible = True
                        lbRealizuj2.Visible = True
                    End If

                    ' Unlike the first branch, this one toggles the link and buttons before
                    ' inserting the rows, while the basket is still empty.
                    For Each row As GridViewRow In gvArtykuly.Rows
                        Dim txtIlosc As TextBox = CType(row.FindControl("tbIlosc"), TextBox)
                        Dim Wybra As DropDownList = row.FindControl("dlJednostka")
                        Dim cena() As String = Wybra.SelectedValue.ToString.Split(";")

                        If txtIlosc.Text <> "" Then
                            If CDec(txtIlosc.Text) > 0 Then
                                Dim jedn() As String = Wybra.SelectedValue.ToString.Split(";")
                                If Param(49) = "W" Then 'ZAKRĄGLANIE ILOŚCI MINIMALNEJ

                                    If CByte(jedn(4)) = 0 Then
                                        DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, CInt(txtIlosc.Text), cena(0))
                                    Else
                                        DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, txtIlosc.Text, cena(0))
                                    End If
                                Else
                                    If CByte(gvArtykuly.DataKeys(row.RowIndex)("PODZIELNA")) = 0 Then
                                        DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, CInt(txtIlosc.Text), gvArtykuly.DataKeys(row.RowIndex)("ID_JEDNOSTKI"))
                                    Else
                                        DodajDoKoszyka(idkoszyka, gvArtykuly.DataKeys(row.RowIndex).Value, txtIlosc.Text, gvArtykuly.DataKeys(row.RowIndex)("ID_JEDNOSTKI"))
                                    End If
                                End If
                                txtIlosc.Text = ""
                                lError.Text = ""
                            End If
                        End If
                    Next

                    OdczytInfoKoszyk()

                End If
            End If
        Catch ex As InvalidCastException
            lError.Text = "Wpisano niepoprawną ilość"
        Catch ex As FormatException
            lError.Text = "Wpisano niepoprawną ilość"
        Catch ex As Exception
            lError.Text = "Wystąpił błąd przy dodawaniu produktów"
        End Try

    End Sub

    'Koszyk
    Private Sub AktualizujIdUzytkownikaKoszyk()
        ' GlobalMod.Conn is shared by every helper here. Each call opens it just before executing
        ' and closes it in Finally, so the methods must not be nested while a connection is open.
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim Cmd As New SqlCommand("SH_UpdateKoszykIdUzytkownika", Conn)

        Cmd.CommandType = CommandType.StoredProcedure

        Dim Param1 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        Param1.Value = HttpContext.Current.Session("idSesji")
        Cmd.Parameters.Add(Param1)

        Dim Param2 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        Param2.Value = HttpContext.Current.Session("idUzytkownika")
        Cmd.Parameters.Add(Param2)

        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Inserts a session row and returns the session id the procedure generates. The Decimal user
    ''' id from the caller is narrowed to Integer at this call.
    ''' </summary>
    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        'Wywoloanie procedury SH_InsertSesja
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim Cmd As New SqlCommand("SH_InsertSesja", Conn)

        Cmd.CommandType = CommandType.StoredProcedure

        Dim Param1 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)

        ' Zero or a negative value means "no user", sent as SQL NULL rather than 0.
        If idUzytkownika > 0 Then
            Param1.Value = idUzytkownika
        Else
            Param1.Value = DBNull.Value
        End If
        Cmd.Parameters.Add(Param1)
        Dim Param2 As New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        Param2.Value = IP
        Cmd.Parameters.Add(Param2)

        Dim Param4 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        Param4.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param4)

        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
        Return CType(Param4.Value, String)

    End Function
    ''' <summary>
    ''' Creates a basket for the given session and warehouse. The warehouse arrives as text and is
    ''' converted to decimal by the parameter.
    ''' </summary>
    Private Sub DodajKoszyk(ByVal idSesji As String, ByVal idMagazynu As String)
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Adapter As New SqlDataAdapter
        Dim Cmd As New SqlCommand("SH_InsertKoszyk", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim Param3 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        Param3.Value = idSesji
        Cmd.Parameters.Add(Param3)

        Dim Param2 As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        Param2.Value = idMagazynu
        Cmd.Parameters.Add(Param2)

        ' The output basket id is declared but not read. Callers look the new id up with
        ' OdczytIdKoszyka instead.
        Dim Param1 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        Param1.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param1)
        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one basket line. The procedure also receives per-session pricing context: promotion
    ''' flag, price-group flag, customer id and customer discount, plus GlobalMod.Bazamag.
    ''' </summary>
    Private Sub DodajDoKoszyka(ByVal idKoszyka As Decimal, ByVal idArtykulu As Decimal, ByVal ilosc As Decimal, ByVal idJednostki As Decimal)
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Adapter As New SqlDataAdapter
        Dim Cmd As New SqlCommand("SH_InsertPozycjaKoszyka", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim Param6 As New SqlParameter("@ilosc", SqlDbType.Decimal, 18)
        Param6.Value = ilosc
        Cmd.Parameters.Add(Param6)

        Dim Param5 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        Param5.Value = idKoszyka
        Cmd.Parameters.Add(Param5)

        Dim Param3 As New SqlParameter("@id_artykulu", SqlDbType.Decimal, 9)
        Param3.Value = idArtykulu
        Cmd.Parameters.Add(Param3)

        Dim Param1 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        Param1.Value = GlobalMod.Bazamag
        Cmd.Parameters.Add(Param1)

        Dim Param7 As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing CzyPromo session value is sent as "", so the char(3) parameter is never null.
        Param7.Value = IIf(HttpContext.Current.Session("CzyPromo") = Nothing, "", HttpContext.Current.Session("CzyPromo"))
        Cmd.Parameters.Add(Param7)

        Dim Param8 As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        ' The price-group flag is normalized to exactly "TAK" or "NIE". Any other session value,
        ' including a missing one, becomes "NIE".
        If HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
            Param8.Value = "TAK"
        Else
            Param8.Value = "NIE"
        End If
        Cmd.Parameters.Add(Param8)

        Dim Param9 As New SqlParameter("@id_klienta", SqlDbType.Decimal, 14)
        ' Customer id and contractor discount are sent only when a user is logged in. Guests get 0
        ' for both.
        If HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            Param9.Value = HttpContext.Current.Session("IdKlienta")
        Else
            Param9.Value = 0
        End If
        Cmd.Parameters.Add(Param9)

        Dim Param13 As New SqlParameter("@id_jednostki", SqlDbType.Decimal, 14)
        Param13.Value = idJednostki
        Cmd.Parameters.Add(Param13)

        Dim Param14 As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        If HttpContext.Current.Session("IdUzytkownika") <> 0 Then
            Param14.Value = HttpContext.Current.Session("RabatKontr")
        Else
            Param14.Value = 0
        End If
        Cmd.Parameters.Add(Param14)

        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()

        Catch q As Exception
            Dim gg As Integer = 0
            ' The bare Throw rethrows the original exception with its stack. The Finally block
            ' still closes the connection, and the caller's handler shows the message.
            Throw
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Looks up the basket id for a session through an output parameter.
    ''' </summary>
    Private Function OdczytIdKoszyka(ByVal idSesji As String) As Decimal
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Adapter As New SqlDataAdapter
        Dim Cmd As New SqlCommand("SH_SelectIdKoszyka", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim Param2 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        Param2.Value = idSesji
        Cmd.Parameters.Add(Param2)

        Dim Param1 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        Param1.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param1)
        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        ' A NULL output means no basket was found for the session. It is returned as 0, which
        ' callers treat as "no basket".
        If IsDBNull(Param1.Value) Then
            Return 0
        Else
            Return CType(Param1.Value, Decimal)
        End If
    End Function
    ''' <summary>
    ''' Computes the basket totals through one procedure call. Of its many outputs, only the item
    ''' count and the gross value are shown on the page.
    ''' </summary>
    Private Sub SumujKoszyk(ByVal idKoszyka As Decimal)
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim Cmd As New SqlCommand("SH_SumujKoszykView", Conn)

        Cmd.CommandType = CommandType.StoredProcedure

        ' The basket id is sent as varchar(50), so the Decimal argument is converted to text here.
        Dim Param1 As New SqlParameter("@id_koszyka", SqlDbType.VarChar, 50)
        Param1.Value = idKoszyka
        Cmd.Parameters.Add(Param1)

        Dim Param2 As New SqlParameter("@id_sposobu_dostawy", SqlDbType.Decimal, 14)
        ' The delivery method is fixed at 1, so delivery cost and the amount due are always
        ' computed for that method.
        Param2.Value = 1
        Cmd.Parameters.Add(Param2)

        Dim Param12 As New SqlParameter("@ilosc_pozycji", SqlDbType.Int, 9)
        Param12.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param12)

        Dim Param10 As New SqlParameter("@wartosc_netto", SqlDbType.Decimal, 16)
        Param10.Scale = 2
        Param10.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param10)

        Dim Param3 As New SqlParameter("@wartosc_brutto", SqlDbType.Decimal, 14)
        Param3.Scale = 2
        Param3.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param3)

        Dim Param4 As New SqlParameter("@wartosc_brutto_bez_rabatu", SqlDbType.Decimal, 14)
        Param4.Scale = 2
        Param4.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param4)

        Dim Param7 As New SqlParameter("@wartosc_netto_bez_rabatu", SqlDbType.Decimal, 14)
        Param7.Scale = 2
        Param7.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param7)

        Dim Param5 As New SqlParameter("@rabat_netto", SqlDbType.Decimal, 14)
        Param5.Scale = 2
        Param5.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param5)

        Dim Param6 As New SqlParameter("@rabat_brutto", SqlDbType.Decimal, 14)
        Param6.Scale = 2
        Param6.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param6)

        Dim Param8 As New SqlParameter("@koszty_dostawy", SqlDbType.Decimal, 14)
        Param8.Scale = 2
        Param8.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param8)

        Dim Param9 As New SqlParameter("@do_zaplaty", SqlDbType.Decimal, 14)
        Param9.Scale = 2
        Param9.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(Param9)

        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If

            ' The labels change only when the count is non-zero. An empty basket leaves whatever
            ' text lTowary and lCena already held.
            If Param12.Value <> 0 Then
                lTowary.Text = Param12.Value
                lCena.Text = Param3.Value
            End If
        End Try
    End Sub

End Class
