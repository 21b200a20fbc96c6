' Runs a B2B login page. On the first request it hides a master-page link, fills the master's
' message label and shows a text read from the database. The login button calls a stored procedure
' that returns the user's data as output parameters, and Login packs these into an ArrayList by
' fixed positions. bZaloguj_Click reads those positions to choose between rejection, an
' administrator path and a customer path. Both login paths remove the user's earlier session rows
' when asked to, store values in the ASP.NET session, write a session row and log an event before
' redirecting. Every database helper opens GlobalMod.Conn just before its call and closes it in a
' Finally block, so the calls must run one after another.
Imports System.Data
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient

Partial Public Class b2b
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Field initializers run each time the page object is built, so these settings are read once
    ''' per request.
    ''' </summary>
    Dim serwer As String = Odczytaj("serwer")
    Dim baza As String = Odczytaj("bazasklep")
    Dim uzytkownik As String = "shopuser"
    Dim haslo As String = "<db-password>"
    Dim bazamag As String = Odczytaj("bazamag")

    ''' <summary>
    ''' Init runs before Load. An application-wide wersjaOk of "N" or "X" redirects to the error
    ''' page with that letter as id. Any other value, including an unset one, lets the page set its
    ''' title and meta tags.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        If Application("wersjaOk") = "N" Then
            ' Passing False does not end the response at once, so the rest of the page life cycle
            ' still runs after the redirect is set.
            Current.Response.Redirect("~/Info/blad.aspx?id=N", False)
        ElseIf Application("wersjaOk") = "X" Then
            Current.Response.Redirect("~/Info/blad.aspx?id=X", False)
        Else
            Page.Header.Title = Param(22)
            ' Writes a description and a keywords meta element as raw markup into lmeta, separated
            ' by a line break.
            lmeta.Text = "<meta name=""description"" content=""" + Metatag(1) + """ />" _
                + vbCrLf + "<meta name=""keywords"" content=""" + Metatag(2) + """ />"
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This work runs only on the first GET. On a postback the labels keep their view-state
        ' text and the click handler runs instead.
        If Not Page.IsPostBack Then
            Dim lb As HtmlControls.HtmlAnchor
            ' The search walks the master page's whole control tree, because FindControl on the
            ' master only looks inside its own naming container. If no control has this ID, lb is
            ' Nothing and the next line throws.
            lb = FindControlRecursive(Master, "lbArtykuly")
            lb.Visible = False
            '-------------- ZAŁADOWANIE KOMUNIKATÓW ------------------
            ZaladujKomunikat(2)
            ' Line breaks in the database text become <br/> before the text goes into the label.
            lb2b.Text = ZawinTekst(OdczytajKomunikatB2B())
        End If
    End Sub

    ''' <summary>
    ''' Fetches message 6 through RT_SelectKomunikaty. Returns the first column of the first row, or
    ''' an empty string when no row or a NULL comes back.
    ''' </summary>
    Protected Function OdczytajKomunikatB2B() As String
        Dim Ad1 As New SqlDataAdapter
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("RT_SelectKomunikaty", Conn)
        Command.CommandType = CommandType.StoredProcedure
        Ad1.SelectCommand = Command
        ''''''''''''''''''''''''''''''''' PARAMETRY '''''''''''''''''''''''''''''''''


        Dim idKomunikatu As New SqlParameter("@id_komunikatu", SqlDbType.Decimal, 4)
        idKomunikatu.Value = 6
        Command.Parameters.Add(idKomunikatu)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim table As DataTable
        table = New DataTable

        Dim Tekst As String
        ' The Finally closes the shared connection even when Fill throws, so the next helper can
        ' open it again. The exception still reaches the caller.
        Try
            Conn.Open()
            Ad1.Fill(table)
        Finally
            Ad1.Dispose()
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        If table Is Nothing OrElse table.Rows.Count = 0 Then
            Tekst = ""
        Else
            ' IIf evaluates both branches, which is harmless here because reading the cell has no
            ' side effects. The Object result is converted to String on assignment.
            Tekst = IIf(IsDBNull(table.Rows(0)(0)), "", table.Rows(0)(0))
        End If

        Return Tekst
    End Function

    ''' <summary>
    ''' Only the server's Environment.NewLine sequence is replaced. With CR LF, "a" CR LF "b"
    ''' becomes "a&lt;br/&gt;b", while a lone LF stays as it is.
    ''' </summary>
    Private Function ZawinTekst(ByVal tekst As String) As String
        Dim crLf As String = Environment.NewLine
        Return tekst.Replace(crLf, "<br/>")
    End Function

    ''' <summary>
    ''' Sets the CSS class and the text of the master page's lText label from Komunikaty for the
    ''' given id. It throws if the master has no lText control, because FindControlRecursive then
    ''' returns Nothing.
    ''' </summary>
    Private Sub ZaladujKomunikat(ByVal idKomunikatu As Decimal)
        Dim lt As System.Web.UI.WebControls.Label
        lt = FindControlRecursive(Master, "lText")
        lt.CssClass = Komunikaty.Styl(idKomunikatu)
        lt.Text = Komunikaty.Odczytaj(idKomunikatu)
    End Sub

    ''' <summary>
    ''' Searches depth-first and checks each control before its children, so the first match in tree
    ''' order wins. Two controls with the same ID in different naming containers therefore resolve
    ''' to the one met first. Returns Nothing when nothing matches.
    ''' </summary>
    Protected Function FindControlRecursive(root As Control, id As String) As Control
        If root.ID = id Then
            Return root
        End If

        For Each ctl As Control In root.Controls

            Dim foundCtl As Control = FindControlRecursive(ctl, id)

            If foundCtl IsNot Nothing Then
                Return foundCtl
            End If
        Next

        Return Nothing
    End Function

    Function Login(ByVal sLogin As String, ByVal sHaslo As String) As ArrayList
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_LogowanieUzytkownika", Conn)
        Command.CommandType = CommandType.StoredProcedure
        'PARAMETRY
        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        Command.Parameters.Add(baza_mag)

        Dim zmLogin As New SqlParameter("@login", SqlDbType.VarChar, 50)
        zmLogin.Value = sLogin
        Command.Parameters.Add(zmLogin)

        ' The password parameter is declared VarChar(20), so a longer input is cut to 20
        ' characters when sent.
        Dim zmHaslo As New SqlParameter("@haslo", SqlDbType.VarChar, 20)
        zmHaslo.Value = sHaslo
        Command.Parameters.Add(zmHaslo)

        Dim czyRabatNaZam As New SqlParameter("@czy_rabat_na_zam", SqlDbType.VarChar, 50)
        czyRabatNaZam.Value = Param(42)
        Command.Parameters.Add(czyRabatNaZam)

        'WYJSCIOWE
        Dim idu As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        idu.Direction = ParameterDirection.Output
        Command.Parameters.Add(idu)

        ' Variable-length output parameters need a Size, and that Size caps what comes back, for
        ' example 81 characters for the user name.
        Dim uzy As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        uzy.Direction = ParameterDirection.Output
        Command.Parameters.Add(uzy)

        Dim idg As New SqlParameter("@id_grupy", SqlDbType.Decimal, 9)
        idg.Direction = ParameterDirection.Output
        Command.Parameters.Add(idg)

        Dim czyMag As New SqlParameter("@czy_magazyny", SqlDbType.VarChar, 3)
        czyMag.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyMag)

        Dim czyStan As New SqlParameter("@czy_stany", SqlDbType.VarChar, 3)
        czyStan.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyStan)

        Dim czyZam As New SqlParameter("@czy_zamowienia", SqlDbType.VarChar, 3)
        czyZam.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyZam)

        Dim czyWszZam As New SqlParameter("@czy_wszystkie_zamowienia", SqlDbType.VarChar, 3)
        czyWszZam.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyWszZam)

        Dim czyFak As New SqlParameter("@czy_faktury", SqlDbType.VarChar, 3)
        czyFak.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyFak)

        Dim czyRozr As New SqlParameter("@czy_rozrachunki", SqlDbType.VarChar, 3)
        czyRozr.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyRozr)

        Dim czyRab As New SqlParameter("@czy_rabaty", SqlDbType.VarChar, 3)
        czyRab.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyRab)

        Dim czyZablok As New SqlParameter("@czy_zablokowany", SqlDbType.VarChar, 3)
        czyZablok.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyZablok)

        Dim czyStanReal As New SqlParameter("@czy_stan_realizacji", SqlDbType.VarChar, 3)
        czyStanReal.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyStanReal)

        Dim czyGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.VarChar, 3)
        czyGrupyCen.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyGrupyCen)

        Dim czyCeny As New SqlParameter("@czy_ceny", SqlDbType.VarChar, 3)
        czyCeny.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyCeny)

        Dim idk As New SqlParameter("@id_klienta", SqlDbType.Decimal, 9)
        idk.Direction = ParameterDirection.Output
        Command.Parameters.Add(idk)

        Dim zad As New SqlParameter("@zadluzenie", SqlDbType.Decimal, 14)
        ' Scale 2 is set so the returned amount keeps two decimal places.
        zad.Scale = 2
        zad.Direction = ParameterDirection.Output
        Command.Parameters.Add(zad)

        Dim limit As New SqlParameter("@limit_kupiecki", SqlDbType.Decimal, 14)
        limit.Scale = 2
        limit.Direction = ParameterDirection.Output
        Command.Parameters.Add(limit)

        Dim rabatKontr As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 12)
        rabatKontr.Scale = 2
        rabatKontr.Direction = ParameterDirection.Output
        Command.Parameters.Add(rabatKontr)

        Dim czyWZ As New SqlParameter("@czy_wz", SqlDbType.VarChar, 3)
        czyWZ.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyWZ)

        Dim czyPokRabat As New SqlParameter("@czy_pokazywac_rabat", SqlDbType.VarChar, 3)
        czyPokRabat.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyPokRabat)

        Dim czyProgLojal As New SqlParameter("@czy_program_lojal", SqlDbType.VarChar, 50)
        czyProgLojal.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyProgLojal)

        Dim rodzProgLojal As New SqlParameter("@rodz_prg_lojal", SqlDbType.VarChar, 200)
        rodzProgLojal.Direction = ParameterDirection.Output
        Command.Parameters.Add(rodzProgLojal)

        ' The size argument is ignored for the fixed-size Int type.
        Dim kontrLojalPkt As New SqlParameter("@kontr_lojal_pkt", SqlDbType.Int, 14)
        kontrLojalPkt.Direction = ParameterDirection.Output
        Command.Parameters.Add(kontrLojalPkt)

        Dim czyBlokSpr As New SqlParameter("@czy_blokada_sprzedazy", SqlDbType.VarChar, 3)
        czyBlokSpr.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyBlokSpr)

        Dim czyPromo As New SqlParameter("@czy_promo", SqlDbType.VarChar, 3)
        czyPromo.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyPromo)

        Dim czyexportTxt As New SqlParameter("@czy_export_txt", SqlDbType.VarChar, 3)
        czyexportTxt.Direction = ParameterDirection.Output
        Command.Parameters.Add(czyexportTxt)

        '-------------------------------------------------------
        Try
            Conn.Open()
            ' The output parameters are filled when ExecuteNonQuery completes. They are read after
            ' the connection is closed, which works because the values are already held by the
            ' parameter objects.
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        '------------------------------------------------------
        Dim al As New ArrayList

        ' The NULL user id is the only rejection signal checked here. The caller treats the empty
        ' list as a failed login.
        If IsDBNull(idu.Value) Then
            Return al
        End If

        ' Convert.ToInt32 throws OverflowException for an id outside the Int32 range.
        Dim id As Integer = Convert.ToInt32(idu.Value)
        Dim idgr As Integer
        Dim cMag As String
        Dim cStan As String
        Dim cZam As String
        Dim cFak As String
        Dim cRoz As String
        Dim cBlok As String
        Dim cRab As String
        Dim cZablok As String
        Dim cWszZam As String
        Dim nUzyt As String
        Dim cStanReal As String
        Dim cGrupyCen As String
        Dim nLimit As Decimal
        Dim nZad As Decimal
        Dim cCeny As String
        Dim nRabat As Decimal
        Dim cWz As String
        Dim cPokRabat As String
        Dim kontrPktLojal As Integer
        Dim cPromo As String
        Dim cExportTxt As String

        ' A NULL group becomes 0. That sends the user down the customer path, since only a group
        ' of 1 takes the administrator branch.
        If IsDBNull(idg.Value) Then idgr = 0 Else idgr = Convert.ToInt32(idg.Value)

        ' Unlike the outputs handled below, these are assigned to String without a DBNull test.
        ' The procedure therefore has to return a non-NULL value for each of them.
        cMag = czyMag.Value
        cStan = czyStan.Value
        cZam = czyZam.Value
        cFak = czyFak.Value
        cRoz = czyRozr.Value
        cBlok = czyBlokSpr.Value
        cRab = czyRab.Value
        cZablok = czyZablok.Value
        cWszZam = czyWszZam.Value
        nUzyt = uzy.Value
        cStanReal = czyStanReal.Value
        cGrupyCen = czyGrupyCen.Value
        cCeny = czyCeny.Value
        cWz = czyWZ.Value
        cPokRabat = czyPokRabat.Value

        Dim idklienta As String
        ' A NULL client id becomes the text "0". Otherwise the decimal output is stored as text.
        If IsDBNull(idk.Value) Then idklienta = "0" Else idklienta = idk.Value
        If IsDBNull(limit.Value) Then nLimit = 0.0 Else nLimit = limit.Value
        If IsDBNull(zad.Value) Then nZad = 0.0 Else nZad = zad.Value
        If IsDBNull(kontrLojalPkt.Value) Then kontrPktLojal = 0 Else kontrPktLojal = kontrLojalPkt.Value
        If IsDBNull(czyPromo.Value) Then cPromo = "" Else cPromo = czyPromo.Value
        If IsDBNull(czyexportTxt.Value) Then cExportTxt = "" Else cExportTxt = czyexportTxt.Value
        If IsDBNull(rabatKontr.Value) Then nRabat = 0 Else nRabat = rabatKontr.Value


        ' The trailing numbers are the positions bZaloguj_Click relies on. For example, it
        ' compares al(8) with "TAK" and al(1) with 1.
        al.Add(id)          '0
        al.Add(idgr)        '1
        al.Add(cMag)        '2
        al.Add(cStan)       '3
        al.Add(cZam)        '4
        al.Add(cFak)        '5    
        al.Add(cRoz)        '6    
        al.Add(cRab)        '7    
        al.Add(cZablok)     '8    
        al.Add(cWszZam)     '9    
        al.Add(nUzyt)       '10    
        al.Add(cStanReal)   '11    
        al.Add(cGrupyCen)   '12    
        al.Add(idklienta)   '13
        al.Add(nRabat)      '14
        al.Add(nLimit)      '15
        al.Add(nZad)        '16
        al.Add(cCeny)       '17
        al.Add(cWz)         '18
        al.Add(cPokRabat)   '19
        ' ToString on a DBNull output gives an empty string, so these two entries are never
        ' Nothing.
        al.Add(czyProgLojal.Value.ToString)    '20
        al.Add(rodzProgLojal.Value.ToString)   '21
        al.Add(kontrPktLojal)   '22
        al.Add(cBlok)           '23
        al.Add(cPromo)          '24
        al.Add(cExportTxt)      '25

        Return al
    End Function

    'PRZYCISK "ZALOGUJ"
    Protected Sub bZaloguj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZaloguj.Click
        '-----------------------------------------------------------
        Dim al As ArrayList
        ' The branches below test an empty list first, then al(8) = "TAK", then the group. A user
        ' of group 1 whose al(8) is "TAK" therefore gets message 12, not the administrator path.
        al = Login(tbLogin.Text, tbHaslo.Text)
        Dim cnt As Integer = al.Count
        Dim inf As Decimal
        inf = 0
        If cnt = 0 Then
            ZaladujKomunikat(11)

        ElseIf al(8) = "TAK" Then
            '-----------------------------------------------------------
            ZaladujKomunikat(12)

        ElseIf al(1) = 1 Then
            '-----------------------------------------------------------JEŚLI USER=1
            'czy zalogowany?
            Dim czyZal As String = SprawdzenieSesjiUzytkownika(al(0))
            ' A non-empty message means RT_DeleteSesjaUser runs for this user id. The later test
            ' on czyZal then forces a new session row even when the web session already has an
            ' idSesji.
            If czyZal <> "" Then UsunSesjeUsera(al(0))

            ' Session.Add overwrites an existing key. This path stores a fixed user id of 1 and
            ' Admin = "TAK", and copies only al(21) from the list.
            Current.Session.Add("IdUzytkownika", 1)
            Current.Session.Add("Admin", "TAK")
            Current.Session.Add("CzyProgLojal", "TAK")
            Current.Session.Add("RodzProgLojal", al(21))

            ' The X-Forwarded-For header is preferred. When it is missing or empty, REMOTE_ADDR is
            ' used with its colons removed; for example "::1" becomes "1".
            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If ip = "" Then ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")

            ' A session row is created when the web session has none yet or when the user's
            ' earlier rows were removed above; otherwise the existing idSesji is reused.
            If Current.Session("idSesji") = "" OrElse czyZal <> "" Then
                Dim idSesji As String = ZapiszSesje(al(0), ip)
                Current.Session.Add("IP", ip)
                Current.Session.Add("idSesji", idSesji)
            End If
            DodajZdarzenie(1) 'Logowanie usera
            ' Redirect without a second argument ends the response, so no code after it runs.
            Current.Response.Redirect("~/Admin/defaulta.aspx")
            '-----------------------------------------------------------
        Else
            ' When Param(32) is "TAK", customers are sent to tech.aspx and the response ends
            ' before any session value is set. Administrators never get here, because their branch
            ' comes first.
            If Param(32) = "TAK" Then Current.Response.Redirect("~/tech.aspx", True)
            'czy zalogowany?
            Dim czyZal As String = SprawdzenieSesjiUzytkownika(al(0))
            If czyZal <> "" Then UsunSesjeUsera(al(0))

            Current.Session.Add("IdUzytkownika", al(0))
            ' Removing Admin clears a flag an earlier administrator login in the same browser
            ' session may have left. The Adds that follow overwrite any older customer values.
            Current.Session.Remove("Admin")
            Current.Session.Add("CzyMagazyny", al(2))
            Current.Session.Add("CzyStany", al(3))
            Current.Session.Add("CzyZamowienia", al(4))
            Current.Session.Add("CzyFaktury", al(5))
            Current.Session.Add("CzyRozrachunki", al(6))
            Current.Session.Add("CzyRabaty", al(7))
            Current.Session.Add("CzyZablokowany", al(8))
            Current.Session.Add("CzyWszystkieZamowienia", al(9))
            Current.Session.Add("Uzytkownik", al(10))
            ' Magazyn comes from Param(16), not from the login result. Both basket lookups send it
            ' as @id_magazynu, so it must be set before they run.
            Current.Session.Add("Magazyn", Param(16))
            Current.Session.Add("CzyStanRealizacji", al(11))
            Current.Session.Add("CzyGrupyCen", al(12))
            Current.Session.Add("IdKlienta", al(13))
            Current.Session.Add("RabatKontr", al(14))
            Current.Session.Add("LimitKupiecki", al(15))
            Current.Session.Add("Zadluzenie", al(16))
            Current.Session.Add("CzyCeny", al(17))
            Current.Session.Add("CzyWz", al(18))
            Current.Session.Add("CzyPokazywacRabat", al(19))
            Current.Session.Add("CzyProgLojal", al(20))
            Current.Session.Add("RodzProgLojal", al(21))
            Current.Session.Add("IlPunktowLojal", al(22))
            Current.Session.Add("CzyBlokowacSprzedaz", al(23))
            Current.Session.Add("CzyPromo", al(24))

            Dim ip As Object = Request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If ip = "" Then ip = Request.ServerVariables("REMOTE_ADDR").Replace(":", "")

            ' VB compares Nothing as equal to an empty string, so this is true both when idSesji
            ' was never set and when it is empty.
            If Current.Session("idSesji") = "" OrElse czyZal <> "" Then
                Dim idSesji As String = ZapiszSesje(al(0), ip)
                Current.Session.Add("IP", ip)
                Current.Session.Add("idSesji", idSesji)
                ' The basket hand-over below matches by session id, so the basket moves to the new row.
                If Current.Session("idKoszyka") > 0 Then UpdateKoszykIdSesji(Current.Session("idKoszyka"), idSesji)
            End If
            DodajZdarzenie(1) 'Logowanie usera
            ' A missing idKoszyka compares as 0, so the Else branch handles every session without
            ' a basket. In that branch, a basket found for the user is moved to this session and
            ' the basket-page redirect ends the response. The final redirect to sklep.aspx is
            ' reached only when no basket was found.
            If Current.Session("idKoszyka") > 0 Then
                ' A non-empty message from SH_SelectKoszykNiepotwUser sets inf to 8 and logs event
                ' 11, and the final redirect carries it as k=8. Otherwise it is k=0.
                Dim idnp As String = OdczytIdNiepotwKoszyka(Current.Session("idUzytkownika"))
                If idnp <> "" Then
                    inf = 8 'niepotw_zmiana_b2b
                    DodajZdarzenie(11) 'Rozpoczecie_podgladania_Zamowienia_w_B2B
                End If
                ' The basket is first assigned to this user by session id and only then repriced.
                ' The repricing reads the client and discount values that were just stored in the
                ' session.
                AktualizujIdUzytkownikaKoszyk()
                AktualizacjaCenWKoszyku()
            Else
                ' The lookup sends idSesji from the session, so it relies on the session row
                ' written above or on one that already existed.
                Dim idnp2 As Decimal = OdczytIdNiepotwKoszyka2(Current.Session("idUzytkownika"))
                If idnp2 > 0 Then
                    UpdateKoszykIdSesji(idnp2, Current.Session("idSesji"))
                    Current.Session.Add("idKoszyka", idnp2)
                    DodajZdarzenie(10)
                    AktualizacjaCenWKoszyku()
                    '------- WEJŚCIE DO KOSZYKA ------------------
                    Current.Response.Redirect("~/Koszyk/koszyk.aspx?k=9")
                End If
                '----------------------------------------------------
            End If
            '-----------------------------------------------------------
            Current.Response.Redirect("~/sklep.aspx?k=" & inf)
        End If
    End Sub

    ''' <summary>
    ''' Runs RT_DeleteSesjaUser for one user id. Callers pass al(0), the integer id returned by
    ''' Login.
    ''' </summary>
    Private Sub UsunSesjeUsera(ByVal idUzytkownika As Integer)
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim cmd As New SqlCommand("RT_DeleteSesjaUser", Conn)
        cmd.CommandType = CommandType.StoredProcedure
        'PARAMETRY
        Dim paIdu As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 18)
        paIdu.Value = idUzytkownika
        cmd.Parameters.Add(paIdu)
        Try
            Conn.Open()
            cmd.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    Protected Function OdczytIdNiepotwKoszyka(ByVal idUzytkownika As Decimal) As String
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_SelectKoszykNiepotwUser", Conn)
        Command.CommandType = CommandType.StoredProcedure
        'PARAMETRY  
        Dim iduz As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        iduz.Value = idUzytkownika
        Command.Parameters.Add(iduz)

        Dim idkosz As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        idkosz.Value = Current.Session("idKoszyka")
        Command.Parameters.Add(idkosz)

        Dim idmag As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        idmag.Value = Current.Session("Magazyn")
        Command.Parameters.Add(idmag)

        Dim kom As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        kom.Direction = ParameterDirection.Output
        Command.Parameters.Add(kom)
        '----------------------------------------
        Try
            Conn.Open()
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
            ' Because this sits in Finally, it also runs when the call throws, before the
            ' exception propagates.
            If IsDBNull(kom.Value) Then lInfo.Text = "" Else lInfo.Text = kom.Value
        End Try
        If IsDBNull(kom.Value) Then Return "" Else Return kom.Value
    End Function

    ''' <summary>
    ''' Runs SH_UpdatePozycjeKoszykaCeny for the session's basket. It passes bazamag, the client id
    ''' and the CzyPromo, CzyGrupyCen and RabatKontr values stored at login. Nothing is returned, so
    ''' the effect shows only in the database.
    ''' </summary>
    Protected Sub AktualizacjaCenWKoszyku()

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_UpdatePozycjeKoszykaCeny", Conn)
        '-------------------------------------------------------------------------------
        Command.CommandType = CommandType.StoredProcedure

        Dim idkosz As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 12)
        idkosz.Value = Current.Session("idKoszyka")
        Command.Parameters.Add(idkosz)

        Dim baza_mag As New SqlParameter("@baza_mag", SqlDbType.VarChar, 50)
        baza_mag.Value = bazamag
        Command.Parameters.Add(baza_mag)

        Dim idklienta As New SqlParameter("@id_klienta", SqlDbType.Decimal, 12)
        idklienta.Value = Current.Session("idKlienta")
        Command.Parameters.Add(idklienta)

        Dim czyPromo As New SqlParameter("@czy_promo", SqlDbType.Char, 3)
        ' A missing CzyPromo is sent as an empty string instead of Nothing. The other session
        ' values are passed as they are.
        czyPromo.Value = IIf(Current.Session("CzyPromo") = Nothing, "", Current.Session("CzyPromo"))
        Command.Parameters.Add(czyPromo)

        Dim czyGrupyCen As New SqlParameter("@czy_grupy_cen", SqlDbType.Char, 3)
        czyGrupyCen.Value = Current.Session("CzyGrupyCen")
        Command.Parameters.Add(czyGrupyCen)

        Dim czyKontrRab As New SqlParameter("@rabat_kontr", SqlDbType.Decimal, 14)
        czyKontrRab.Value = Current.Session("RabatKontr")
        Command.Parameters.Add(czyKontrRab)
        '-------------------------------------------------------------------------------
        Try
            Conn.Open()
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    Protected Function OdczytIdNiepotwKoszyka2(ByVal idUzytkownika As Decimal) As Decimal
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_SelectKoszykNiepotwUser2", Conn)
        Command.CommandType = CommandType.StoredProcedure
        'PARAMETRY
        Dim idsesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idsesji.Value = Current.Session("idSesji")
        Command.Parameters.Add(idsesji)

        Dim iduz As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        iduz.Value = idUzytkownika
        Command.Parameters.Add(iduz)

        Dim kom As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        kom.Direction = ParameterDirection.Output
        Command.Parameters.Add(kom)
        'WYJSCIOWY
        Dim idkosz As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        idkosz.Direction = ParameterDirection.Output
        Command.Parameters.Add(idkosz)

        Dim idmag As New SqlParameter("@id_magazynu", SqlDbType.Decimal, 9)
        idmag.Value = Current.Session("Magazyn")
        Command.Parameters.Add(idmag)
        '-------------------------------------------------------
        Try
            Conn.Open()
            Command.ExecuteNonQuery()

        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
            If IsDBNull(kom.Value) Then lInfo.Text = "" Else lInfo.Text = kom.Value
        End Try

        If IsDBNull(idkosz.Value) Then Return 0.0 Else Return idkosz.Value

    End Function

    ''' <summary>
    ''' Passes a basket id and a session id to SH_UpdateKoszykIdSesji. bZaloguj_Click calls it after
    ''' writing a new session row and when it picks up a stored basket, so later calls keyed on
    ''' idSesji use the same session id.
    ''' </summary>
    Protected Sub UpdateKoszykIdSesji(ByVal idKoszyka As Decimal, ByVal idSesji As String)
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_UpdateKoszykIdSesji", Conn)
        Command.CommandType = CommandType.StoredProcedure

        Dim zmIdKoszyka As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        zmIdKoszyka.Value = idKoszyka
        Command.Parameters.Add(zmIdKoszyka)

        Dim zmIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        zmIdSesji.Value = idSesji
        Command.Parameters.Add(zmIdSesji)

        Try
            Conn.Open()
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    Protected Function SprawdzenieSesjiUzytkownika(ByVal idUzytkownika As Decimal) As String
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_IfIstniejeZalogowanyUser", Conn)
        Command.CommandType = CommandType.StoredProcedure
        'PARAMETRY WEJSCIOWY
        Dim zmIdUzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        zmIdUzytkownika.Value = idUzytkownika
        Command.Parameters.Add(zmIdUzytkownika)
        'WYJSCIOWY
        Dim kom As New SqlParameter("@komunikat", SqlDbType.VarChar, 500)
        kom.Direction = ParameterDirection.Output
        Command.Parameters.Add(kom)

        Try
            Conn.Open()
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        If IsDBNull(kom.Value) Then Return "" Else Return kom.Value
    End Function

    Protected Function ZapiszSesje(ByVal idUzytkownika As Integer, ByVal IP As String) As String
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_InsertSesja", Conn)
        Command.CommandType = CommandType.StoredProcedure
        'WEJSCIOWY
        Dim zmIdUzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 9)
        If idUzytkownika > 0 Then
            zmIdUzytkownika.Value = idUzytkownika
        Else
            zmIdUzytkownika.Value = DBNull.Value
        End If
        Command.Parameters.Add(zmIdUzytkownika)
        Dim zmIP As New SqlParameter("@numer_ip", SqlDbType.VarChar, 15)
        zmIP.Value = IP
        Command.Parameters.Add(zmIP)
        'WYJSCIOWY
        Dim zmIdSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        zmIdSesji.Direction = ParameterDirection.Output
        Command.Parameters.Add(zmIdSesji)

        Try
            Conn.Open()
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return zmIdSesji.Value
    End Function

    Protected Sub DodajZdarzenie(ByVal idZdarzenia As Decimal)
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_InsertZdarzenie", Conn)
        Command.CommandType = CommandType.StoredProcedure
        'PARAMETRY WEJSCIOWY 
        Dim idSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesji.Value = Current.Session("idSesji")
        Command.Parameters.Add(idSesji)
        Dim idZdarz As New SqlParameter("@id_definicji_zdarzenia", SqlDbType.Decimal, 12)
        idZdarz.Value = idZdarzenia
        Command.Parameters.Add(idZdarz)

        Dim iduzyt As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 12)

        If Current.Session("idUzytkownika") Is Nothing Then iduzyt.Value = 0 Else iduzyt.Value = Current.Session("idUzytkownika")
        Command.Parameters.Add(iduzyt)
        'WYJSCIOWE
        Dim czas As New SqlParameter("@czas", SqlDbType.VarChar, 19)
        czas.Direction = ParameterDirection.Output
        Command.Parameters.Add(czas)

        Dim usr As New SqlParameter("@uzytkownik", SqlDbType.VarChar, 81)
        usr.Direction = ParameterDirection.Output
        Command.Parameters.Add(usr)

        Dim idKosz As New SqlParameter("@id_koszyka", SqlDbType.Decimal, 9)
        ' DBNull.Value is chosen explicitly because a parameter whose Value is Nothing is not sent
        ' to the procedure at all.
        idKosz.Value = IIf(Current.Session("idKoszyka") Is Nothing, DBNull.Value, Current.Session("idKoszyka"))
        Command.Parameters.Add(idKosz)
        '-----------------------------------------------------
        Try
            Conn.Open()
            Command.ExecuteNonQuery()
            'wysylanie maila przy definicji 7 i 8
            If idZdarzenia = 7 Or idZdarzenia = 8 Then
                Dim test As New Email(Current.Session("idSesji"), idZdarzenia, usr.Value, czas.Value, "", Current.Session("CzyPokazywacRabat"), "")
                Email.WyslijMaila()
            End If
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one value from SH_SelectParametr by numeric id and returns it as text, or an empty
    ''' string for NULL. The returned value is capped at the 50 characters of the output parameter.
    ''' </summary>
    Protected Function OdczytParametru(ByVal parametr As Integer) As String
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_SelectParametr", Conn)
        Command.CommandType = CommandType.StoredProcedure
        'WEJSCIOWY
        Dim zmIdParam As New SqlParameter("@id_parametru", SqlDbType.Decimal, 9)
        zmIdParam.Value = parametr
        Command.Parameters.Add(zmIdParam)
        'WYJSCIOWY
        Dim zmParam As New SqlParameter("@wartosc_parametru", SqlDbType.VarChar, 50)
        zmParam.Direction = ParameterDirection.Output
        Command.Parameters.Add(zmParam)

        Try
            Conn.Open()
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        If IsDBNull(zmParam.Value) Then Return ""
        Return zmParam.Value
    End Function

    ''' <summary>
    ''' Passes the session's idSesji and idUzytkownika to SH_UpdateKoszykIdUzytkownika.
    ''' bZaloguj_Click calls it only after storing the user id and, when a new session row was
    ''' written, after the basket was moved to that row.
    ''' </summary>
    Private Sub AktualizujIdUzytkownikaKoszyk()
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim Command As New SqlCommand("SH_UpdateKoszykIdUzytkownika", Conn)
        Command.CommandType = CommandType.StoredProcedure

        Dim idSesji As New SqlParameter("@id_sesji", SqlDbType.VarChar, 50)
        idSesji.Value = Current.Session("idSesji")
        Command.Parameters.Add(idSesji)
        Dim idUzytkownika As New SqlParameter("@id_uzytkownika", SqlDbType.Decimal, 14)
        idUzytkownika.Value = Current.Session("idUzytkownika")
        Command.Parameters.Add(idUzytkownika)
        'wykonanie
        Try
            Conn.Open()
            Command.ExecuteNonQuery()
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

End Class
