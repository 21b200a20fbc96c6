' Handles three admin areas of the page: attaching a record number, the per-warehouse category
' tree, and two metatag texts. Each SQL helper builds a stored-procedure command on the shared
' Conn, opens it, runs ExecuteNonQuery and closes it in Finally. Category helpers take the
' warehouse id from dlMagazyny.SelectedValue and the node code from the TreeView node Value. A
' node's connected state is read only from its ImageToolTip text. After a save or a name reset,
' the tree is rebuilt with WypelnijDrzewoWielopoziomoweObslugiKat and expanded again.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Exception

Partial Public Class Definicje
    Inherits System.Web.UI.Page

#Region "Nr kartoteki"
    ''' <summary>
    ''' Returns the record name for a valid number, or "" for a rejected one; the caller writes the
    ''' result into tbNazwaUslugi.
    ''' </summary>
    Protected Function SQLZapiszKartotekeDostawy() As String
        Dim sqlConn As SqlConnection = Conn  'poza tym jest tez w Global
        Dim cmd As New SqlCommand("SH_UpdateKartKosztWysMag", sqlConn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramIDUsl As New SqlParameter("@id_uslugi", SqlDbType.Decimal, 12)
        Try
            ' A non-numeric text makes CDec raise InvalidCastException, so the method returns ""
            ' before any parameter is added or the connection is opened.
            paramIDUsl.Value = CDec(tbNrUslugi.Text)
        Catch ex As InvalidCastException
            lUslugaKom.CssClass = "obszKomWazne"
            lUslugaKom.Text = "Nieprawidłowy numer kartoteki"
            tbNrUslugi.Focus()
            Return ""
        End Try
        cmd.Parameters.Add(paramIDUsl)
        Dim paramNazwaUsl As New SqlParameter("@nazwa_uslugi", SqlDbType.VarChar, 50)
        paramNazwaUsl.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramNazwaUsl)
        Dim paramKom As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        paramKom.Direction = ParameterDirection.Output
        cmd.Parameters.Add(paramKom)
        ' Closing in Finally frees the connection even when the procedure raises; the exception
        ' still leaves this method, and the click handler does not catch it.
        Try
            sqlConn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
        'przekazanie komunikatu na stronę
        If IsDBNull(paramNazwaUsl.Value) Then
            lUslugaKom.CssClass = "obszKomWazne"
            lUslugaKom.Text = paramKom.Value
            tbNrUslugi.Text = ""
            tbNrUslugi.Focus()
        Else 'informacja o nazwie kartoteki
            lUslugaKom.CssClass = "obszKomInfo"
            lUslugaKom.Text = paramKom.Value
        End If
        If IsDBNull(paramNazwaUsl.Value) Then
            Return "" 'w przypadku błędnego numeru
        Else
            Return paramNazwaUsl.Value 'prawidlowy numer-zwraca nazwe kartoteki
        End If
    End Function
    ''' <summary>
    ''' Takes no parameters; it clears both text boxes so tbNazwaUslugi is empty again, which
    ''' bUsunUsluge_Click treats as nothing attached.
    ''' </summary>
    Protected Sub SQLCzyscKartotekeDostawy()
        Dim sqlConn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_CzyscKartKosztWysMag", sqlConn)
        cmd.CommandType = CommandType.StoredProcedure
        Try
            sqlConn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
        tbNrUslugi.Text = ""
        tbNazwaUslugi.Text = ""
        lUslugaKom.CssClass = "obszKomInfo"
        lUslugaKom.Text = "Odłączono kartotekę"
    End Sub

    ''' <summary>
    ''' An empty field is rejected here before any conversion. For a rejected number the returned ""
    ''' blanks tbNazwaUslugi.
    ''' </summary>
    Private Sub bZapiszNrUslugi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZapiszNrUslugi.Click
        If tbNrUslugi.Text <> "" Then
            tbNazwaUslugi.Text = SQLZapiszKartotekeDostawy()
        Else
            lUslugaKom.CssClass = "obszKomWazne"
            lUslugaKom.Text = "Wypełnij numer kartoteki"
        End If
    End Sub

    Private Sub bUsunUsluge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bUsunUsluge.Click
        ' The name box, not the number box, decides whether a record is attached.
        If tbNazwaUslugi.Text <> "" Then
            SQLCzyscKartotekeDostawy()
        Else
            lUslugaKom.CssClass = "obszKomWazne"
            lUslugaKom.Text = "Kartoteka artkyułu nie jest podłączona"
        End If
    End Sub

#End Region

#Region "Kategorie"

