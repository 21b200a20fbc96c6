Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The admin's definitions page (Admin/definicje.aspx) over HTTP, signed in as the admin.
''' Each test puts back what it changed.
''' </summary>
<Collection("site")>
Public Class DefinitionsTests
    ''' <summary>
    ''' Every control on the admin page is posted under this naming-container prefix. Wyslij
    ''' prepends it to each field name and to the clicked control, but never to a value, so callers
    ''' pass bare names such as tbKosztDost.
    ''' </summary>
    Private Const Prefiks As String = "ctl00$AdminContent$"

    ''' <summary>A signed-in admin's visitor and the definitions page.</summary>
    Private Shared Function Admin(ByRef strona As String) As Site
        Dim s = Site.Administrator()
        ' The page HTML goes back to the caller through strona because each postback in Wyslij is
        ' built from the previous response's form, starting with this first GET.
        strona = s.Pobierz("/Admin/definicje.aspx").Tresc
        Return s
    End Function

    ''' <summary>
    ''' Posts the page back with its current fields (text boxes, ticked boxes, chosen items), the given
    ''' changes (Nothing clears a box), and a click on a button (name), an image button (name ending in
    ''' ".x") or an event target ("=name|argument").
    ''' </summary>
    Private Shared Function Wyslij(s As Site, strona As String, klik As String, ParamArray zmiany() As String) As String
        ' zmiany alternates name, value, so only even positions get the prefix: ("tbKosztDost",
        ' "11") becomes ("ctl00$AdminContent$tbKosztDost", "11"). A Nothing value is passed
        ' through unchanged.
        Dim pola = zmiany.Select(Function(z, i) If(i Mod 2 = 0, Prefiks & z, z)).ToList()
        If klik.EndsWith(".x") Then
            ' An image button posts the click coordinates as name.x and name.y instead of a value.
            ' Any point inside it works, so both are 5.
            pola.AddRange({Prefiks & klik, "5", Prefiks & klik.Replace(".x", ".y"), "5"})
        ElseIf klik.StartsWith("=") Then
            ' The limit of 2 keeps any further bars inside the argument: "=tvKategorie|sel|0_0"
            ' gives target "tvKategorie" and argument "sel|0_0".
            Dim cel = klik.Substring(1).Split({"|"c}, 2)
            pola.AddRange({"__EVENTTARGET", Prefiks & cel(0)})
            ' A target with no bar, such as "=dlGrupa", sends no __EVENTARGUMENT at all. That is
            ' how the drop-down autopostbacks further down are imitated.
            If cel.Length > 1 Then pola.AddRange({"__EVENTARGUMENT", cel(1)})
        Else
            ' A plain button is submitted under its own name with an empty value.
            pola.AddRange({Prefiks & klik, ""})
        End If
        ' Only the body is returned. The status is not checked here, so a failed step shows up in
        ' the next label assertion.
        Return s.PostbackFormularza("/Admin/definicje.aspx", strona, pola.ToArray()).Tresc
    End Function

    <Fact>
    Public Sub DeliveryMethodIsAddedEditedAndRemoved()
        ' p starts empty and is filled by Admin through its ByRef parameter. After that, every
        ' step reassigns it, so each postback starts from the page the previous one returned.
        Dim p As String = Nothing
        Dim s = Admin(p)
        Try
            p = Wyslij(s, p, "ibDodajDostawa.x")
            ' The cost is typed with a decimal comma and read back from the database as 9.99, so
            ' the page accepts the comma form.
            p = Wyslij(s, p, "bZatwierdzDostawa", "tbDostawa", "Paczkomat", "tbKosztDost", "9,99", "tbMinWartZw", "250")
            Assert.Equal("Sposób dostawy został dodany", Site.Etykieta(p, "lInfoDostawy"))
            Assert.Equal(9.99D, CDec(Site.Sql("SELECT KOSZT_DOST_BRUTTO FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'")))
            p = Wyslij(s, p, "ibEdytujDostawa.x")
            ' Only the cost is sent as a change. The name and the threshold ride along from the
            ' edit form returned by the previous step.
            p = Wyslij(s, p, "bUpdateDostawa", "tbKosztDost", "11")
            Assert.Equal("Sposób dostawy został zaktualizowany", Site.Etykieta(p, "lInfoDostawy"))
            Assert.Equal(11D, CDec(Site.Sql("SELECT KOSZT_DOST_BRUTTO FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'")))
            p = Wyslij(s, p, "ibUsunDostawa.x")
            Assert.Equal("Usunięto sposób dostawy", Site.Etykieta(p, "lInfoDostawy"))
            ' The test expects Site.Sql to give Nothing when the query finds no row.
            Assert.Null(Site.Sql("SELECT 1 FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'"))
        Finally
            ' The cleanup also runs when an assertion fails midway, so a rerun never meets a
            ' leftover Paczkomat. If the row is already gone, the DELETE has nothing to do.
            Site.Sql("DELETE FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'")
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryMethodRefusesBadAmountAndRepeatedName()
        Dim p As String = Nothing
        Dim s = Admin(p)
        ' The count taken before the attempts is compared at the end to show that neither refused
        ' post inserted anything. That is why this test needs no Finally.
        Dim ile = CLng(Site.Sql("SELECT COUNT(*) FROM SPOSOBY_DOSTAWY"))
        p = Wyslij(s, p, "ibDodajDostawa.x")
        ' Both attempts post from the same add-form page p, which is not reassigned, so each is
        ' judged on its own. Here the cost "abc" is rejected.
        Assert.Equal("Wpisano niepoprawną wartość", Site.Etykieta(Wyslij(s, p, "bZatwierdzDostawa", "tbDostawa", "Zła", "tbKosztDost", "abc", "tbMinWartZw", "1"), "lBlad"))
        ' The name Kurier is expected to exist already, so the page reports a duplicate name
        ' instead of adding the row.
        Assert.Equal("Sposób dostawy o tej nazwie już istnieje", Site.Etykieta(Wyslij(s, p, "bZatwierdzDostawa", "tbDostawa", "Kurier", "tbKosztDost", "1", "tbMinWartZw", "1"), "lInfoDostawy"))
        Assert.Equal(ile, CLng(Site.Sql("SELECT COUNT(*) FROM SPOSOBY_DOSTAWY")))
    End Sub

    <Fact>
    Public Sub PermissionGroupIsAddedEditedAndRemovedButNotTheAdministrators()
        Dim p As String = Nothing
        Dim s = Admin(p)
        Try
            p = Wyslij(s, p, "ibDodajGrupeUprawnien.x")
            ' The empty-name post is made inline and p is not reassigned, so the next post still
            ' starts from the open add form.
            Assert.Equal("Wpisz nazwę grupy", Site.Etykieta(Wyslij(s, p, "bDodajGrupe", "tbGrupy", ""), "lBladGrupy"))
            ' The drop-down value "NIE" is checked verbatim in CZY_CENY.
            p = Wyslij(s, p, "bDodajGrupe", "tbGrupy", "Hurt testowy", "dlCzyCeny", "NIE")
            Assert.Equal("Dodano grupę uprawnień", Site.Etykieta(p, "lBladGrupy"))
            Assert.Equal("NIE", Site.Sql("SELECT CZY_CENY FROM GRUPY_UPRAWNIEN WHERE NAZWA_GRUPY = 'Hurt testowy'"))
            p = Wyslij(s, p, "ibEdytujGrupeUprawnien.x")
            ' The rename to "Hurt testowy 2" is why the later check and the cleanup use LIKE 'Hurt
            ' testowy%': that covers the row under either name.
            p = Wyslij(s, p, "bUpdateGrupa", "tbGrupy", "Hurt testowy 2")
            Assert.Equal("Grupa uprawnień została zaktualizowana", Site.Etykieta(p, "lBladGrupy"))
            p = Wyslij(s, p, "ibUsunGrupeUprawnien.x")
            Assert.Equal("Usunięto grupę uprawnień", Site.Etykieta(p, "lBladGrupy"))
            Assert.Null(Site.Sql("SELECT 1 FROM GRUPY_UPRAWNIEN WHERE NAZWA_GRUPY LIKE 'Hurt testowy%'"))
            ' Setting dlGrupa to 1 and making it the event target imitates choosing group 1 in the
            ' list. The delete that follows is aimed at that group.
            p = Wyslij(s, p, "=dlGrupa", "dlGrupa", "1")
            ' Group 1 is the group the test name reserves as the administrators', and its deletion
            ' is refused.
            Assert.Equal("Tej grupy nie można usunąć", Site.Etykieta(Wyslij(s, p, "ibUsunGrupeUprawnien.x"), "lBladGrupy"))
        Finally
            Site.Sql("DELETE FROM GRUPY_UPRAWNIEN WHERE NAZWA_GRUPY LIKE 'Hurt testowy%'")
        End Try
    End Sub

    <Fact>
    Public Sub ClientGroupIsAddedEditedAndRemovedButNotOneWithClients()
        Dim p As String = Nothing
        Dim s = Admin(p)
        Try
            p = Wyslij(s, p, "ibDodajGrupeKlientow.x")
            ' The group starts with value 2 in tbTerminRealizacji so that the edit to 5 can be
            ' seen in TERMIN_REAL_ZAM.
            p = Wyslij(s, p, "bDodajGrupyKlientow", "tbGrupyKlientow", "VIP testowa", "tbTerminRealizacji", "2")
            Assert.Equal("Dodano grupę klientów", Site.Etykieta(p, "lBladGrupyKlientow"))
            p = Wyslij(s, p, "ibEdytujGrupeKlientow.x")
            p = Wyslij(s, p, "bUpdateGrupyKlientow", "tbTerminRealizacji", "5")
            Assert.Equal("Grupa klientów została zaktualizowana", Site.Etykieta(p, "lBladGrupyKlientow"))
            Assert.Equal(5, CInt(Site.Sql("SELECT TERMIN_REAL_ZAM FROM GRUPY_KLIENTOW WHERE NAZWA_GRUPY = 'VIP testowa'")))
            p = Wyslij(s, p, "ibUsunGrupeKlientow.x")
            Assert.Equal("Usunięto grupę klientów", Site.Etykieta(p, "lBladGrupyKlientow"))
            ' Group 1 is chosen next because it is expected to have customers, which makes its
            ' deletion refused.
            p = Wyslij(s, p, "=dlGrupyKlientow", "dlGrupyKlientow", "1")
            Assert.Equal("Grupa ma klientów, nie można jej usunąć", Site.Etykieta(Wyslij(s, p, "ibUsunGrupeKlientow.x"), "lBladGrupyKlientow"))
        Finally
            ' The name is removed here even if an assertion failed before the delete step.
            Site.Sql("DELETE FROM GRUPY_KLIENTOW WHERE NAZWA_GRUPY = 'VIP testowa'")
        End Try
    End Sub

    <Fact>
    Public Sub TextsMetaTagsFiltersAndShippingRecordAreSaved()
        Dim p As String = Nothing
        Dim s = Admin(p)
        ' The original texts are read before anything is posted, so the Finally block can write
        ' them back whatever the test reaches.
        Dim tech = Site.Sql("SELECT KOMUNIKAT_TECH FROM KOMUNIKAT_TECH"), info = Site.Sql("SELECT TEKST FROM KOMUNIKATY WHERE ID_KOMUNIKATU = 1")
        Dim opis = Site.Sql("SELECT ZAWARTOSC FROM METATAGI WHERE ID_TAGA = 1"), slowa = Site.Sql("SELECT ZAWARTOSC FROM METATAGI WHERE ID_TAGA = 2")
        ' Configurator entries 13 and 4 are the two the start-filter save changes: the search text
        ' and the start category.
        Dim filtr = Site.Sql("SELECT WARTOSC FROM KONFIGURATOR WHERE ID_ZAPISU = 13"), kategoria = Site.Sql("SELECT WARTOSC FROM KONFIGURATOR WHERE ID_ZAPISU = 4")
        Try
            ' Apart from the filter step, each save posts from the untouched first page p, so the
            ' sections do not depend on one another.
            Assert.Equal("Zmiany zostały zapisane", Site.Etykieta(Wyslij(s, p, "bNaglowek", "tbTech", "Przerwa testowa", "tbInformacje", "Info testowe"), "lInfo"))
            Assert.Equal("Przerwa testowa", Site.Sql("SELECT KOMUNIKAT_TECH FROM KOMUNIKAT_TECH"))
            ' A new Site with no sign-in reads the info page, to show the saved text reaches
            ' visitors and not only the admin view.
            Assert.Contains("Info testowe", New Site().Pobierz("/Info/info.aspx?id=1").Tresc)
            Assert.Equal("Zmiany zostały zapisane", Site.Etykieta(Wyslij(s, p, "bZapiszMeta", "tbMetaOpis", "Opis testowy", "tbMetaSlowa", "slowa"), "lInfoMeta"))
            Assert.Equal("Opis testowy", Site.Sql("SELECT ZAWARTOSC FROM METATAGI WHERE ID_TAGA = 1"))
            ' The start category: Chemia budowlana chosen in the tree (the flat tree, KJ).
            Dim filtry = Wyslij(s, p, "=tvKategorie|sel|0_0")
            ' This post starts from filtry, the page after the tree click, so the chosen node is
            ' part of what gets saved.
            Assert.Equal("Zmiany zostały zapisane", Site.Etykieta(Wyslij(s, filtry, "bZapiszFiltry", "tbWyszukajPo", "mlotek"), "lStartoweFiltryInfo"))
            Assert.Equal("mlotek", Site.Sql("SELECT WARTOSC FROM KONFIGURATOR WHERE ID_ZAPISU = 13"))
            Site.ZOferta("A2_", Sub()
                                    Dim sklep = New Site().Pobierz("/sklep.aspx").Tresc
                                    ' The saved search text is expected back as the value of an
                                    ' input on the shop page.
                                    Assert.Contains("value=""mlotek""", sklep)
                                    Assert.Equal("Chemia budowlana", Site.Etykieta(sklep, "lWybKat"))
                                End Sub)
            ' The definitions page is reloaded, and the regex takes the anchor that ends in the
            ' category name. The node is expected to carry the selnode class there.
            Assert.Contains("selnode", Regex.Match(s.Pobierz("/Admin/definicje.aspx").Tresc, "<a [^>]*>Chemia budowlana<").Value)
            ' The record number is checked three ways: a non-numeric value, a number not in the
            ' warehouse, and 1, which gets attached.
            Assert.Equal("Nieprawidłowy numer kartoteki", Site.Etykieta(Wyslij(s, p, "bZapiszNrUslugi", "tbNrUslugi", "abc"), "lUslugaKom"))
            Assert.Equal("Nie ma w magazynie kartoteki o numerze 999999", Site.Etykieta(Wyslij(s, p, "bZapiszNrUslugi", "tbNrUslugi", "999999"), "lUslugaKom"))
            Assert.Equal("Podłączono kartotekę kosztu wysyłki", Site.Etykieta(Wyslij(s, p, "bZapiszNrUslugi", "tbNrUslugi", "1"), "lUslugaKom"))
            Assert.Equal(1, CInt(Site.Sql("SELECT ID_USLUGI FROM KART_KOSZT_WYS")))
        Finally
            ' The parameter keeps the saved message text exactly as it was, quotes included.
            Site.Sql("UPDATE KOMUNIKAT_TECH SET KOMUNIKAT_TECH = @t", New SqlClient.SqlParameter("@t", tech))
            Site.Sql("RT_UpdateKomunikaty", New SqlClient.SqlParameter("@tekst", info), New SqlClient.SqlParameter("@id_komunikatu", 1))
            Site.Sql("SH_UpdateMetatag", New SqlClient.SqlParameter("@id_taga", 1), New SqlClient.SqlParameter("@zawartosc", opis))
            Site.Sql("SH_UpdateMetatag", New SqlClient.SqlParameter("@id_taga", 2), New SqlClient.SqlParameter("@zawartosc", slowa))
            Site.Sql("SH_UpdateKonfigurator", New SqlClient.SqlParameter("@id_zapisu", 13), New SqlClient.SqlParameter("@wartosc", filtr))
            Site.Sql("SH_UpdateKonfigurator", New SqlClient.SqlParameter("@id_zapisu", 4), New SqlClient.SqlParameter("@wartosc", kategoria))
            ' This procedure is called with no parameters after the test has attached record 1.
            Site.Sql("SH_CzyscKartKosztWysMag")
        End Try
    End Sub

    ''' <summary>The shop's multi-level tree (sklep.aspx, switched to it) as a new visitor sees it.</summary>
    Private Shared Function DrzewoSklepu() As String()
        Dim gosc As New Site()
        ' A guest with no session reads the shop page first, because the postback needs that
        ' page's hidden fields.
        Dim pola = Site.UkrytePola(gosc.Pobierz("/sklep.aspx").Tresc)
        ' The event fields are cleared so the request counts as the ibZmiana image click below and
        ' not as any leftover event.
        pola("__EVENTTARGET") = "" : pola("__EVENTARGUMENT") = ""
        pola("ctl00$ContentDane$ibZmiana.x") = "5" : pola("ctl00$ContentDane$ibZmiana.y") = "5"
        ' Each match is the text of one tree node's _txt element, in page order. It is
        ' HTML-decoded so Polish letters compare equal to the expected strings.
        Return Regex.Matches(gosc.Pobierz("/sklep.aspx", pola).Tresc, "tvKategorie_[\d_]+_txt""[^>]*>([^<]*)<").
            Cast(Of Match).Select(Function(m) Net.WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub CategoryTreeNamesAndSwitchedOffBranchesShowInTheShop()
        ' The current value of parameter 66 is saved for the Finally block. The setting is then
        ' changed and the application restarted, so the pages are served by a fresh start.
        Dim przelaczanie = Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU = 66")
        Site.UstawParametr(66, "TAK")
        Site.Restartuj()
        Try
            Dim p As String = Nothing
            Dim s = Admin(p)
            p = Wyslij(s, p, "=tvKategorieObslugaDrzewa|sel|0_0")
            ' Node 0_0 gets a new name and the cbCzyPodl box ticked.
            p = Wyslij(s, p, "bZapiszKat", "tbNazwaGalezi", "Narzędzia i sprzęt", "cbCzyPodl", "on")
            ' The inner call selects node 0_1. The outer one saves it with cbCzyPodl set to
            ' Nothing, which clears the box.
            p = Wyslij(s, Wyslij(s, p, "=tvKategorieObslugaDrzewa|sel|0_1"), "bZapiszKat", "cbCzyPodl", Nothing)
            Assert.Equal("Zmiany zostały zapisane", Site.Etykieta(p, "lKattreeError"))
            ' The shop tree is read as a new visitor sees it, and the whole list must match, in
            ' order.
            Assert.Equal({"Wszystkie", "Narzędzia i sprzęt", "Narzędzia ręczne", "Elektronarzędzia", "Elektryka"}, DrzewoSklepu())
            Assert.Equal("Oryginalne nazwy kategorii zostały przywrócone", Site.Etykieta(Wyslij(s, p, "bResetNazw"), "lKattreeError"))
            ' After the reset, the renamed node at index 1 shows its original name again.
            Assert.Equal("Narzędzia", DrzewoSklepu()(1))
        Finally
            ' Emptying KAT_TREE_ADM clears what the tree edits saved. The parameter is written
            ' back and the application restarted so later tests see the original setting.
            Site.Sql("DELETE FROM KAT_TREE_ADM")
            Site.Sql("UPDATE PARAMETRY SET WARTOSC_PARAMETRU = @w WHERE ID_PARAMETRU = 66", New SqlClient.SqlParameter("@w", przelaczanie))
            Site.Restartuj()
        End Try
    End Sub
End Class
