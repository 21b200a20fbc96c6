' Acts as the shared master page that checks access on every request and then builds the common
' header, menu, message area and cart notices. During Init it looks at the last segment of the
' request path and at Session("idUzytkownika") to decide whether to send the visitor back to
' default.aspx. It also checks the database session through a stored procedure, ending the ASP.NET
' session when that check returns "FALSE". Load sets which links are shown from session flags and
' fills the message and open-cart panels. Every database helper opens the connection from
' GlobalMod.Conn, runs one stored procedure and closes it in a Finally block, and output
' parameters are read only after the connection is closed.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web
Imports torravan.GlobalMod
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Main
    Inherits System.Web.UI.MasterPage

    ''' <summary>
    ''' Compared only with "TAK" and "NIE" in Page_Init; any other value skips both login redirects.
    ''' </summary>
    Private b2b As String = GlobalMod.Param(8)
    ''' <summary>
    ''' Read from the query string or form field "k" when the page object is created.
    ''' WypelnijDaneAdresowe compares this string with numbers through late-bound conversion, so a
    ''' non-numeric value throws there.
    ''' </summary>
    Private komunikat As String = System.Web.HttpContext.Current.Request.Params.Item("k")

    ''' <summary>
    ''' Runs before Page_Load, so a redirect issued here ends the response before any control on the
    ''' page is filled.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init

        Image1.ImageUrl = Page.ClientScript.GetWebResourceUrl(GetType(Main), "torravan.torravan_m.gif")

        ' Splits the request path on "/" and uses the last element as the page name; for example
        ' "/sklep/Info/info.aspx" gives {"", "sklep", "Info", "info.aspx"} and the name
        ' "info.aspx".
        Dim bie_strone As String = System.Web.HttpContext.Current.Request.Path
        Dim ltabElem() As String = bie_strone.Split(New Char() {"/"c})

        ' This comparison is case-sensitive, unlike the lowercased list below, so "Tech.aspx" does
        ' not get the exemption from the login and menu rules.
        If ltabElem(ltabElem.Length - 1) = "tech.aspx" Or (ltabElem(ltabElem.Length - 1) = "b2b.aspx") Then
        Else
            ' When b2b is "TAK", every page except the two exempt ones needs a logged-in user.
            ' When it is "NIE", only the listed account and document pages need one.
            If Me.b2b = "TAK" And System.Web.HttpContext.Current.Session("idUzytkownika") = 0 Then
                'Trzeba zalogować się
                System.Web.HttpContext.Current.Response.Redirect("~/default.aspx") 'Przekierowuje do głównej strony
            ElseIf Me.b2b = "NIE" And System.Web.HttpContext.Current.Session("idUzytkownika") = 0 Then
                'czy nie ma wymagań do zalogowania się
                If ltabElem(ltabElem.Length - 1).ToLowerInvariant() = "uzytkownikzmiana.aspx" Or _
                    ltabElem(ltabElem.Length - 1).ToLowerInvariant() = "faktury.aspx" Or _
                    ltabElem(ltabElem.Length - 1).ToLowerInvariant() = "zamowienia.aspx" Or _
                    ltabElem(ltabElem.Length - 1).ToLowerInvariant() = "dokmag.aspx" Or _
                    ltabElem(ltabElem.Length - 1).ToLowerInvariant() = "podgladfak.aspx" Or _
                    ltabElem(ltabElem.Length - 1).ToLowerInvariant() = "podgladwz.aspx" Or _
                    ltabElem(ltabElem.Length - 1).ToLowerInvariant() = "podgladzam.aspx" Then
                    ' The single-argument Redirect ends the response, so the menu code below does
                    ' not run for a redirected request.
                    System.Web.HttpContext.Current.Response.Redirect("~/default.aspx") 'Przekierowuje do głównej strony
                End If
            End If

            ' The info and confirmation pages are shown without the main menu.
            If ltabElem(ltabElem.Length - 1) = "info.aspx" Or (ltabElem(ltabElem.Length - 1) = "potwierdzenie.aspx") Then
                mainmenu.Visible = False
            Else
                mainmenu.Visible = True
            End If
        End If

        'Sprawdza czy użytkownik jest uprawniony oraz zalogowany
        If System.Web.HttpContext.Current.Session("idUzytkownika") = 1 Then
            ' The database session row is deleted first, while Session("idSesji") is still
            ' readable; after Abandon that value would no longer be there to pass to the
            ' procedure.
            UsunSesje()
            System.Web.HttpContext.Current.Session.Abandon()
            System.Web.HttpContext.Current.Response.Redirect("~/default.aspx", True)
        ElseIf System.Web.HttpContext.Current.Session("idUzytkownika") > 1 _
            And System.Web.HttpContext.Current.Session("idSesji") <> "" Then
            ' Only the exact string "FALSE" ends the session; any other output, including an empty
            ' one, lets the request continue.
            If SprawdzSesje(System.Web.HttpContext.Current.Session("idSesji")) = "FALSE" Then
                System.Web.HttpContext.Current.Session.Abandon()
                ' Sends the visitor to the info page with message id 41 after the session is
                ' dropped.
                System.Web.HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=41")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the visible parts of the layout. Most of this work runs only on the first request, and
    ''' postbacks keep the values through view state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The cart link appears only while the session holds a non-zero cart id.
        If System.Web.HttpContext.Current.Session("idKoszyka") = 0 Then
            lbKoszyk.Visible = False
        Else
            lbKoszyk.Visible = True
        End If

        'Jeżeli nie jest włączona opcja wyświetlania nagłówka/stopki to usuwa div z nagłówkiem
        'Jest to zrobione w ten sposób żeby zachować odstępy pomiędzy elementami strony

        If Not Page.IsPostBack Then

            ' When Param(57) is "NIE", the whole header div is hidden instead of only being
            ' emptied, which keeps the page spacing. Otherwise the header text, the logo and the
            ' regulations link are all built from GlobalMod values.
            If GlobalMod.Param(57) = "NIE" Then
                divNaglowek.Visible = False
            Else
                'Wstaw nagłówek
                lNaglowek.Text = ZawinTekst(GlobalMod.Naglowek)

                'Wstaw logo
                imgLogo.ImageUrl = "~/Obrazki/" & GlobalMod.Param(29)

                'Podłącz regulamin
                hlRegulamin.NavigateUrl = "~/Obrazki/" & GlobalMod.Param(10)
            End If

            'Opis strony głównej
            liOpis.Text = Komunikaty.Odczytaj(101)

            'Obsługa zależności widocznościowych związanych z logowaniem
            If System.Web.HttpContext.Current.Session("idUzytkownika") > 1 Then
                ' lbZaloguj works as the logout button here; its click handler calls Wyloguj.
                lbZaloguj.Visible = True
                lbKonto.Visible = True
                'OBSŁUGA USTAWIEŃ PROGRAMU
                If System.Web.HttpContext.Current.Session("CzyZamowienia") = "TAK" Then
                    lbZamowienia.Visible = True
                Else
                    lbZamowienia.Visible = False
                End If

                ' A "NIE" in CzyCeny hides the invoices link whatever CzyFaktury says.
                If System.Web.HttpContext.Current.Session("CzyCeny") = "NIE" Then
                    lbFaktury.Visible = False
                ElseIf System.Web.HttpContext.Current.Session("CzyFaktury") = "TAK" Then
                    lbFaktury.Visible = True
                Else
                    lbFaktury.Visible = False
                End If

                If System.Web.HttpContext.Current.Session("CzyWz") = "TAK" Then
                    lbDokMag.Visible = True
                Else
                    lbDokMag.Visible = False
                End If

                ' Sets lText and lKoszyki, which the visibility checks just below read, so it must
                ' run before them.
                WypelnijDaneAdresowe()
            Else
                ' Visitor without a user id above 1: shows the log-in prompt and hides the account
                ' and logout links.
                lText.CssClass = "obszKomNeutral"
                lText.Text = Komunikaty.Odczytaj(102) 'Zaloguj się
                lbKonto.Visible = False
                lbZaloguj.Visible = False
            End If

            ' The message table is hidden when neither branch above put any text in lText.
            If lText.Text = "" Then
                tabKomunikaty.Visible = False
            Else
                tabKomunikaty.Visible = True
            End If

            ' lKoszyki is only filled by WypelnijDaneAdresowe, so for visitors who are not logged
            ' in the open-cart table normally stays hidden.
            If lKoszyki.Text = "" Then
                tabKoszyki.Visible = False
            Else
                tabKoszyki.Visible = True
            End If

            ' "oui" adds nothing, "D-oui" adds a gray notice, and any other value, including a
            ' missing one, adds the red notice to cell1.
            If Application("weryfikacja") = "oui" Then
            ElseIf Application("weryfikacja") = "D-oui" Then

                Dim labelNag As New Label
                cell1.Controls.Add(labelNag)

                labelNag.ForeColor() = System.Drawing.Color.Gray
                labelNag.Font.Size() = 13
                labelNag.Font.Bold() = True
                Dim myfonts() As String = {"Verdana", "Arial", "Tahoma", "Helvetica", "Sans-Serif"}
                labelNag.Font.Names() = myfonts

                labelNag.Text = "Korzystamy z systemu obsługi transakcji internetowych Torravan, " & _
                "który możesz nabyć również u nas."

            Else
                Dim labelNag As New Label
                cell1.Controls.Add(labelNag)

                labelNag.ForeColor() = System.Drawing.Color.Red
                labelNag.Font.Size() = 13
                labelNag.Font.Bold() = True
                Dim myfonts() As String = {"Verdana", "Arial", "Tahoma", "Helvetica", "Sans-Serif"}
                labelNag.Font.Names() = myfonts

                labelNag.Text = "Ten program nie został jeszcze zarejestrowany i nie może być używany w celach komercyjnych"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Name is the full manifest resource name, e.g. "torravan.torravan_m.gif"; an unknown name yields no
    ''' stream and the Bitmap constructor throws.
    ''' </summary>
    Public Function EmbeddedImage(Name As String) As System.Drawing.Bitmap
        ' The Bitmap wraps the resource stream, so the caller owns the returned image and should
        ' dispose it.
        Return New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Name))
    End Function

    Private Function SprawdzSesje(ByVal idSesji As String) As String

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable

        Dim Cmd As New SqlCommand("SH_IfIstniejeSesja", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim paramRes As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramRes.Value = idSesji
        Cmd.Parameters.Add(paramRes)

        Dim param2 As New SqlParameter("@komunikat", SqlDbType.VarChar, 5)
        param2.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(param2)

        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Dim res As String = param2.Value.ToString
        Return res
    End Function

    'Czyści dane w koszyku
    Private Sub OproznijKoszyk()
        Dim Conn As SqlConnection = GlobalMod.Conn

        Dim Cmd As New SqlCommand("SH_DeleteKoszyk", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        param1.Value = System.Web.HttpContext.Current.Session("idKoszyka")
        Cmd.Parameters.Add(param1)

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
    ''' The logout event is logged first, while the session id and user id are still in Session.
    ''' Then the database session row is removed, the ASP.NET session is abandoned and the visitor
    ''' is sent to default.aspx.
    ''' </summary>
    Private Sub Wyloguj()
        'Zapisuje zdarzenie Wyloguj
        DodajZdarzenie(2)
        'Czyści sesję
        If System.Web.HttpContext.Current.Session("idSesji") <> "" Then UsunSesje()
        ' Abandon follows UsunSesje because that procedure reads Session("idSesji").
        System.Web.HttpContext.Current.Session.Abandon()
        System.Web.HttpContext.Current.Response.Redirect("~/default.aspx")
    End Sub

    ''' <summary>
    ''' Deletes the database session row identified by Session("idSesji"); Page_Init and Wyloguj
    ''' both call it before abandoning the ASP.NET session.
    ''' </summary>
    Private Sub UsunSesje()
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Cmd As New SqlCommand("SH_DeleteSesja", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param1.Value = System.Web.HttpContext.Current.Session("idSesji")
        Cmd.Parameters.Add(param1)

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
    ''' Logs out any user id above 0.
    ''' </summary>
    Protected Sub lbZaloguj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbZaloguj.Click
        'Przycisk wyloguj został kliknięty
        If System.Web.HttpContext.Current.Session("idUzytkownika") > 0 Then
            Wyloguj()
        End If
    End Sub

    ''' <summary>
    ''' Inserts a session row for the given user and IP and returns the session id that the
    ''' procedure writes to its output parameter. The IP parameter holds at most 15 characters, the
    ''' length of a dotted IPv4 address.
    ''' </summary>
    Public Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Cmd As New SqlCommand("SH_InsertSesja", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param1.Value = idUzytkownika
        Cmd.Parameters.Add(param1)

        Dim param2 As New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        param2.Value = IP
        Cmd.Parameters.Add(param2)

        Dim paramRes As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramRes.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(paramRes)

        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        Dim ID As String = CType(paramRes.Value, String)
        Return ID

    End Function

    ''' <summary>
    ''' Passes the current session id and user id to the procedure, which updates the cart rows with
    ''' that user id.
    ''' </summary>
    Private Sub AktualizujIdUzytkownikaKoszyk()
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Cmd As New SqlCommand("SH_UpdateKoszykIdUzytkownika", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim paramRes As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        paramRes.Value = System.Web.HttpContext.Current.Session("idSesji")
        Cmd.Parameters.Add(paramRes)

        Dim param1 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        param1.Value = System.Web.HttpContext.Current.Session("idUzytkownika")
        Cmd.Parameters.Add(param1)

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
    ''' Returns the text the procedure builds for the user's carts in the session's warehouse, at
    ''' most 500 characters. A DBNull output becomes "", which WypelnijDaneAdresowe reads as no open
    ''' carts.
    ''' </summary>
    Protected Function ListaNiepotwierdzonychKoszykow() As String

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Cmd As New SqlCommand("SH_SelectKoszykiNiepotwUser", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim param3 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        param3.Value = System.Web.HttpContext.Current.Session("idUzytkownika")
        Cmd.Parameters.Add(param3)

        Dim param4 As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        param4.Value = System.Web.HttpContext.Current.Session("Magazyn")
        Cmd.Parameters.Add(param4)

        Dim param2 As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        param2.Value = GlobalMod.Bazamag
        Cmd.Parameters.Add(param2)

        Dim param1 As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        param1.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(param1)

        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try

        If IsDBNull(param1.Value) Then
            Return ""
        End If

        Dim Lista As String = CType(param1.Value, String)
        Return Lista
    End Function

    Private Sub WypelnijDaneAdresowe()

        ' For example, k=1 shows the neutral log-in message 102, k=5 shows message 5 with its own
        ' style, and k=0 shows 107 when sales are blocked or 105 otherwise.
        If komunikat <> 0 Then
            If komunikat = 1 Then
                lText.CssClass = "obszKomNeutral"
                lText.Text = Komunikaty.Odczytaj(102)
            Else
                lText.CssClass = Komunikaty.Styl(komunikat)
                lText.Text = Komunikaty.Odczytaj(komunikat)
            End If
        Else
            lText.CssClass = "obszKomNeutral"
            If System.Web.HttpContext.Current.Session("CzyBlokowacSprzedaz") = "TAK" Then
                lText.Text = Komunikaty.Odczytaj(107) 'Brak oferty
            Else
                lText.Text = Komunikaty.Odczytaj(105) 'Witaj
            End If
        End If


        ' A user who already has an active cart gets no list. Otherwise the open-cart list is
        ' fetched, and the table is shown only when that list is not empty.
        If System.Web.HttpContext.Current.Session("idUzytkownika") > 1 Then
            If System.Web.HttpContext.Current.Session("idKoszyka") > 0 Then
                lKoszyki.Text = ""
                tabKoszyki.Visible = False
            Else
                Dim KoszykJuzIstniejeKomunikat As String = ListaNiepotwierdzonychKoszykow

                If KoszykJuzIstniejeKomunikat <> "" Then
                    tabKoszyki.Visible = True
                    lKoszyki.Text = KoszykJuzIstniejeKomunikat
                Else
                    lKoszyki.Text = ""
                    tabKoszyki.Visible = False
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Logs the event through a stored procedure that also returns a time string and a user name.
    ''' For event ids 7 and 8, those two outputs are passed to Email, which sends a message.
    ''' </summary>
    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal)

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Cmd As New SqlCommand("SH_InsertZdarzenie", Conn)
        Cmd.CommandType = CommandType.StoredProcedure

        Dim param4 As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        param4.Value = System.Web.HttpContext.Current.Session("idSesji")
        Cmd.Parameters.Add(param4)

        Dim param2 As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        param2.Value = idZdarzenia
        Cmd.Parameters.Add(param2)

        Dim param7 As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)
        ' A missing user id is sent as 0, so events can be logged before anyone logs in.
        If System.Web.HttpContext.Current.Session("idUzytkownika") Is Nothing Then
            param7.Value = 0
        Else
            param7.Value = System.Web.HttpContext.Current.Session("idUzytkownika")
        End If
        Cmd.Parameters.Add(param7)

        Dim param1 As New SqlParameter("@czas", SqlDbType.VarChar, 19)
        param1.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(param1)

        Dim param6 As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        param6.Direction = ParameterDirection.Output
        Cmd.Parameters.Add(param6)

        'Jeżeli idKoszyka = "" to wstaw null do bazy.
        Dim param3 As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' With no cart in the session, the column gets DBNull instead of a number.
        param3.Value = IIf(System.Web.HttpContext.Current.Session("idKoszyka") Is Nothing, DBNull.Value, System.Web.HttpContext.Current.Session("idKoszyka")) 'KoszykID
        Cmd.Parameters.Add(param3)

        'Uruchom polecenie
        Try
            Conn.Open()
            Cmd.ExecuteNonQuery()

            ' The mail is sent inside the Try block, so the connection stays open while it goes
            ' out. The Finally block still closes it if sending throws.
            If idZdarzenia = 7 Or idZdarzenia = 8 Then

                'powiadom kupującego o zamówieniu
                Dim em As New Email(System.Web.HttpContext.Current.Session("idSesji"), _
                                     idZdarzenia, _
                                     CStr(param6.Value), _
                                     CStr(param1.Value), _
                                     "", _
                                     System.Web.HttpContext.Current.Session("CzyPokazywacRabat"), _
                                     "")
                em.WyslijMaila()
            End If
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Converts line breaks to HTML breaks; on Windows "A" &amp; vbCrLf &amp; "B" becomes
    ''' "A&lt;br/&gt;B", while a bare line feed is left unchanged.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim tmp As String = System.Environment.NewLine
        Dim nowytekst As String = tekst.Replace(tmp, "<br/>")
        Return nowytekst
    End Function

    ''' <summary>
    ''' Loads both the CSS class and the text for one message id.
    ''' </summary>
    Private Sub ZaladujKomunikat(ByVal idKomunikatu As Decimal)
        lText.CssClass = Komunikaty.Styl(idKomunikatu)
        lText.Text = Komunikaty.Odczytaj(idKomunikatu)
    End Sub

    ''' <summary>
    ''' Logs the exception message with its stack trace, sets status 200 and reloads the same page.
    ''' Request.Path has no query string, so parameters such as "k" are dropped on that reload.
    ''' </summary>
    Protected Sub ScriptManager1_AsyncPostBackError(ByVal sender As Object, ByVal e As AsyncPostBackErrorEventArgs) Handles tsm.AsyncPostBackError

        Log.Zapisz(e.Exception.Message + e.Exception.StackTrace, _
                   Me.Application("vbazamag"), _
                   "ScriptManagerError_AsyncPostBackError")

        Response.StatusCode = 200
        Dim strona As String = HttpContext.Current.Request.Path
        HttpContext.Current.Response.Redirect(strona, True)
    End Sub

End Class
