Partial Public Class zestawienia
    Inherits System.Web.UI.Page

    'obsluga filtrowania GridView w zakladce Zamowienia - strona zaczytana z bazy
    Protected Function SortDataTable(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView

        ' A missing table still yields an empty view and a count of 0, so the grid binds to
        ' nothing instead of failing.
        If Not dt Is Nothing Then
            'Create DataView
            Dim dataView As New DataView(dt)

            Dim stanNaglowka As String
            ' The value "wszystkie" means no status test. Any other value is matched exactly
            ' against stan_realiz. The text box is matched anywhere in the column chosen in
            ' dlFiltrZam, whose item values must be column names of the order table.
            If dlStatus.SelectedValue = "wszystkie" Then
                ' Doubling each apostrophe keeps the typed text inside the quoted RowFilter
                ' literal, so O'Neil becomes 'O''Neil'. An empty box gives LIKE '%%', which
                ' places no limit on the text.
                stanNaglowka = dlFiltrZam.SelectedValue + " LIKE '%" + Uzytkownicy.EscapeLike(tbNumerZam.Text) + "%'"
            Else
                stanNaglowka = dlFiltrZam.SelectedValue + " LIKE '%" + Uzytkownicy.EscapeLike(tbNumerZam.Text) + "%' AND stan_realiz = '" + dlStatus.SelectedValue + "'"
            End If

            '----- filtrowanie po dacie zlozenia zamowenia (wartosc daty zaczytana z bazy jest datatime, musimy ja porownac z napisem)
            Dim d1, d2 As Date
            Dim dzien1, dzien2 As Integer
            Dim pustyDzien As Date
            Dim dzisiaj As Date
            Dim i1, i2 As Integer

            Dim d3, d4 As Date
            Dim dzien3, dzien4 As Integer
            Dim pustyDzien2 As Date
            Dim dzisiaj2 As Date
            Dim i3, i4 As Integer
            Dim poleData As String

            'First we need to convert the sort expression(string) into a real sort expression 
            ' eg. "uzytkownik" into "uzytkownik ASC "
            If GridViewSortExpression <> String.Empty Then
                Dim sortingDirection As String = ""
                ' When only the page changes, the stored direction is reused so rows keep the
                ' same order from page to page.
                If isPageIndexChanging Then
                    sortingDirection = GridViewSortDirection

                Else
                    sortingDirection = GetSortDirection()
                End If

                'PAGE INDEX

                poleData = ""
                ' Here a sort column is set, so one date is enough. A missing start falls back
                ' to 1800-12-28 and a missing end falls back to today. The range and text
                ' filters apply only while ClientState is "false".
                If cpeFiltrNumeru.ClientState = "false" And (tbData1.Text.Trim() <> "" Or tbData2.Text.Trim() <> "") Then 'gdy true, to panel filtrujacy jest open, w dzejsonie bylo gdy zwraca cos false to jest open. Filtr chowamy przez klikniecie +/- tylko w ten sposob wiem, czy filtr widoczny czy nie.
                    'each row of dataTable will be fieltered based on data nad filtr
                    pustyDzien = CDate("1800.12.28")
                    If tbData1.Text.Trim() = "" Then
                        d1 = CDate("1800.12.28")
                    Else
                        ' CDate throws on text it cannot read as a date. bFiltruj_Click
                        ' rejects such text with IsDate before calling this function.
                        d1 = CDate(tbData1.Text.Trim())
                    End If

                    If tbData2.Text.Trim() = "" Then
                        dzisiaj = DateAndTime.Today
                        d2 = dzisiaj
                    Else
                        d2 = CDate(tbData2.Text.Trim())
                    End If

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data1(czyli data ktora podalismy jako poczatek przedzialu)
                    dzien1 = DateDiff(DateInterval.Day, pustyDzien, d1)

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data2(czyli data ktora podalismy jako koniec przedzialu)
                    dzien2 = DateDiff(DateInterval.Day, pustyDzien, d2)

                    ' A reversed range is swapped rather than rejected, so 2020.05.10 to
                    ' 2020.05.01 shows the same rows as 2020.05.01 to 2020.05.10.
                    If dzien1 > dzien2 Then
                        i1 = dzien2
                        dzien2 = dzien1
                        dzien1 = i1
                    End If

                    ' With dzien1 = 100 and dzien2 = 105 the filter is DATA_N > 99 AND DATA_N
                    ' < 106. Because the day numbers are whole, days 100 and 105 are both
                    ' kept.
                    If cpeFiltrNumeru.ClientState = "false" Then
                        'There are probably a lot better ways to do this in VB.NET, but here is one way
                        dataView.RowFilter = "DATA_N > " & dzien1 - 1 & " AND DATA_N < " & dzien2 + 1 & " AND " & stanNaglowka
                    Else
                        dataView.RowFilter = "DATA_N > " & dzien1 - 1 & " AND DATA_N < " & dzien2 + 1   '-1 i +1 aby pokazac wiersze pasujace do skrajnych dat podanych w filtrze
                    End If


                ElseIf cpeFiltrNumeru.ClientState = "false" Then
                    ' With the panel in the "false" state and no dates entered, only the text
                    ' and status conditions apply. In any other state no RowFilter is set and
                    ' every row is shown.
                    dataView.RowFilter = stanNaglowka
                End If

                '----------------
                dataView.Sort = GridViewSortExpression.ToString() & " " & sortingDirection
            Else
                '----- filtrowanie po dacie zlozenia zamowenia (wartosc daty zaczytana z bazy jest datatime, musimy ja porownac z napisem)

                poleData = ""
                ' Here no sort column is set, so the view keeps table order. The date range
                ' applies only when both dates are filled; with one date, only the text and
                ' status conditions apply.
                If cpeFiltrNumeru.ClientState = "false" And tbData1.Text.Trim() <> "" And tbData2.Text.Trim() <> "" Then 'gdy true, to panel filtrujacy jest open, w dzejsonie bylo gdy zwraca cos false to jest open. Filtr chowamy przez klikniecie +/- tylko w ten sposob wiem, czy filtr widoczny czy nie.
                    'each row of dataTable will be fieltered based on data nad filtr
                    pustyDzien2 = CDate("1800.12.28")
                    If tbData1.Text.Trim() = "" Then
                        d3 = CDate("1800.12.28")
                    Else
                        d3 = CDate(tbData1.Text.Trim())
                    End If

                    If tbData2.Text.Trim() = "" Then
                        dzisiaj2 = DateAndTime.Today
                        d4 = dzisiaj2
                    Else
                        d4 = CDate(tbData2.Text.Trim())
                    End If

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data3(czyli data ktora podalismy jako poczatek przedzialu)
                    dzien3 = DateDiff(DateInterval.Day, pustyDzien2, d3)

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data4(czyli data ktora podalismy jako koniec przedzialu)
                    dzien4 = DateDiff(DateInterval.Day, pustyDzien2, d4)

                    If dzien3 > dzien4 Then
                        i3 = dzien4
                        dzien4 = dzien3
                        dzien3 = i3
                    End If

                    If cpeFiltrNumeru.ClientState = "false" Then
                        'There are probably a lot better ways to do this in VB.NET, but here is one way
                        dataView.RowFilter = "DATA_N > " & dzien3 - 1 & " AND DATA_N < " & dzien4 + 1 & " AND " & stanNaglowka
                    Else
                        dataView.RowFilter = "DATA_N > " & dzien3 - 1 & " AND DATA_N < " & dzien4 + 1   '-1 i +1 aby pokazac wiersze pasujace do skrajnych dat podanych w filtrze
                    End If



                ElseIf cpeFiltrNumeru.ClientState = "false" Then

                    dataView.RowFilter = stanNaglowka
                End If
                '----------------

            End If

            ' The count is read after RowFilter is set, so it shows the rows left by the
            ' filter, not the size of the table.
            lIlosc.Text = "Ilość wierszy: " & dataView.Count
            Return dataView
        Else
            lIlosc.Text = "Ilość wierszy: 0"
            Return New DataView()
        End If
    End Function

    'obsluga filtrowania GridView dla historii sesji - strona zaczytana z bazy
    Protected Function SortDataTableH(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView

        ' A missing table still yields an empty view and a count of 0, so the grid binds to
        ' nothing instead of failing.
        If Not dt Is Nothing Then
            'Create DataView
            Dim dataView As New DataView(dt)

            Dim stanNaglowka As String
            ' This literal must equal the value of the all-sessions item in dlAktywne, capital
            ' letter included. Any other value is matched against AKTYWNA as a quoted string.
            If dlAktywne.SelectedValue = "Wszystkie" Then
                ' dlFiltrZamH item values are used as column names. Apostrophes in the search
                ' text are doubled so the RowFilter literal stays closed.
                stanNaglowka = dlFiltrZamH.SelectedValue + " LIKE '%" + Uzytkownicy.EscapeLike(tbWyszukaj.Text) + "%'"
            Else
                stanNaglowka = dlFiltrZamH.SelectedValue + " LIKE '%" + Uzytkownicy.EscapeLike(tbWyszukaj.Text) + "%' AND AKTYWNA = '" + dlAktywne.SelectedValue + "'"
            End If

            '----- filtrowanie po dacie sesji (wartosc daty zaczytana z bazy jest datatime, musimy ja porownac z napisem)
            Dim d1, d2 As Date
            Dim dzien1, dzien2 As Integer
            Dim pustyDzien As Date
            Dim dzisiaj As Date
            Dim i1, i2 As Integer

            Dim d3, d4 As Date
            Dim dzien3, dzien4 As Integer
            Dim pustyDzien2 As Date
            Dim dzisiaj2 As Date
            Dim i3, i4 As Integer
            Dim poleData As String

            'First we need to convert the sort expression(string) into a real sort expression 
            ' eg. "uzytkownik" into "uzytkownik ASC "
            If GridViewSortExpression <> String.Empty Then
                Dim sortingDirection As String = ""
                ' When only the page changes, the stored direction is reused so the session
                ' order stays stable across pages.
                If isPageIndexChanging Then
                    sortingDirection = GridViewSortDirection

                Else
                    sortingDirection = GetSortDirection()
                End If

                'PAGE INDEX

                poleData = ""
                ' With a sort column set, one date is enough. A missing start falls back to
                ' 1800-12-28 and a missing end falls back to today.
                If cpeFiltrNumeruH.ClientState = "false" And (tbData1H.Text.Trim() <> "" Or tbData2H.Text.Trim() <> "") Then 'gdy true, to panel filtrujacy jest open, w dzejsonie bylo gdy zwraca cos false to jest open. Filtr chowamy przez klikniecie +/- tylko w ten sposob wiem, czy filtr widoczny czy nie.
                    'each row of dataTable will be fieltered based on data nad filtr
                    pustyDzien = CDate("1800.12.28")
                    If tbData1H.Text.Trim() = "" Then
                        d1 = CDate("1800.12.28")
                    Else
                        d1 = CDate(tbData1H.Text.Trim())
                    End If

                    If tbData2H.Text.Trim() = "" Then
                        dzisiaj = DateAndTime.Today
                        d2 = dzisiaj
                    Else
                        d2 = CDate(tbData2H.Text.Trim())
                    End If

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data1(czyli data ktora podalismy jako poczatek przedzialu)
                    dzien1 = DateDiff(DateInterval.Day, pustyDzien, d1)

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data2(czyli data ktora podalismy jako koniec przedzialu)
                    dzien2 = DateDiff(DateInterval.Day, pustyDzien, d2)

                    ' A reversed range is swapped so the smaller day number is always the
                    ' lower bound.
                    If dzien1 > dzien2 Then
                        i1 = dzien2
                        dzien2 = dzien1
                        dzien1 = i1
                    End If

                    ' The -1 and +1 turn strict comparisons into inclusive ones. From day 100
                    ' to day 100, the filter is > 99 AND < 101, which keeps that single day.
                    If cpeFiltrNumeruH.ClientState = "false" Then
                        'There are probably a lot better ways to do this in VB.NET, but here is one way
                        dataView.RowFilter = "DATA_N > " & dzien1 - 1 & " AND DATA_N < " & dzien2 + 1 & " AND " & stanNaglowka
                    Else
                        dataView.RowFilter = "DATA_N > " & dzien1 - 1 & " AND DATA_N < " & dzien2 + 1   '-1 i +1 aby pokazac wiersze pasujace do skrajnych dat podanych w filtrze
                    End If

                ElseIf cpeFiltrNumeruH.ClientState = "false" Then
                    dataView.RowFilter = stanNaglowka
                End If

                '----------------
                dataView.Sort = GridViewSortExpression.ToString() & " " & sortingDirection
            Else
                '----- filtrowanie po dacie sesji (wartosc daty zaczytana z bazy jest datatime, musimy ja porownac z napisem)

                poleData = ""
                ' Without a sort column, the date range applies only when both dates are
                ' given, and it is compared against the day numbers in DATA_N.
                If cpeFiltrNumeruH.ClientState = "false" And tbData1H.Text.Trim() <> "" And tbData2H.Text.Trim() <> "" Then 'gdy true, to panel filtrujacy jest open, w dzejsonie bylo gdy zwraca cos false to jest open. Filtr chowamy przez klikniecie +/- tylko w ten sposob wiem, czy filtr widoczny czy nie.
                    'each row of dataTable will be fieltered based on data nad filtr
                    pustyDzien2 = CDate("1800.12.28")
                    If tbData1H.Text.Trim() = "" Then
                        d3 = CDate("1800.12.28")
                    Else
                        d3 = CDate(tbData1H.Text.Trim())
                    End If

                    If tbData2H.Text.Trim() = "" Then
                        dzisiaj2 = DateAndTime.Today
                        d4 = dzisiaj2
                    Else
                        d4 = CDate(tbData2H.Text.Trim())
                    End If

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data3(czyli data ktora podalismy jako poczatek przedzialu)
                    dzien3 = DateDiff(DateInterval.Day, pustyDzien2, d3)

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data4(czyli data ktora podalismy jako koniec przedzialu)
                    dzien4 = DateDiff(DateInterval.Day, pustyDzien2, d4)

                    If dzien3 > dzien4 Then
                        i3 = dzien4
                        dzien4 = dzien3
                        dzien3 = i3
                    End If

                    If cpeFiltrNumeruH.ClientState = "false" Then
                        'There are probably a lot better ways to do this in VB.NET, but here is one way
                        dataView.RowFilter = "DATA_N > " & dzien3 - 1 & " AND DATA_N < " & dzien4 + 1 & " AND " & stanNaglowka
                    Else
                        dataView.RowFilter = "DATA_N > " & dzien3 - 1 & " AND DATA_N < " & dzien4 + 1   '-1 i +1 aby pokazac wiersze pasujace do skrajnych dat podanych w filtrze
                    End If

                ElseIf cpeFiltrNumeruH.ClientState = "false" Then
                    dataView.RowFilter = stanNaglowka
                End If
                '----------------

            End If

            ' The count reflects the filtered view, not the whole session table.
            lIlosc.Text = "Ilość wierszy: " & dataView.Count
            Return dataView
        Else
            lIlosc.Text = "Ilość wierszy: 0"
            Return New DataView()
        End If
    End Function

    'obsluga filtrowania GridView dla Koszykow
    Protected Function SortDataTableK(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView

        ' A missing table still yields an empty view and a count of 0.
        If Not dt Is Nothing Then
            'Create DataView
            Dim dataView As New DataView(dt)

            Dim stanNaglowka As String
            ' The search always runs against KLIENT. A status other than "wszystkie" must
            ' equal STATUS exactly.
            If dlStatusKoszyki.SelectedValue = "wszystkie" Then
                stanNaglowka = "KLIENT LIKE '%" + Uzytkownicy.EscapeLike(tbfiltrKoszyki.Text) + "%'"
            Else
                stanNaglowka = "KLIENT LIKE '%" + Uzytkownicy.EscapeLike(tbfiltrKoszyki.Text) + "%' AND STATUS = '" + dlStatusKoszyki.SelectedValue + "'"
            End If

            '----- filtrowanie po dacie utworzenia koszyka (wartosc daty zaczytana z bazy jest datatime, musimy ja porownac z napisem)
            Dim d1, d2 As Date
            Dim dzien1, dzien2 As Integer
            Dim pustyDzien As Date
            Dim dzisiaj As Date
            Dim i1, i2 As Integer

            Dim d3, d4 As Date
            Dim dzien3, dzien4 As Integer
            Dim pustyDzien2 As Date
            Dim dzisiaj2 As Date
            Dim i3, i4 As Integer
            Dim poleData As String

            'First we need to convert the sort expression(string) into a real sort expression 
            ' eg. "uzytkownik" into "uzytkownik ASC "
            If GridViewSortExpression <> String.Empty Then
                Dim sortingDirection As String = ""
                If isPageIndexChanging Then
                    sortingDirection = GridViewSortDirection

                Else
                    sortingDirection = GetSortDirection()
                End If

                'PAGE INDEX

                poleData = ""
                ' One date is enough here. Empty bounds become 1800-12-28 and today, and
                ' UTWORZONY_N must hold day numbers from the same base date.
                If cpeKoszyki.ClientState = "false" And (tbOdKoszyki.Text.Trim() <> "" Or tbDoKoszyki.Text.Trim() <> "") Then 'gdy true, to panel filtrujacy jest open, w dzejsonie bylo gdy zwraca cos false to jest open. Filtr chowamy przez klikniecie +/- tylko w ten sposob wiem, czy filtr widoczny czy nie.
                    'each row of dataTable will be fieltered based on data nad filtr
                    pustyDzien = CDate("1800.12.28")
                    If tbOdKoszyki.Text.Trim() = "" Then
                        d1 = CDate("1800.12.28")
                    Else
                        d1 = CDate(tbOdKoszyki.Text.Trim())
                    End If

                    If tbDoKoszyki.Text.Trim() = "" Then
                        dzisiaj = DateAndTime.Today
                        d2 = dzisiaj
                    Else
                        d2 = CDate(tbDoKoszyki.Text.Trim())
                    End If

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data1(czyli data ktora podalismy jako poczatek przedzialu)
                    dzien1 = DateDiff(DateInterval.Day, pustyDzien, d1)

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data2(czyli data ktora podalismy jako koniec przedzialu)
                    dzien2 = DateDiff(DateInterval.Day, pustyDzien, d2)

                    ' A reversed range is swapped so the filter never asks for an empty
                    ' interval.
                    If dzien1 > dzien2 Then
                        i1 = dzien2
                        dzien2 = dzien1
                        dzien1 = i1
                    End If

                    ' The bounds are widened by one day on each side so creation days equal to
                    ' either entered date are kept.
                    If cpeKoszyki.ClientState = "false" Then
                        'There are probably a lot better ways to do this in VB.NET, but here is one way
                        dataView.RowFilter = "UTWORZONY_N > " & dzien1 - 1 & " AND UTWORZONY_N < " & dzien2 + 1 & " AND " & stanNaglowka
                    Else
                        dataView.RowFilter = "UTWORZONY_N > " & dzien1 - 1 & " AND UTWORZONY_N < " & dzien2 + 1   '-1 i +1 aby pokazac wiersze pasujace do skrajnych dat podanych w filtrze
                    End If

                ElseIf cpeKoszyki.ClientState = "false" Then
                    dataView.RowFilter = stanNaglowka
                End If

                '----------------
                dataView.Sort = GridViewSortExpression.ToString() & " " & sortingDirection
            Else
                '----- filtrowanie po dacie utworzenia koszyka (wartosc daty zaczytana z bazy jest datatime, musimy ja porownac z napisem)

                poleData = ""
                ' Without a sort column, the date range applies only when both boxes are
                ' filled.
                If cpeKoszyki.ClientState = "false" And tbOdKoszyki.Text.Trim() <> "" And tbDoKoszyki.Text.Trim() <> "" Then 'gdy true, to panel filtrujacy jest open, w dzejsonie bylo gdy zwraca cos false to jest open. Filtr chowamy przez klikniecie +/- tylko w ten sposob wiem, czy filtr widoczny czy nie.
                    'each row of dataTable will be fieltered based on data nad filtr
                    pustyDzien2 = CDate("1800.12.28")
                    If tbOdKoszyki.Text.Trim() = "" Then
                        d3 = CDate("1800.12.28")
                    Else
                        d3 = CDate(tbOdKoszyki.Text.Trim())
                    End If

                    If tbDoKoszyki.Text.Trim() = "" Then
                        dzisiaj2 = DateAndTime.Today
                        d4 = dzisiaj2
                    Else
                        d4 = CDate(tbDoKoszyki.Text.Trim())
                    End If

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data3(czyli data ktora podalismy jako poczatek przedzialu)
                    dzien3 = DateDiff(DateInterval.Day, pustyDzien2, d3)

                    'obliczamy liczbe dni miedzy start data (1800-12-28) a data4(czyli data ktora podalismy jako koniec przedzialu)
                    dzien4 = DateDiff(DateInterval.Day, pustyDzien2, d4)

                    If dzien3 > dzien4 Then
                        i3 = dzien4
                        dzien4 = dzien3
                        dzien3 = i3
                    End If

                    If cpeKoszyki.ClientState = "false" Then
                        'There are probably a lot better ways to do this in VB.NET, but here is one way
                        dataView.RowFilter = "UTWORZONY_N > " & dzien3 - 1 & " AND UTWORZONY_N < " & dzien4 + 1 & " AND " & stanNaglowka
                    Else
                        dataView.RowFilter = "UTWORZONY_N > " & dzien3 - 1 & " AND UTWORZONY_N < " & dzien4 + 1   '-1 i +1 aby pokazac wiersze pasujace do skrajnych dat podanych w filtrze
                    End If

                ElseIf cpeKoszyki.ClientState = "false" Then
                    dataView.RowFilter = stanNaglowka
                End If
                '----------------
            End If

            ' The count reflects the filtered cart rows.
            lIlosc.Text = "Ilość wierszy: " & dataView.Count
            Return dataView
        Else
            lIlosc.Text = "Ilość wierszy: 0"
            Return New DataView()
        End If
    End Function

    'obsluga sortowania GridView dla uzytkownikow (recznie, barak filtrowania)
    Protected Function SortDataTableU(ByVal dt As DataTable, ByVal isPageIndexChanging As Boolean) As DataView
        ' A missing table still yields an empty view and a count of 0.
        If Not dt Is Nothing Then
            'Create DataView
            Dim dataView As New DataView(dt)

            ' The user list is only sorted, never filtered, so the count is always the full
            ' table size.
            If GridViewSortExpression <> String.Empty Then
                Dim sortingDirection As String = ""
                If isPageIndexChanging Then
                    sortingDirection = GridViewSortDirection
                Else
                    sortingDirection = GetSortDirection()
                End If

                Dim poleData As String
                poleData = ""

                dataView.Sort = GridViewSortExpression.ToString() & " " & sortingDirection
            Else
                dataView.Sort = GridViewSortExpression.ToString() & " " & GetSortDirection()
            End If
            lIlosc.Text = "Ilość wierszy: " & dataView.Count
            Return dataView
        Else
            lIlosc.Text = "Ilość wierszy: 0"
            Return New DataView()
        End If
    End Function

    'obsluga wyboru zestawienia w DDL
    Private Sub dlStatystyki_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dlStatystyki.SelectedIndexChanged
        ' SelectedValue is a string compared with a number, so each item value in dlStatystyki
        ' must be numeric text. A value outside 1 to 7 leaves the current view unchanged.
        If dlStatystyki.SelectedValue = 1 Then
            mvStatystyki.SetActiveView(vStatIlosciowa)
            gvStatystyki.PageSize = Data.ilWierszyZestAdm
            gvStatystyki.DataSource = StatIlosciowa()
            gvStatystyki.DataBind()

        ElseIf dlStatystyki.SelectedValue = 2 Then
            mvStatystyki.SetActiveView(vZamowienia)
            ' GridViewSortExpression and GridViewSortDirection are shared by every grid on the
            ' page. Each view resets them so a column left over from another grid is not
            ' applied to this one.
            GridViewSortDirection = "DESC"
            GridViewSortExpression = "data"
            gvZamowienia.PageSize = Data.ilWierszyZestAdm
            ' Paging restarts at the first page so an index left from a longer list cannot
            ' point past the end.
            gvZamowienia.PageIndex = 0
            ' StatZamowienia returns two tables: table 1 feeds the status list and table 0
            ' feeds the grid.
            Dim ds As DataSet = StatZamowienia()
            dlStatus.DataSource = ds.Tables(1)
            dlStatus.DataTextField = "stan_realiz" 'nazwa z bazy
            dlStatus.DataBind()
            ' No DataValueField is set, so item values equal the stan_realiz text. The status
            ' table must contain "wszystkie", or setting SelectedValue throws.
            dlStatus.SelectedValue = "wszystkie"
            gvZamowienia.DataSource = ds.Tables(0)
            gvZamowienia.DataBind()

        ElseIf dlStatystyki.SelectedValue = 3 Then
            mvStatystyki.SetActiveView(vAktywneSesje)
            gvAktywneSesje.PageSize = Data.ilWierszyZestAdm
            gvAktywneSesje.PageIndex = 0
            gvAktywneSesje.DataSource = StatSesja()
            gvAktywneSesje.DataBind()

        ElseIf dlStatystyki.SelectedValue = 4 Then
            mvStatystyki.SetActiveView(vHistoriaSesji)
            GridViewSortDirection = "DESC"
            GridViewSortExpression = "DATA_SESJI"
            gvHistoriaSesji.PageSize = Data.ilWierszyZestAdm
            gvHistoriaSesji.PageIndex = 0
            gvHistoriaSesji.DataSource = StatHistoriaSesji()
            gvHistoriaSesji.DataBind()

        ElseIf dlStatystyki.SelectedValue = 5 Then
            mvStatystyki.SetActiveView(vAktywnoscUzytkownikow)
            GridViewSortDirection = "DESC"
            GridViewSortExpression = "ILOSC_SESJI"
            gvAktywnoscUzytkownikow.PageSize = Data.ilWierszyZestAdm
            gvAktywnoscUzytkownikow.PageIndex = 0
            gvAktywnoscUzytkownikow.DataSource = StatAktywnoscUzytkownikow()
            gvAktywnoscUzytkownikow.DataBind()

        ElseIf dlStatystyki.SelectedValue = 6 Then
            'Statystyki koszykow
            mvStatystyki.SetActiveView(vKoszyki)
            GridViewSortDirection = "DESC"
            GridViewSortExpression = "UTWORZONY"

            ' The cart status list is bound before the grid so the "wszystkie" item exists
            ' when it is selected.
            dlStatusKoszyki.DataSource = OdczytajStatusyKoszykow()
            dlStatusKoszyki.DataTextField = "STATUS" 'nazwa z bazy
            dlStatusKoszyki.DataBind()
            ' OdczytajStatusyKoszykow must return a STATUS value "wszystkie", or setting
            ' SelectedValue throws.
            dlStatusKoszyki.SelectedValue = "wszystkie"

            gvKoszyki.PageSize = Data.ilWierszyZestAdm
            gvKoszyki.PageIndex = 0
            gvKoszyki.DataSource = StatKoszyki()
            gvKoszyki.DataBind()
            lInfo.Text = ""

        ElseIf dlStatystyki.SelectedValue = 7 Then
            'Statystyki klikania w artykuły
            mvStatystyki.SetActiveView(vKlikalnoscArtykulow)
            GridViewSortDirection = "DESC"
            GridViewSortExpression = "KLIKNIECIA"

            gvKlikalnosc.PageSize = Data.ilWierszyZestAdm
            gvKlikalnosc.PageIndex = 0
            gvKlikalnosc.DataSource = StatKlikalnosc()
            gvKlikalnosc.DataBind()
        End If
    End Sub

    'obsluga button filtruj w zestawieniu Zamowien
    Private Sub bFiltruj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bFiltruj.Click
        ' Empty date boxes skip validation and become open bounds in SortDataTable. A date
        ' that IsDate rejects stops the click with a message, leaving the grid as it was.
        If Not (tbData1.Text.Trim() = "") Then
            If Not IsDate(tbData1.Text.Trim()) Then
                lInfoZam.Text = "Błędny format daty. (rrrr.MM.dd)"
                Exit Sub
            End If
        End If

        If Not (tbData2.Text.Trim() = "") Then
            If Not IsDate(tbData2.Text.Trim()) Then
                lInfoZam.Text = "Błędny format daty. (rrrr.MM.dd)"
                Exit Sub
            End If
        End If

        ' The sort column is shared with the other views. Any name that is not an order
        ' column, such as DATA_SESJI, would make dataView.Sort fail on the order table, so it
        ' falls back to "data".
        If GridViewSortExpression <> "data" And GridViewSortExpression <> "numer" And GridViewSortExpression <> "uzytkownik" And
                GridViewSortExpression <> "klient" And GridViewSortExpression <> "wartosc_brutto" And GridViewSortExpression <> "stan_realiz" Then
            GridViewSortExpression = "data"
        End If

        ' The filtered result may have fewer pages than the current index, so paging restarts
        ' at the first page.
        gvZamowienia.PageIndex = 0
        ' True keeps the stored direction, so clicking the filter does not also flip the sort.
        ' The orders are read again on each click, so the filter works on current data.
        gvZamowienia.DataSource = SortDataTable(StatZamowienia().Tables(0), True)
        gvZamowienia.DataBind()

    End Sub

End Class
