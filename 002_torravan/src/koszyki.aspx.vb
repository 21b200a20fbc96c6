' Shows one shopping cart in the admin area: a header with its creation date, id, customer and
' status, and a grid of the cart's items. The cart id arrives through the session on the first
' request; it is then moved into ViewState, so later postbacks use only the page's own state.
' Page_Load fills the header, sets which grid columns show from a list-fields query and two
' parameter flags, and binds the items. RowCreated then sets up each row, and RowCommand opens or
' closes a description panel whose text ZaladujpOpis loads on demand. Each query method opens the
' connection returned by Conn, fills a table and closes it in a Finally block.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web

Public Class koszyki
    Inherits System.Web.UI.Page

    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lID As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lData As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lklientatxt As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lKlient As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lStatus As Global.System.Web.UI.WebControls.Label
    Protected WithEvents bListaKoszykow As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TableRow10 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell10 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents gvKoszyki As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents TableRow8 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lIlosc As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableRow9 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell8 As Global.System.Web.UI.WebControls.TableCell

    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "<db-user>"
    Dim haslo As String = "<db-password>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Page.IsPostBack = False Then
            ' On a first request the ViewState is still empty, so the id is copied from the
            ' session into ViewState and the session entry is removed, leaving ViewState as the
            ' only source on postbacks.
            If (ViewState("idKoszyka") Is Nothing) Then
                IdKoszyka = HttpContext.Current.Session("idKoszyka")
                HttpContext.Current.Session.Remove("idKoszyka")
            End If
            ' A reload finds the id already taken from the session; back to the carts list.
            If IdKoszyka = "" Then HttpContext.Current.Response.Redirect("~/Admin/zestawienia.aspx?s=6")
            ' WczytajDane reads row 0 of the header result, so it expects the header procedure to
            ' return at least one row for this id.
            WczytajDane()

            ' Only the first two rows of the list-fields table are used: item 3 becomes a column
            ' header and item 2 its sort expression. For example, one row shows column 4 only, two
            ' or more rows show columns 4 and 5, and no rows hides both.
            Dim tabPol As DataTable = OdczytPolListy()
            If (tabPol.Rows.Count = 0) Then
                gvKoszyki.Columns(4).Visible = False
                gvKoszyki.Columns(5).Visible = False
            ElseIf (tabPol.Rows.Count = 1) Then
                gvKoszyki.Columns(4).Visible = True
                gvKoszyki.Columns(4).HeaderText = tabPol.Rows(0).Item(3).ToString
                gvKoszyki.Columns(4).SortExpression = tabPol.Rows(0).Item(2).ToString
                gvKoszyki.Columns(5).Visible = False
            Else
                gvKoszyki.Columns(4).Visible = True
                gvKoszyki.Columns(4).HeaderText = tabPol.Rows(0).Item(3).ToString
                gvKoszyki.Columns(4).SortExpression = tabPol.Rows(0).Item(2).ToString
                gvKoszyki.Columns(5).Visible = True
                gvKoszyki.Columns(5).HeaderText = tabPol.Rows(1).Item(3).ToString
                gvKoszyki.Columns(5).SortExpression = tabPol.Rows(1).Item(2).ToString
            End If


            ' Exactly one of columns 2 and 3 is shown, chosen by this flag; ZaladujpOpis checks
            ' the same flag to pick which cell to copy, so both must stay in step.
            If Param(17) = "TAK" Then
                gvKoszyki.Columns(3).Visible = True
                gvKoszyki.Columns(2).Visible = False
            Else
                gvKoszyki.Columns(3).Visible = False
                gvKoszyki.Columns(2).Visible = True
            End If

            ' The same flag also decides in gvKoszyki_RowCreated whether the description buttons
            ' are wired, so column 12 and those buttons appear together.
            If Param(51) = "TAK" Then
                gvKoszyki.Columns(12).Visible = True
            Else
                gvKoszyki.Columns(12).Visible = False
            End If

            'Wczytanie koszyka
            gvKoszyki.DataSource = OdczytKoszyka(CType(IdKoszyka, Decimal))
            ' DataBind raises RowCreated for each row, and that handler reads the data keys
            ' INFO_RP and JEST_OPIS, so the items result must supply them.
            gvKoszyki.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Returns the cart header row or rows from a stored procedure keyed by the cart id. If the
    ''' query fails, the exception still propagates after the Finally block closes the connection.
    ''' </summary>
    Protected Function OdczytKoszykaInfo(ByVal numerKoszyka As Decimal) As DataTable
        Dim polaczenie As SqlConnection = Conn

        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectParamKoszykaAdm", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmid As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 14)
        prmid.Value = numerKoszyka
        cmd.Parameters.Add(prmid)

        da.SelectCommand = cmd
        Dim dt As New DataTable()

        Try
            polaczenie.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If (polaczenie.State = ConnectionState.Open) Then
                polaczenie.Close()
            End If
        End Try


        Return dt
    End Function

    Private Sub WczytajDane()
        Dim tabWartosci As DataTable = OdczytKoszykaInfo(CType(IdKoszyka, Decimal))
        ' The column values are assigned to the label text through implicit conversion. A database
        ' null in KLIENT is shown as "niezalogowany" instead.
        lData.Text = (tabWartosci.Rows(0).Item("UTWORZONY"))
        lID.Text = (tabWartosci.Rows(0).Item("ID_KOSZYKA"))
        If IsDBNull(tabWartosci.Rows(0).Item("KLIENT")) Then
            lKlient.Text = "niezalogowany"
        Else
            lKlient.Text = (tabWartosci.Rows(0).Item("KLIENT"))
        End If
        lStatus.Text = (tabWartosci.Rows(0).Item("STATUS"))

    End Sub

    ''' <summary>
    ''' Reads the configurable list fields with no parameters. Page_Load uses only the row count and
    ''' items 2 and 3 of the first two rows.
    ''' </summary>
    Private Function OdczytPolListy() As DataTable
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectPolaListyArtkulow", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim da As New SqlDataAdapter
        da.SelectCommand = cmd
        Dim dt As New DataTable()

        Try
            polaczenie.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If (polaczenie.State = ConnectionState.Open) Then
                polaczenie.Close()
            End If
        End Try


        Return dt
    End Function

    ''' <summary>
    ''' Get reads ViewState and falls back to the session when ViewState is empty, while Set writes
    ''' only to ViewState. If neither holds a value, Get returns Nothing, and in Visual Basic
    ''' Nothing = "" is True, so Page_Load redirects to the list.
    ''' </summary>
    Private Property IdKoszyka() As String
        Get
            Return CType(IIf(ViewState("idKoszyka") = Nothing, HttpContext.Current.Session("idKoszyka"), ViewState("idKoszyka")), String)
        End Get
        Set(ByVal value As String)
            ViewState("idKoszyka") = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the procedure for its output parameter, not a result set. A database null comes back as
    ''' an empty string, and any other value is returned converted to String.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectParametr", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmIdParametru As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        prmIdParametru.Value = parametr
        cmd.Parameters.Add(prmIdParametru)

        Dim prmWartosc As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        prmWartosc.Direction = ParameterDirection.Output
        cmd.Parameters.Add(prmWartosc)

        Try
            polaczenie.Open()
            cmd.ExecuteNonQuery()
        Finally
            If (polaczenie.State = ConnectionState.Open) Then
                polaczenie.Close()
            End If
        End Try


        If IsDBNull(prmWartosc.Value) Then
            Return ""
        Else
            Return prmWartosc.Value
        End If
    End Function

    ''' <summary>
    ''' Gets the cart's item rows for the grid, passing the configured store database name together
    ''' with the cart id.
    ''' </summary>
    Private Function OdczytKoszyka(ByVal numerKoszyka As Decimal) As DataTable
        Dim polaczenie As SqlConnection = Conn


        Dim da As New SqlDataAdapter
        Dim cmd As New SqlCommand("SH_SelectPozycjeKoszykaView", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmBazaMag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        prmBazaMag.Value = bazamag
        cmd.Parameters.Add(prmBazaMag)

        Dim prmid As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 18)
        prmid.Value = numerKoszyka
        cmd.Parameters.Add(prmid)

        da.SelectCommand = cmd
        Dim dt As New DataTable()

        Try
            polaczenie.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If (polaczenie.State = ConnectionState.Open) Then
                polaczenie.Close()
            End If
        End Try


        Return dt
    End Function

    ''' <summary>
    ''' CommandArgument holds the row index set in gvKoszyki_RowCreated. Column 1 holds each row's
    ''' description panel and is visible only while a panel is open.
    ''' </summary>
    Private Sub gvKoszyki_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvKoszyki.RowCommand
        If e.CommandName = "Opis" Then
            Dim nrRowPokazOpis As Integer = Convert.ToInt32(e.CommandArgument)
            Dim newRow As GridViewRow
            'Zamykamy Panel każdego wiersza
            If Me.gvKoszyki.Columns(1).Visible = True Then
                ' The open row is the one whose arrow image is visible. For example, with row 2
                ' open, clicking row 5 hides row 2 and loads row 5, while clicking row 2 again
                ' hides it and hides column 1.
                For Each newRow In Me.gvKoszyki.Rows
                    Dim imgStrzalka As Image = CType(newRow.FindControl("imgStrzalka"), Image)
                    If (imgStrzalka.Visible = True) Then
                        If newRow.RowIndex = nrRowPokazOpis Then
                            Dim pOpis As Panel = CType(newRow.FindControl("pOpis"), Panel)
                            pOpis.Visible = False
                            imgStrzalka.Visible = False
                            Me.gvKoszyki.Columns(1).Visible = False
                        Else
                            imgStrzalka.Visible = False
                            Dim pOpiss As Panel = CType(newRow.FindControl("pOpis"), Panel)
                            pOpiss.Visible = False
                            ZaladujpOpis(nrRowPokazOpis)
                        End If
                    End If
                Next
            Else
                ' Column 1 is hidden, so no panel is open; the column is shown and the clicked
                ' row's panel is loaded.
                Me.gvKoszyki.Columns(1).Visible = True
                ZaladujpOpis(nrRowPokazOpis)
            End If
        ElseIf e.CommandName = "Zamknij" Then
            ' Closing hides this row's panel and arrow, and hides column 1 as a whole, because
            ' only one panel is open at a time.
            Dim rowIndexOpis As Integer = Convert.ToInt32(e.CommandArgument)
            Dim pOpis As Panel = CType(Me.gvKoszyki.Rows(rowIndexOpis).FindControl("pOpis"), Panel)
            pOpis.Visible = False
            Me.gvKoszyki.Columns(1).Visible = False

            Dim imgStrzalka As Image = CType(Me.gvKoszyki.Rows(rowIndexOpis).FindControl("imgStrzalka"), Image)
            imgStrzalka.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the panel for one row, fills its text box with the stored description and moves focus
    ''' there. The item id comes from the grid's data keys, so ID_POZYCJI_KOSZYKA must be among the
    ''' key names.
    ''' </summary>
    Private Sub ZaladujpOpis(ByVal rowIndex As Integer)
        Dim idPozycji As Integer = Convert.ToInt32(Me.gvKoszyki.DataKeys(rowIndex).Item("ID_POZYCJI_KOSZYKA").ToString)

        Dim pOpis As Panel = CType(Me.gvKoszyki.Rows(rowIndex).FindControl("pOpis"), Panel)
        pOpis.Visible = True
        pOpis.CssClass = "pOpis"

        Dim imgStrzalka As Image = CType(Me.gvKoszyki.Rows(rowIndex).FindControl("imgStrzalka"), Image)
        imgStrzalka.Visible = True

        Dim tbOpis As TextBox = CType(Me.gvKoszyki.Rows(rowIndex).FindControl("tbOpis"), TextBox)
        tbOpis.Text = OdczytajOpis(idPozycji)
        tbOpis.Focus()

        Dim labelOpis As Label = CType(Me.gvKoszyki.Rows(rowIndex).FindControl("lOpis"), Label)

        ' Copies the item's text from whichever of cells 2 and 3 Page_Load left visible, using the
        ' same flag.
        If Param(17) = "TAK" Then
            labelOpis.Text = Me.gvKoszyki.Rows(rowIndex).Cells(3).Text
        Else
            labelOpis.Text = Me.gvKoszyki.Rows(rowIndex).Cells(2).Text
        End If
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row, or an empty string when the procedure finds no
    ''' row for the item.
    ''' </summary>
    Protected Function OdczytajOpis(ByVal idPozycji As Decimal) As String
        Dim polaczenie As SqlConnection = Conn

        Dim cmd As New SqlCommand("SH_SelectPozycjaKoszykaOpis", polaczenie)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmId As New SqlParameter("@id_pozycji_koszyka", SqlDbType.Decimal, 14)
        prmId.Value = idPozycji
        cmd.Parameters.Add(prmId)

        Dim dt As New DataTable()

        Dim da As New SqlDataAdapter
        da.SelectCommand = cmd
        Try
            polaczenie.Open()
            da.Fill(dt)
        Finally
            da.Dispose()
            If (polaczenie.State = ConnectionState.Open) Then
                polaczenie.Close()
            End If
        End Try

        If dt.Rows.Count > 0 Then
            Return dt.Rows(0).Item(0).ToString
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Runs for each created row and handles only data rows. It adds hover script calls to the
    ''' tooltip and exit page functions, with a message chosen by the trimmed INFO_RP key. Values
    ''' other than R, P and RP add no script.
    ''' </summary>
    Private Sub gvKoszyki_RowCreated(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvKoszyki.RowCreated
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lInforp As Label = CType(e.Row.FindControl("lInforp"), Label)
            If GlobalMod.Klucze(gvKoszyki, e.Row).Item("INFO_RP").ToString.Trim = "R" Then
                lInforp.Attributes.Add("onmouseover", "tooltip('W pozycji uwzględniono rabat');")
                lInforp.Attributes.Add("onmouseout", "exit();")
            ElseIf GlobalMod.Klucze(gvKoszyki, e.Row).Item("INFO_RP").ToString.Trim = "P" Then
                lInforp.Attributes.Add("onmouseover", "tooltip('Pozycja w cenie promocyjnej');")
                lInforp.Attributes.Add("onmouseout", "exit();")
            ElseIf GlobalMod.Klucze(gvKoszyki, e.Row).Item("INFO_RP").ToString.Trim = "RP" Then
                lInforp.Attributes.Add("onmouseover", "tooltip('Pozycja w cenie promocyjnej <BR />z uwzględnieniem rabatu');")
                lInforp.Attributes.Add("onmouseout", "exit();")
            End If

            If Param(51) = "TAK" Then
                'Opis======================================================
                Dim bOpis As ImageButton = CType(e.Row.FindControl("bOpis"), ImageButton)
                ' The row index stored here is what gvKoszyki_RowCommand converts back with
                ' Convert.ToInt32.
                bOpis.CommandArgument = e.Row.RowIndex

                Dim ibZamknij As ImageButton = CType(e.Row.FindControl("ibZamknij"), ImageButton)
                ibZamknij.CommandArgument = e.Row.RowIndex

                ' A JEST_OPIS value above zero means a description is stored, so the button gets
                ' the marker image. Otherwise the button is hidden and the row cannot open a
                ' panel.
                If (GlobalMod.Klucze(gvKoszyki, e.Row).Item("JEST_OPIS") > 0) Then
                    'Sprawdzamy, czy dla wiersza jest opis w bazie
                    Dim bOpisjest As ImageButton = CType(e.Row.FindControl("bOpis"), ImageButton)
                    bOpisjest.ImageUrl = "~/Obrazki/opis_pozycji_jest.gif"
                    bOpisjest.ToolTip = "Pokaż opis pozycji"
                Else
                    Dim bOpisjest As ImageButton = CType(e.Row.FindControl("bOpis"), ImageButton)
                    bOpisjest.Visible = False
                End If

            End If
        End If
    End Sub

    Private Sub bListaKoszykow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bListaKoszykow.Click
        ' Passing False lets the current request finish instead of ending the response at once,
        ' unlike the redirect in Page_Load.
        HttpContext.Current.Response.Redirect("~/Admin/zestawienia.aspx?s=6", False)
    End Sub
End Class