#Region "Drzewo Kategorii"
    ''' <summary>
    ''' Fills the edit controls from the clicked node.
    ''' </summary>
    Private Sub tvKategorieObslugaDrzewa_SelectedNodeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tvKategorieObslugaDrzewa.SelectedNodeChanged

        'sprawdzenie czy wybrany jest wezel Kategorie
        If tvKategorieObslugaDrzewa.SelectedNode.Value = "" Then
            ' The Checked value set here is overwritten by the tooltip test below; only
            ' Enabled=False survives for the node with an empty Value.
            cbCzyPodl.Checked = True
            cbCzyPodl.Enabled = False
        Else
            cbCzyPodl.Enabled = True
        End If

        tbNazwaGalezi.Text = tvKategorieObslugaDrzewa.SelectedNode.Text

        ' The tooltip must equal "Podłączona" exactly; any other text leaves the box unchecked.
        If tvKategorieObslugaDrzewa.SelectedNode.ImageToolTip = "Podłączona" Then
            cbCzyPodl.Checked = True
        Else
            cbCzyPodl.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' All category helpers read dlMagazyny.SelectedValue, so the tree is reloaded for the newly
    ''' chosen warehouse.
    ''' </summary>
    Private Sub dlMagazyny_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dlMagazyny.SelectedIndexChanged
        WypelnijDrzewoWielopoziomoweObslugiKat()
        tvKategorieObslugaDrzewa.ExpandAll()
    End Sub

#End Region

#Region "Procedury SQL"

    Private Sub WlaczKatTree(ByVal kodTree As String)
        Dim sqlConn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_WlaczKatTree", sqlConn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramKatName As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        paramKatName.Value = kodTree
        cmd.Parameters.Add(paramKatName)
        Dim paramMagj As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 14)
        ' SelectedValue is a string; the conversion to Decimal happens when the command runs, so a
        ' non-numeric value fails at ExecuteNonQuery.
        paramMagj.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(paramMagj)
        Try
            sqlConn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub
    Private Sub WylaczKatTree(ByVal kodTree As String)
        Dim sqlConn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_WylaczKatTree", sqlConn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramKatName As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        paramKatName.Value = kodTree
        cmd.Parameters.Add(paramKatName)
        Dim paramMagj As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 14)
        paramMagj.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(paramMagj)
        Try
            sqlConn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub
    Private Sub AktualizujNazweGalezi(ByVal kodTree As String)
        Dim sqlConn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_UpdateKatTreeAdm", sqlConn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramKatName As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        paramKatName.Value = kodTree
        cmd.Parameters.Add(paramKatName)
        Dim paramMagj As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 14)
        paramMagj.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(paramMagj)
        Try
            sqlConn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Calls a procedure only when the checkbox differs from the node's tooltip state. Example: box
    ''' checked and tooltip "Odłączona" calls WlaczKatTree; box checked and tooltip "Podłączona"
    ''' calls nothing.
    ''' </summary>
    Private Sub bZapiszKat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZapiszKat.Click
        Try
            If cbCzyPodl.Checked Then
                If tvKategorieObslugaDrzewa.SelectedNode.ImageToolTip = "Odłączona" Then
                    WlaczKatTree(tvKategorieObslugaDrzewa.SelectedNode.Value)
                End If
            Else
                If tvKategorieObslugaDrzewa.SelectedNode.ImageToolTip = "Podłączona" Then
                    WylaczKatTree(tvKategorieObslugaDrzewa.SelectedNode.Value)
                End If
            End If

            ' A rename runs only when the text box differs from the node text. If it fails after
            ' an enable or disable has already run, that earlier change stays.
            If tvKategorieObslugaDrzewa.SelectedNode.Text <> tbNazwaGalezi.Text Then
                ZmienNazweKat(tvKategorieObslugaDrzewa.SelectedNode.Value, tbNazwaGalezi.Text)
            End If

            lKattreeError.Text = "Zmiany zostały zapisane"
            WypelnijDrzewoWielopoziomoweObslugiKat()
            tvKategorieObslugaDrzewa.ExpandAll()

        Catch ex As Exception
            lKattreeError.Text = "Zmiany nie zostały zapisane"
        End Try
    End Sub

#Region "Zmiana/reset nazwy kategorii"

    Private Sub ZmienNazweKat(ByVal kodTree As String, ByVal nazwa As String)
        Dim sqlConn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_UpdateKatTreeAdm", sqlConn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramKatTree As New SqlParameter("@kod_tree", SqlDbType.VarChar, 30)
        paramKatTree.Value = kodTree
        cmd.Parameters.Add(paramKatTree)
        Dim paramMagazyny As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 14)
        paramMagazyny.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(paramMagazyny)
        Dim paramNazwa As New SqlParameter("@nazwa", SqlDbType.VarChar, 50)
        paramNazwa.Value = nazwa
        cmd.Parameters.Add(paramNazwa)

        Try
            sqlConn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' No value is assigned, so the function returns False, and bResetNazw_Click ignores it.
    ''' </summary>
    Private Function SqlPrzywrocNazwy() As Boolean
        Dim sqlConn As SqlConnection = Conn
        Dim cmd As New SqlCommand("SH_PrzywrocNazwyKatTree", sqlConn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim paramMagazyny As New SqlParameter("@id_magazynu", SqlDbType.VarChar, 18)
        paramMagazyny.Value = dlMagazyny.SelectedValue
        cmd.Parameters.Add(paramMagazyny)

        Try
            sqlConn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' There is no Try, so a SQL error skips the message and the reload.
    ''' </summary>
    Private Sub bResetNazw_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bResetNazw.Click
        SqlPrzywrocNazwy()
        lKattreeError.Text = "Oryginalne nazwy kategorii zostały przywrócone"
        WypelnijDrzewoWielopoziomoweObslugiKat()
        tvKategorieObslugaDrzewa.ExpandAll()
    End Sub

#End Region

#End Region

#End Region

#Region "Metatagi"
    ''' <summary>
    ''' Stores the description in Metatag(1) and the keywords in Metatag(2); there is no database
    ''' call here, and the message is shown every time.
    ''' </summary>
    Private Sub bZapiszMeta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZapiszMeta.Click
        Metatag(1) = tbMetaOpis.Text
        Metatag(2) = tbMetaSlowa.Text
        lInfoMeta.CssClass = "obszKomInfo"
        lInfoMeta.Text = "Zmiany zostały zapisane"
    End Sub
#End Region 'Metatagi


End Class
