' Builds the shipping step of the basket checkout on an ASP.NET Web Forms page. Page_Load reads
' session values (idKoszyka, idUzytkownika, idSesji, CzyCeny, CzyGrupyCen) and shop settings from
' GlobalMod.Param to choose views, decide which grid columns appear and bind the basket grid. A
' new session is redirected to an info page before anything else runs. On postback only the
' message and the basket-value check are repeated, and grid and views keep their state from view
' state.
Imports System.Data
Imports System.Web

Partial Public Class koszyk
    Inherits System.Web.UI.Page

    Private Sub Page_Init(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Init
        ' The shop name from Param(22) becomes the title prefix.
        Page.Header.Title = GlobalMod.Param(22) & " - wysyłka zamówienia"

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'sprawdzam, czy nowy użytkownik
        If HttpContext.Current.Session.IsNewSession Then
            ' Response.Redirect with a single argument ends the request, so the rest of Page_Load
            ' does not run for a new session.
            HttpContext.Current.Response.Redirect("~/Info/info.aspx?id=28")
        End If

        If Not Page.IsPostBack Then
            ' The pending message is shown only on the first request, not on postbacks.
            If komunikat <> "" Then
                ZaladujKomunikat(komunikat)
            End If
            'czy użytkownik jest zalogowany
            If HttpContext.Current.Session("idUzytkownika") > 0 Then
                lUzytkownik.Text = HttpContext.Current.Session("Uzytkownik")
                mv.SetActiveView(vZalogowany)
            Else
                mv.SetActiveView(vNiezalogowany)
            End If

            If HttpContext.Current.Session("idKoszyka") <> 0 Then
                'odczyt listy dostaw
                WypelnijSposWysylki()
                'pokazanie danych firmowych
                PokazDane()


                ' Each row describes one optional grid column, with item 3 as the header and item
                ' 2 as the sort expression. Zero rows hides columns 4 and 5, one row shows only
                ' column 4, and two or more rows show both. Rows past the second are ignored.
                Dim dtListy As DataTable = OdczytPolListy()
                If dtListy.Rows.Count = 0 Then
                    gvKoszyk.Columns(4).Visible = False
                    gvKoszyk.Columns(5).Visible = False
                ElseIf dtListy.Rows.Count = 1 Then
                    gvKoszyk.Columns(4).Visible = True
                    gvKoszyk.Columns(4).HeaderText = dtListy.Rows(0).Item(3).ToString
                    gvKoszyk.Columns(4).SortExpression = dtListy.Rows(0).Item(2).ToString
                    gvKoszyk.Columns(5).Visible = False
                Else
                    gvKoszyk.Columns(4).Visible = True
                    gvKoszyk.Columns(4).HeaderText = dtListy.Rows(0).Item(3).ToString
                    gvKoszyk.Columns(4).SortExpression = dtListy.Rows(0).Item(2).ToString
                    gvKoszyk.Columns(5).Visible = True
                    gvKoszyk.Columns(5).HeaderText = dtListy.Rows(1).Item(3).ToString
                    gvKoszyk.Columns(5).SortExpression = dtListy.Rows(1).Item(2).ToString
                End If

                ' Column visibility is still adjusted after binding, and those changes take effect
                ' at render.
                gvKoszyk.DataSource = OdczytKoszyka()
                gvKoszyk.DataBind()

                ' podsumowanie koszyka
                SumujKoszyk(Dec(HttpContext.Current.Session("idKoszyka")))
                ' Param(8) also chooses the b2b page in the redirect below.
                If GlobalMod.Param(8) = "TAK" Then
                    cbFaktura.Checked = True
                End If

                'ukrywanie lub nie kolumny z wagą
                If GlobalMod.Param(17) = "TAK" Then
                    ' Exactly one of columns 2 and 3 is shown, depending on Param(17).
                    gvKoszyk.Columns(3).Visible = True
                    gvKoszyk.Columns(2).Visible = False
                Else
                    gvKoszyk.Columns(3).Visible = False
                    gvKoszyk.Columns(2).Visible = True
                End If
                'ukrywanie lub nie kolumn z cenami
                If HttpContext.Current.Session("CzyCeny") = "NIE" Then
                    ' Hiding prices removes columns 6, 7 and 9. The else branch does not touch
                    ' column 6, and it leaves column 10 as the markup defines it when prices are
                    ' hidden.
                    gvKoszyk.Columns(7).Visible = False
                    gvKoszyk.Columns(9).Visible = False
                    gvKoszyk.Columns(6).Visible = False
                    bPrzelicz.Text = "Aktualizuj"
                Else
                    gvKoszyk.Columns(7).Visible = True
                    gvKoszyk.Columns(9).Visible = True
                    ' And evaluates both sides, and both values must be exactly "TAK" for column
                    ' 10 to show.
                    If GlobalMod.Param(75) = "TAK" And HttpContext.Current.Session("CzyGrupyCen") = "TAK" Then
                        gvKoszyk.Columns(10).Visible = True
                    Else
                        gvKoszyk.Columns(10).Visible = False
                    End If
                End If

                If HttpContext.Current.Session("idUzytkownika") <> 0 Then
                    mvKoszyk.SetActiveView(vWysylka)
                Else
                    mvKoszyk.SetActiveView(vZamawiajacy)
                    ' Anonymous visitors get their previously entered details back from the
                    ' temporary record keyed by idSesji. Only the first row is used.
                    Dim dtDane As DataTable = OdczytajDaneKlientaTymcz(HttpContext.Current.Session("idSesji"))
                    If dtDane.Rows.Count > 0 Then
                        tbImie.Text = dtDane.Rows(0)("IMIE")
                        tbNazwisko.Text = dtDane.Rows(0)("NAZWISKO")
                        tbKod.Text = dtDane.Rows(0)("KOD_POCZTOWY")
                        tbMiejscowosc.Text = dtDane.Rows(0)("MIEJSCOWOSC")
                        tbUlica.Text = dtDane.Rows(0)("ULICA_LOKAL")
                        tbEmail.Text = dtDane.Rows(0)("ADRES_EMAIL")
                        tbTelefon.Text = dtDane.Rows(0)("TELEFON")
                        tbNIP.Text = dtDane.Rows(0)("NIP")
                        tbFirma.Text = dtDane.Rows(0)("NAZWA_PELNA")
                    End If
                    ZaladujKomunikat(3)
                End If

                ' The basket-value check runs on every request with a basket, both here and in the
                ' postback branch.
                SprawdzWartKoszyka()
                'sprawdzanie czy ma byc akceptacja regulaminu
                If GlobalMod.Param(44) = "TAK" Then
                    cbAkceptujReg.Checked = True
                Else
                    cbAkceptujReg.Checked = False
                End If

                If GlobalMod.Param(51) = "TAK" Then
                    gvKoszyk.Columns(14).Visible = True
                Else
                    gvKoszyk.Columns(14).Visible = False
                End If
            ElseIf HttpContext.Current.Session("idSesji") = "" Then
                'sprawdzam czy zalogowany
                If HttpContext.Current.Session("idUzytkownika") > 0 Then
                    ' This branch is reached only when there is no basket and idSesji is empty.
                    ' With no basket but a non-empty idSesji, the first load neither binds nor
                    ' redirects.
                    HttpContext.Current.Response.Redirect("~/sklep.aspx")
                Else
                    If GlobalMod.Param(8) = "TAK" Then
                        HttpContext.Current.Response.Redirect("~/b2b.aspx?k=28")
                    Else
                        HttpContext.Current.Response.Redirect("~/sklep.aspx?k=28")
                    End If
                End If
            End If
        Else
            ' On postback, anonymous visitors see message 3 again. An emptied basket sends the
            ' visitor to the shop with k=40 if logged in, or k=1 otherwise.
            If HttpContext.Current.Session("idKoszyka") <> 0 Then
                If HttpContext.Current.Session("idUzytkownika") > 0 Then
                    'jesli jest zalogowany to nic nie rob
                Else
                    ZaladujKomunikat(3)
                End If
                SprawdzWartKoszyka()
            Else
                If HttpContext.Current.Session("idUzytkownika") > 0 Then
                    HttpContext.Current.Response.Redirect("~/sklep.aspx?k=40")
                Else
                    HttpContext.Current.Response.Redirect("~/sklep.aspx?k=1")
                End If
            End If
        End If

    End Sub
End Class
