Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' J19: the admin's definitions page (Admin/definicje.aspx) over HTTP, signed in as the admin.
''' Each test puts back what it changed.
''' </summary>
<Collection("site")>
Public Class DefinitionsTests
    Private Const Prefiks As String = "ctl00$AdminContent$"

    ''' <summary>A signed-in admin's visitor and the definitions page.</summary>
    Private Shared Function Admin(ByRef strona As String) As Site
        Dim s As New Site()
        Dim pola = Site.UkrytePola(s.Pobierz("/login.aspx").Tresc)
        pola("tbLogin") = "admin" : pola("tbHaslo") = "Admin123" : pola("bZaloguj") = "Zaloguj"
        s.Pobierz("/login.aspx", pola)
        strona = s.Pobierz("/Admin/definicje.aspx").Tresc
        Return s
    End Function

    ''' <summary>
    ''' Posts the page back with its current fields (text boxes, ticked boxes, chosen items), the given
    ''' changes, and a click on a button (name) or an image button (name ending in ".x").
    ''' </summary>
    Private Shared Function Wyslij(s As Site, strona As String, klik As String, ParamArray zmiany() As String) As String
        Dim pola = Site.UkrytePola(strona)
        For Each m As Match In Regex.Matches(strona, "<input type=""(text|checkbox)""([^>]*)>")
            Dim a = m.Groups(2).Value, n = Regex.Match(a, "name=""([^""]+)""").Groups(1).Value
            If a.Contains("disabled") OrElse (m.Groups(1).Value = "checkbox" AndAlso Not a.Contains("checked")) Then Continue For
            pola(n) = If(m.Groups(1).Value = "checkbox", "on", Net.WebUtility.HtmlDecode(Regex.Match(a, "value=""([^""]*)""").Groups(1).Value))
        Next
        For Each m As Match In Regex.Matches(strona, "<select name=""([^""]+)""([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            If m.Groups(2).Value.Contains("disabled") Then Continue For
            Dim w = Regex.Match(m.Groups(3).Value, "selected=""selected"" value=""([^""]*)""")
            If Not w.Success Then w = Regex.Match(m.Groups(3).Value, "value=""([^""]*)""")
            pola(m.Groups(1).Value) = Net.WebUtility.HtmlDecode(w.Groups(1).Value)
        Next
        For Each m As Match In Regex.Matches(strona, "<textarea name=""([^""]+)""([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            If Not m.Groups(2).Value.Contains("disabled") Then pola(m.Groups(1).Value) = Net.WebUtility.HtmlDecode(m.Groups(3).Value).TrimStart(vbCr(0), vbLf(0))
        Next
        pola("__EVENTTARGET") = "" : pola("__EVENTARGUMENT") = ""
        For i = 0 To zmiany.Length - 1 Step 2
            pola(Prefiks & zmiany(i)) = zmiany(i + 1)
        Next
        If klik.EndsWith(".x") Then
            pola(Prefiks & klik) = "5" : pola(Prefiks & klik.Replace(".x", ".y")) = "5"
        ElseIf klik.StartsWith("=") Then
            Dim cel = klik.Substring(1).Split({"|"c}, 2)
            pola("__EVENTTARGET") = Prefiks & cel(0)
            If cel.Length > 1 Then pola("__EVENTARGUMENT") = cel(1)
        Else
            pola(Prefiks & klik) = ""
        End If
        Return s.Pobierz("/Admin/definicje.aspx", pola).Tresc
    End Function

    Private Shared Function Etykieta(strona As String, id As String) As String
        Return Net.WebUtility.HtmlDecode(Regex.Match(strona, "id=""ctl00_AdminContent_" & id & """[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    <Fact>
    Public Sub DeliveryMethodIsAddedEditedAndRemoved()
        Dim p As String = Nothing
        Dim s = Admin(p)
        Try
            p = Wyslij(s, p, "ibDodajDostawa.x")
            p = Wyslij(s, p, "bZatwierdzDostawa", "tbDostawa", "Paczkomat", "tbKosztDost", "9,99", "tbMinWartZw", "250")
            Assert.Equal("Sposób dostawy został dodany", Etykieta(p, "lInfoDostawy"))
            Assert.Equal(9.99D, CDec(Site.Sql("SELECT KOSZT_DOST_BRUTTO FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'")))
            p = Wyslij(s, p, "ibEdytujDostawa.x")
            p = Wyslij(s, p, "bUpdateDostawa", "tbKosztDost", "11")
            Assert.Equal("Sposób dostawy został zaktualizowany", Etykieta(p, "lInfoDostawy"))
            Assert.Equal(11D, CDec(Site.Sql("SELECT KOSZT_DOST_BRUTTO FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'")))
            p = Wyslij(s, p, "ibUsunDostawa.x")
            Assert.Equal("Usunięto sposób dostawy", Etykieta(p, "lInfoDostawy"))
            Assert.Null(Site.Sql("SELECT 1 FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'"))
        Finally
            Site.Sql("DELETE FROM SPOSOBY_DOSTAWY WHERE NAZWA_SPOSOBU_DOSTAWY = 'Paczkomat'")
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryMethodRefusesBadAmountAndRepeatedName()
        Dim p As String = Nothing
        Dim s = Admin(p)
        Dim ile = CLng(Site.Sql("SELECT COUNT(*) FROM SPOSOBY_DOSTAWY"))
        p = Wyslij(s, p, "ibDodajDostawa.x")
        Assert.Equal("Wpisano niepoprawną wartość", Etykieta(Wyslij(s, p, "bZatwierdzDostawa", "tbDostawa", "Zła", "tbKosztDost", "abc", "tbMinWartZw", "1"), "lBlad"))
        Assert.Equal("Sposób dostawy o tej nazwie już istnieje", Etykieta(Wyslij(s, p, "bZatwierdzDostawa", "tbDostawa", "Kurier", "tbKosztDost", "1", "tbMinWartZw", "1"), "lInfoDostawy"))
        Assert.Equal(ile, CLng(Site.Sql("SELECT COUNT(*) FROM SPOSOBY_DOSTAWY")))
    End Sub

    <Fact>
    Public Sub PermissionGroupIsAddedEditedAndRemovedButNotTheAdministrators()
        Dim p As String = Nothing
        Dim s = Admin(p)
        Try
            p = Wyslij(s, p, "ibDodajGrupeUprawnien.x")
            Assert.Equal("Wpisz nazwę grupy", Etykieta(Wyslij(s, p, "bDodajGrupe", "tbGrupy", ""), "lBladGrupy"))
            p = Wyslij(s, p, "bDodajGrupe", "tbGrupy", "Hurt testowy", "dlCzyCeny", "NIE")
            Assert.Equal("Dodano grupę uprawnień", Etykieta(p, "lBladGrupy"))
            Assert.Equal("NIE", Site.Sql("SELECT CZY_CENY FROM GRUPY_UPRAWNIEN WHERE NAZWA_GRUPY = 'Hurt testowy'"))
            p = Wyslij(s, p, "ibEdytujGrupeUprawnien.x")
            p = Wyslij(s, p, "bUpdateGrupa", "tbGrupy", "Hurt testowy 2")
            Assert.Equal("Grupa uprawnień została zaktualizowana", Etykieta(p, "lBladGrupy"))
            p = Wyslij(s, p, "ibUsunGrupeUprawnien.x")
            Assert.Equal("Usunięto grupę uprawnień", Etykieta(p, "lBladGrupy"))
            Assert.Null(Site.Sql("SELECT 1 FROM GRUPY_UPRAWNIEN WHERE NAZWA_GRUPY LIKE 'Hurt testowy%'"))
            p = Wyslij(s, p, "=dlGrupa", "dlGrupa", "1")
            Assert.Equal("Tej grupy nie można usunąć", Etykieta(Wyslij(s, p, "ibUsunGrupeUprawnien.x"), "lBladGrupy"))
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
            p = Wyslij(s, p, "bDodajGrupyKlientow", "tbGrupyKlientow", "VIP testowa", "tbTerminRealizacji", "2")
            Assert.Equal("Dodano grupę klientów", Etykieta(p, "lBladGrupyKlientow"))
            p = Wyslij(s, p, "ibEdytujGrupeKlientow.x")
            p = Wyslij(s, p, "bUpdateGrupyKlientow", "tbTerminRealizacji", "5")
            Assert.Equal("Grupa klientów została zaktualizowana", Etykieta(p, "lBladGrupyKlientow"))
            Assert.Equal(5, CInt(Site.Sql("SELECT TERMIN_REAL_ZAM FROM GRUPY_KLIENTOW WHERE NAZWA_GRUPY = 'VIP testowa'")))
            p = Wyslij(s, p, "ibUsunGrupeKlientow.x")
            Assert.Equal("Usunięto grupę klientów", Etykieta(p, "lBladGrupyKlientow"))
            p = Wyslij(s, p, "=dlGrupyKlientow", "dlGrupyKlientow", "1")
            Assert.Equal("Grupa ma klientów, nie można jej usunąć", Etykieta(Wyslij(s, p, "ibUsunGrupeKlientow.x"), "lBladGrupyKlientow"))
        Finally
            Site.Sql("DELETE FROM GRUPY_KLIENTOW WHERE NAZWA_GRUPY = 'VIP testowa'")
        End Try
    End Sub

    <Fact>
    Public Sub TextsMetaTagsFiltersAndShippingRecordAreSaved()
        Dim p As String = Nothing
        Dim s = Admin(p)
        Dim tech = Site.Sql("SELECT KOMUNIKAT_TECH FROM KOMUNIKAT_TECH"), info = Site.Sql("SELECT TEKST FROM KOMUNIKATY WHERE ID_KOMUNIKATU = 1")
        Dim opis = Site.Sql("SELECT ZAWARTOSC FROM METATAGI WHERE ID_TAGA = 1"), slowa = Site.Sql("SELECT ZAWARTOSC FROM METATAGI WHERE ID_TAGA = 2")
        Dim filtr = Site.Sql("SELECT WARTOSC FROM KONFIGURATOR WHERE ID_ZAPISU = 13")
        Try
            Assert.Equal("Zmiany zostały zapisane", Etykieta(Wyslij(s, p, "bNaglowek", "tbTech", "Przerwa testowa", "tbInformacje", "Info testowe"), "lInfo"))
            Assert.Equal("Przerwa testowa", Site.Sql("SELECT KOMUNIKAT_TECH FROM KOMUNIKAT_TECH"))
            Assert.Contains("Info testowe", New Site().Pobierz("/Info/info.aspx?id=1").Tresc)
            Assert.Equal("Zmiany zostały zapisane", Etykieta(Wyslij(s, p, "bZapiszMeta", "tbMetaOpis", "Opis testowy", "tbMetaSlowa", "slowa"), "lInfoMeta"))
            Assert.Equal("Opis testowy", Site.Sql("SELECT ZAWARTOSC FROM METATAGI WHERE ID_TAGA = 1"))
            Assert.Equal("Zmiany zostały zapisane", Etykieta(Wyslij(s, p, "bZapiszFiltry", "tbWyszukajPo", "mlotek"), "lStartoweFiltryInfo"))
            Assert.Equal("mlotek", Site.Sql("SELECT WARTOSC FROM KONFIGURATOR WHERE ID_ZAPISU = 13"))
            Assert.Contains("value=""mlotek""", New Site().Pobierz("/sklep.aspx").Tresc)
            Assert.Equal("Nie ma w magazynie kartoteki o numerze 999999", Etykieta(Wyslij(s, p, "bZapiszNrUslugi", "tbNrUslugi", "999999"), "lUslugaKom"))
            Assert.Equal("Podłączono kartotekę kosztu wysyłki", Etykieta(Wyslij(s, p, "bZapiszNrUslugi", "tbNrUslugi", "1"), "lUslugaKom"))
            Assert.Equal(1, CInt(Site.Sql("SELECT ID_USLUGI FROM KART_KOSZT_WYS")))
        Finally
            Site.Sql("UPDATE KOMUNIKAT_TECH SET KOMUNIKAT_TECH = @t", New SqlClient.SqlParameter("@t", tech))
            Site.Sql("RT_UpdateKomunikaty", New SqlClient.SqlParameter("@tekst", info), New SqlClient.SqlParameter("@id_komunikatu", 1))
            Site.Sql("SH_UpdateMetatag", New SqlClient.SqlParameter("@id_taga", 1), New SqlClient.SqlParameter("@zawartosc", opis))
            Site.Sql("SH_UpdateMetatag", New SqlClient.SqlParameter("@id_taga", 2), New SqlClient.SqlParameter("@zawartosc", slowa))
            Site.Sql("SH_UpdateKonfigurator", New SqlClient.SqlParameter("@id_zapisu", 13), New SqlClient.SqlParameter("@wartosc", filtr))
            Site.Sql("SH_CzyscKartKosztWysMag")
        End Try
    End Sub

    ''' <summary>The shop's multi-level tree (sklep.aspx, switched to it) as a new visitor sees it.</summary>
    Private Shared Function DrzewoSklepu() As String()
        Dim gosc As New Site()
        Dim pola = Site.UkrytePola(gosc.Pobierz("/sklep.aspx").Tresc)
        pola("__EVENTTARGET") = "" : pola("__EVENTARGUMENT") = ""
        pola("ctl00$ContentDane$ibZmiana.x") = "5" : pola("ctl00$ContentDane$ibZmiana.y") = "5"
        Return Regex.Matches(gosc.Pobierz("/sklep.aspx", pola).Tresc, "tvKategorie_[\d_]+_txt""[^>]*>([^<]*)<").
            Cast(Of Match).Select(Function(m) Net.WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub CategoryTreeNamesAndSwitchedOffBranchesShowInTheShop()
        Dim przelaczanie = Site.Sql("SELECT WARTOSC_PARAMETRU FROM PARAMETRY WHERE ID_PARAMETRU = 66")
        Site.Sql("UPDATE PARAMETRY SET WARTOSC_PARAMETRU = 'TAK' WHERE ID_PARAMETRU = 66")
        Site.Restartuj()
        Try
            Dim p As String = Nothing
            Dim s = Admin(p)
            p = Wyslij(s, p, "=tvKategorieObslugaDrzewa|sel|0_0")
            p = Wyslij(s, p, "bZapiszKat", "tbNazwaGalezi", "Narzędzia i sprzęt", "cbCzyPodl", "on")
            p = Wyslij(s, Wyslij(s, p, "=tvKategorieObslugaDrzewa|sel|0_1"), "bZapiszKat")
            Assert.Equal("Zmiany zostały zapisane", Etykieta(p, "lKattreeError"))
            Assert.Equal({"Wszystkie", "Narzędzia i sprzęt", "Narzędzia ręczne", "Elektronarzędzia", "Elektryka"}, DrzewoSklepu())
            Assert.Equal("Oryginalne nazwy kategorii zostały przywrócone", Etykieta(Wyslij(s, p, "bResetNazw"), "lKattreeError"))
            Assert.Equal("Narzędzia", DrzewoSklepu()(1))
        Finally
            Site.Sql("DELETE FROM KAT_TREE_ADM")
            Site.Sql("UPDATE PARAMETRY SET WARTOSC_PARAMETRU = @w WHERE ID_PARAMETRU = 66", New SqlClient.SqlParameter("@w", przelaczanie))
            Site.Restartuj()
        End Try
    End Sub
End Class
