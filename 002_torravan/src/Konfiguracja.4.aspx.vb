' Loads the shop's configuration parameters from the database into the page's labels, text boxes,
' lists and check boxes, and writes them back when the save button is clicked. OdczytParametrow
' reads every row returned by SH_SelectParametry and uses the row's id to pick which controls get
' its short description, current value and a tooltip built from the long description and the
' default. Some ids also enable, disable or force other controls. bZapisz_Click runs several
' validations, refuses to save while a replication is running, and stops the job before writing.
' It then writes each parameter through ZapisParametrow and the row-count settings through
' ZapiszUstawieniaFiltrow, and starts the job again. All database work uses the shared
' GlobalMod.Conn, which each method opens itself and closes in a Finally block.
Imports System.Data.SqlClient

Partial Public Class Konfiguracja
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the form from the parameter table, one row at a time. Controls are set in the order
    ''' the rows arrive, and that order matters wherever one case reads another control's state.
    ''' Case 33 reads the list set by id 14, case 63 depends on what id 39 did, and ids 25, 26 and
    ''' 27 share the authentication check box. Every row read counts toward ilParam, including rows
    ''' whose id matches no Case.
    ''' </summary>
    Protected Sub OdczytParametrow()
        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim CommandParam As New SqlCommand("SH_SelectParametry", Conn)
        CommandParam.CommandType = CommandType.StoredProcedure
        ' The group table is fetched before the connection is opened. Only case 50 uses it, to
        ' turn a group id stored as the default into the name shown in a tooltip.
        Dim GrupyUzytkTab As WebControls.Table = OdczytajGrupyUzytkTab()

        ' Reset here so that a repeated call within one request counts the rows from zero instead
        ' of adding to an earlier total.
        ilParam = 0

        Dim reader2 As SqlDataReader = Nothing

        Try
            Conn.Open()
            reader2 = CommandParam.ExecuteReader()
            While reader2.Read()

                ilParam += 1
                ' The id selects the Case below. Ids 3, 9, 11, 13, 16, 18, 20, 21 and 24, and
                ' anything above 76, have no Case: they are counted in ilParam but change no
                ' control.
                Dim id As Integer = reader2("id_parametru")
                'komentarze
                Dim opis As String = reader2("opis_parametru").ToString
                Dim value As String = reader2("wartosc_parametru").ToString
                Dim valueDef As String = reader2("wartosc_parametru_default").ToString
                Dim opisKrotki As String = reader2("opis_parametru_krotki").ToString

                Dim tekst1 As String = ""
                ' The "Domyślnie: " prefix is added only when a default exists. With an empty
                ' default the tooltip ends after the description and its trailing ". ".
                If valueDef <> Nothing And valueDef <> "" Then
                    tekst1 = "Domyślnie: "
                End If
                ' Worked example: a description of "X" and a default of "30" give tekst2 = "X.
                ' Domyślnie: ". Appending valueDef then makes the tooltip "X. Domyślnie: 30".
                Dim tekst2 As String = opis & ". " & tekst1

                Select Case id

                    Case 1

                        ' Basic pattern used by most cases: the short description becomes the
                        ' label text, the stored value goes into the input, and both controls get
                        ' the same description-plus-default tooltip.
                        Label1.Text = opisKrotki
                        Label1.ToolTip = tekst2 & valueDef
                        tbWartTrans.Text = value
                        tbWartTrans.ToolTip = tekst2 & valueDef

                    Case 2

                        Label2.Text = opisKrotki
                        Label2.ToolTip = tekst2 & valueDef
                        tbIlDniKoszyka.Text = value
                        tbIlDniKoszyka.ToolTip = tekst2 & valueDef

                        'usunięto 3 = PlatnoscBank

                    Case 4

                        Label4.Text = opisKrotki
                        Label4.ToolTip = tekst2 & valueDef
                        tbIdSprzDet.Text = value
                        tbIdSprzDet.ToolTip = tekst2 & valueDef

                    Case 5

                        Label5.Text = opisKrotki
                        Label5.ToolTip = tekst2 & valueDef
                        tbSzablonNrZam.Text = value
                        tbSzablonNrZam.ToolTip = tekst2 & valueDef

                    Case 6

                        Label6.Text = opisKrotki
                        Label6.ToolTip = tekst2 & valueDef
                        tbEmail.Text = value
                        tbEmail.ToolTip = tekst2 & valueDef

                    Case 7

                        Label7.Text = opisKrotki
                        Label7.ToolTip = tekst2 & valueDef
                        tbSMTP.Text = value
                        tbSMTP.ToolTip = tekst2 & valueDef

                    ' Id 8 matches a Case but sets nothing, so its row only adds to the count.
                    Case 8


                    Case 10

                        ' A file upload control cannot be pre-filled, so the stored file name is
                        ' shown in parentheses next to it instead. A value of "a.pdf" displays as
                        ' " (a.pdf)". The tooltip goes on the upload control.
                        Label10.Text = opisKrotki
                        Label10.ToolTip = tekst2 & valueDef
                        lUpload.Text = " (" & value & ")"
                        fuRegulamin.ToolTip = tekst2 & valueDef



                    Case 12

                        Label12.Text = opisKrotki
                        ' Assigning SelectedValue a value that is not among the list's items makes
                        ' ASP.NET throw. Every list bound this way therefore needs the stored
                        ' value to match one of its items exactly.
                        dlRodzKat.SelectedValue = value

                        ' The raw default code is replaced by readable text in the tooltip. Only
                        ' "KJ" maps to "Jednopoziomowe"; any other default, including an empty
                        ' one, shows "Wielopoziomowe".
                        If valueDef = "KJ" Then
                            dlRodzKat.ToolTip = tekst2 & "Jednopoziomowe"
                            Label12.ToolTip = tekst2 & "Jednopoziomowe"
                        Else
                            dlRodzKat.ToolTip = tekst2 & "Wielopoziomowe"
                            Label12.ToolTip = tekst2 & "Wielopoziomowe"
                        End If

                    Case 14

                        Label14.Text = opisKrotki
                        Label14.ToolTip = tekst2 & valueDef
                        dlCzyNiedostepneTowary.SelectedValue = value
                        dlCzyNiedostepneTowary.ToolTip = tekst2 & valueDef

                    Case 15

                        Label15.Text = opisKrotki
                        Label15.ToolTip = tekst2 & valueDef
                        dlCzyRezerwacjaAutom.SelectedValue = value
                        dlCzyRezerwacjaAutom.ToolTip = tekst2 & valueDef

                        'usunięto 16 = RentownoscDomyslna

                    Case 17

                        Label17.Text = opisKrotki
                        Label17.ToolTip = tekst2 & valueDef
                        dlCzySklejac.SelectedValue = value
                        dlCzySklejac.ToolTip = tekst2 & valueDef




                        'usuniety 18 = WyswietlanieCenyPoRabacie

                    Case 19

                        Label19.Text = opisKrotki
                        Label19.ToolTip = tekst2 & valueDef
                        dlCzyCenyPromocyjne.SelectedValue = value
                        dlCzyCenyPromocyjne.ToolTip = tekst2 & valueDef

                        'usunięto 20, 21

                    Case 22

                        Label22.Text = opisKrotki
                        Label22.ToolTip = tekst2 & valueDef
                        tbNazwaSklepu.Text = value
                        tbNazwaSklepu.ToolTip = tekst2 & valueDef

                    Case 23

                        Label23.Text = opisKrotki
                        Label23.ToolTip = tekst2 & valueDef
                        tbAdresWWW.Text = value
                        tbAdresWWW.ToolTip = tekst2 & valueDef

                        'usunięto 24 = AdresStrony

                    Case 25

                        Label25.Text = opisKrotki
                        Label25.ToolTip = tekst2 & valueDef
                        tbLogin.Text = value
                        tbLogin.ToolTip = tekst2 & valueDef

                        ' The login box follows the check box state as it stands when this row is
                        ' read. Case 27 sets the same Enabled flag again, so the final state
                        ' depends on id 27's value whichever row comes first.
                        If cbUwierzytelnianie.Checked = False Then
                            tbLogin.Enabled = False
                        Else
                            tbLogin.Enabled = True
                        End If

                    Case 26

                        Label26.Text = opisKrotki
                        Label26.ToolTip = tekst2 & valueDef

                        ' The stored password is never put into the text box. When authentication
                        ' is on, the box is cleared, so a box left empty on save means the stored
                        ' password is kept (see the check in the save handler).
                        If cbUwierzytelnianie.Checked = False Then
                            tbHaslo.Enabled = False
                        Else
                            tbHaslo.Enabled = True
                            tbHaslo.Text = ""
                            tbHaslo.ToolTip = tekst2 & valueDef
                        End If

                    Case 27

                        lUwierzytelnianie.Text = opisKrotki
                        ' Only the exact text "TAK" turns authentication on; any other value,
                        ' including lowercase "tak", turns it off. Both the login and password
                        ' boxes are enabled or disabled here regardless of where rows 25 and 26
                        ' came in the loop.
                        If value = "TAK" Then
                            cbUwierzytelnianie.Checked = True
                            tbLogin.Enabled = True
                            tbHaslo.Enabled = True
                        Else
                            cbUwierzytelnianie.Checked = False
                            tbLogin.Enabled = False
                            tbHaslo.Enabled = False
                        End If
                        cbUwierzytelnianie.ToolTip = tekst2 & valueDef
                        lUwierzytelnianie.ToolTip = tekst2 & valueDef

                    Case 28

                        ' The port only gets its value and tooltip; no label text is set for this
                        ' id.
                        tbPort.Text = value
                        tbPort.ToolTip = tekst2 & valueDef


                    Case 29

                        Label29.Text = opisKrotki
                        Label29.ToolTip = tekst2 & valueDef
                        ' Same display rule as id 10: the current logo file name is shown in
                        ' parentheses because the upload control cannot hold it.
                        lLogo.Text = " (" & value & ")"
                        fuLogo.ToolTip = tekst2 & valueDef


                    Case 30

                        Label30.Text = opisKrotki
                        Label30.ToolTip = tekst2 & valueDef
                        tbCzasSesji.Text = value
                        tbCzasSesji.ToolTip = tekst2 & valueDef

                    Case 31

                        Label31.Text = opisKrotki
                        dlCzyStanyMaskowane.SelectedValue = value

                        ' Each known default code is translated into text for the tooltip. If the
                        ' default is none of "0", "1" or "2", the tooltips keep whatever they held
                        ' before.
                        If valueDef = "0" Then
                            dlCzyStanyMaskowane.ToolTip = tekst2 & "Bez maski"
                            Label31.ToolTip = tekst2 & "Bez maski"
                        ElseIf valueDef = "1" Then
                            dlCzyStanyMaskowane.ToolTip = tekst2 & "Stan Maskowany"
                            Label31.ToolTip = tekst2 & "Stan Maskowany"
                        ElseIf valueDef = "2" Then
                            dlCzyStanyMaskowane.ToolTip = tekst2 & "Tylko dostępność"
                            Label31.ToolTip = tekst2 & "Tylko dostępność"

                        End If

                    Case 32

                        Label32.Text = opisKrotki
                        If value = "TAK" Then
                            cbTech.Checked = True
                        Else
                            cbTech.Checked = False
                        End If
                        cbTech.ToolTip = tekst2 & valueDef
                        Label32.ToolTip = tekst2 & valueDef

                    Case 33

                        Label33.Text = opisKrotki
                        ' The value is uppercased so that a stored lowercase value still matches
                        ' the list items. For example, "nie" selects "NIE".
                        dlFiltrDostepne.SelectedValue = value.ToUpper
                        ' This relies on dlCzyNiedostepneTowary already holding id 14's value from
                        ' an earlier row in the loop. The check only ever disables the filter
                        ' list; it never re-enables it.
                        If dlCzyNiedostepneTowary.SelectedValue = "NIE" Then
                            dlFiltrDostepne.Enabled = False
                        End If
                        dlFiltrDostepne.ToolTip = tekst2 & valueDef
                        Label33.ToolTip = tekst2 & valueDef

                    Case 34

                        Label34.Text = opisKrotki
                        dl34.SelectedValue = value.ToUpper
                        dl34.ToolTip = tekst2 & valueDef
                        Label34.ToolTip = tekst2 & valueDef

                    Case 35

                        Label35.Text = opisKrotki
                        tb35.Text = value
                        tb35.ToolTip = tekst2 & valueDef
                        Label35.ToolTip = tekst2 & valueDef


                    Case 36

                        Label36.Text = opisKrotki
                        tb36.Text = value
                        tb36.ToolTip = tekst2 & valueDef
                        Label36.ToolTip = tekst2 & valueDef

                    Case 37

                        Label37.Text = opisKrotki
                        Label37.ToolTip = tekst2 & valueDef
                        dlPoleOpisu.SelectedValue = value
                        dlPoleOpisu.ToolTip = tekst2 & valueDef

                    Case 38

                        Label38.Text = opisKrotki
                        tbSzerOkna.Text = value
                        tbSzerOkna.ToolTip = tekst2 & valueDef
                        Label38.ToolTip = tekst2 & valueDef


                    Case 39

                        Label39.Text = opisKrotki
                        Label39.ToolTip = tekst2 & valueDef
                        dl39.SelectedValue = value
                        dl39.ToolTip = tekst2 & valueDef
                        ' When id 39 is "TAK", list 63 is forced to "NIE" and disabled. Case 63
                        ' later skips its own value while the list is disabled, so the forced
                        ' "NIE" stays on screen.
                        If value = "TAK" Then
                            dl63.SelectedValue = "NIE"
                            dl63.Enabled = False
                        End If


                    Case 40

                        Label40.Text = opisKrotki
                        Label40.ToolTip = tekst2 & valueDef
                        dl40.SelectedValue = value
                        dl40.ToolTip = tekst2 & valueDef

                    Case 41

                        Label41.Text = opisKrotki
                        Label41.ToolTip = tekst2 & valueDef
                        dlCzyPromoDlaGrup.SelectedValue = value
                        dlCzyPromoDlaGrup.ToolTip = tekst2 & valueDef

                    Case 42 'uwzględniać rabaty?

                        Label42.Text = opisKrotki
                        Label42.ToolTip = tekst2 & valueDef
                        dlCzyRabatNaZam.SelectedValue = value
                        dlCzyRabatNaZam.ToolTip = tekst2 & valueDef

                        ' When discounts are on, list 75 is forced to "NIE" and disabled. Case 75
                        ' applies the reverse rule to this list.
                        If value = "TAK" Then
                            dl75.SelectedValue = "NIE"
                            dl75.Enabled = False
                        End If

                    Case 43

                        Label43.Text = opisKrotki
                        Label43.ToolTip = tekst2 & valueDef
                        dlSortujPo.SelectedValue = value
                        dlSortujPo.ToolTip = tekst2 & valueDef

                    Case 44

                        Label44.Text = opisKrotki
                        Label44.ToolTip = tekst2 & valueDef
                        dlAkceptujReg.SelectedValue = value
                        dlAkceptujReg.ToolTip = tekst2 & valueDef


                        'kontrahenci

                    Case 45

                        label45.Text = opisKrotki
                        label45.ToolTip = tekst2 & valueDef
                        dl45.SelectedValue = value
                        dl45.ToolTip = tekst2 & valueDef

                    Case 46

                        label46.Text = opisKrotki
                        label46.ToolTip = tekst2 & valueDef
                        tb46.Text = value
                        tb46.ToolTip = tekst2 & valueDef

                    Case 47

                        label47.Text = opisKrotki
                        label47.ToolTip = tekst2 & valueDef
                        dl47.SelectedValue = value
                        dl47.ToolTip = tekst2 & valueDef

                    Case 48

                        label48.Text = opisKrotki
                        label48.ToolTip = tekst2 & valueDef
                        dl48.SelectedValue = value
                        dl48.ToolTip = tekst2 & valueDef

                    Case 49

                        label49.Text = opisKrotki
                        dl49.SelectedValue = value

                        If valueDef = "M" Then
                            dl49.ToolTip = tekst2 & "Tylko jedn. magazynowania"
                            label49.ToolTip = tekst2 & "Tylko jedn. magazynowania"
                        ElseIf valueDef = "D" Then
                            dl49.ToolTip = tekst2 & "Domyślne jedn. sprzedaży"
                            label49.ToolTip = tekst2 & "Domyślne jedn. sprzedaży"
                        ElseIf valueDef = "W" Then
                            dl49.ToolTip = tekst2 & "Do wyboru przez użytkownika"
                            label49.ToolTip = tekst2 & "Do wyboru przez użytkownika"

                        End If

                    Case 50

                        Label50.Text = opisKrotki
                        dl50.SelectedValue = value

                        ' Cell 0 of each group row is compared with the default, and cell 1
                        ' supplies the name shown in the tooltip. The loop does not stop at a
                        ' match, so with duplicate ids the last matching row wins. With no match,
                        ' the tooltips are left unchanged.
                        For Each czariny As TableRow In GrupyUzytkTab.Rows
                            If czariny.Cells(0).Text = valueDef Then
                                dl50.ToolTip = tekst2 & czariny.Cells(1).Text
                                Label50.ToolTip = tekst2 & czariny.Cells(1).Text
                            End If
                        Next

                    Case 51

                        label51.Text = opisKrotki
                        label51.ToolTip = tekst2 & valueDef
                        dl51.SelectedValue = value
                        dl51.ToolTip = tekst2 & valueDef

                    Case 52

                        label52.Text = opisKrotki
                        label52.ToolTip = tekst2 & valueDef
                        dl52.SelectedValue = value
                        dl52.ToolTip = tekst2 & valueDef

                    Case 53

                        label53.Text = opisKrotki
                        label53.ToolTip = tekst2 & valueDef
                        dl53.SelectedValue = value
                        dl53.ToolTip = tekst2 & valueDef

                    Case 54

                        label54.Text = opisKrotki
                        label54.ToolTip = tekst2 & valueDef
                        tb54.Text = value
                        tb54.ToolTip = tekst2 & valueDef

                    Case 55

                        Label55.Text = opisKrotki
                        Label55.ToolTip = tekst2
                        ' An empty value or the literal text "Null" leaves the list's current
                        ' selection alone instead of selecting it. The tooltips here use only the
                        ' description, without the default.
                        If value = "" Or IsDBNull(value) Or value = "Null" Then
                        Else
                            dl55.SelectedValue = value
                        End If
                        dl55.ToolTip = tekst2

                    Case 56

                        Label56.Text = opisKrotki
                        Label56.ToolTip = tekst2
                        If value = "" Or IsDBNull(value) Or value = "Null" Then
                        Else
                            dl56.SelectedValue = value
                        End If
                        dl56.ToolTip = tekst2

                    Case 57

                        label57.Text = opisKrotki
                        label57.ToolTip = tekst2 & valueDef
                        dl57.SelectedValue = value
                        dl57.ToolTip = tekst2 & valueDef

                    Case 58

                        label58.Text = opisKrotki
                        label58.ToolTip = tekst2 & valueDef
                        dl58.SelectedValue = value
                        dl58.ToolTip = tekst2 & valueDef

                    Case 59

                        ' The default code is swapped for the display text of the list item whose
                        ' Value equals it. If an item has Value "A" and Text "Alpha" and the
                        ' default is "A", the tooltip ends "Domyślnie: Alpha". With no match, the
                        ' raw code stays.
                        If dl59.Items.Count > 0 Then
                            For Each li1 As ListItem In dl59.Items
                                If li1.Value = valueDef Then
                                    valueDef = li1.Text
                                End If
                            Next
                        End If

                        Label59.Text = opisKrotki
                        Label59.ToolTip = tekst2 & valueDef
                        dl59.SelectedValue = value
                        dl59.ToolTip = tekst2 & valueDef

                    Case 60

                        ' The tooltip is set before the selection here. The order has no effect on
                        ' the result, since the two assignments are independent.
                        dl60.ToolTip = tekst2 & valueDef
                        dl60.SelectedValue = value

                        label60.Text = opisKrotki
                        label60.ToolTip = tekst2 & valueDef

                    Case 61

                        Label61.Text = opisKrotki
                        Label61.ToolTip = tekst2 & valueDef
                        tb61.Text = value
                        tb61.ToolTip = tekst2 & valueDef

                    Case 62

                        Label62.Text = opisKrotki
                        Label62.ToolTip = tekst2 & valueDef
                        tb62.Text = value
                        tb62.ToolTip = tekst2 & valueDef

                    Case 63

                        ' The stored value is applied only while the list is enabled. After id 39
                        ' is "TAK", the list keeps the "NIE" forced by that case.
                        If dl63.Enabled = True Then
                            dl63.SelectedValue = value
                        End If

                        Label63.Text = opisKrotki
                        Label63.ToolTip = tekst2 & valueDef
                        dl63.ToolTip = tekst2 & valueDef

                    Case 64

                        Label64.Text = opisKrotki
                        Label64.ToolTip = tekst2 & valueDef
                        tb64.Text = value
                        tb64.ToolTip = tekst2 & valueDef

                    Case 65

                        Label65.Text = opisKrotki
                        Label65.ToolTip = tekst2 & valueDef
                        tb65.Text = value
                        tb65.ToolTip = tekst2 & valueDef

                    Case 66

                        Label66.Text = opisKrotki
                        Label66.ToolTip = tekst2 & valueDef
                        dl66.SelectedValue = value
                        dl66.ToolTip = tekst2 & valueDef

                    Case 67

                        label67.Text = opisKrotki
                        label67.ToolTip = tekst2 & valueDef
                        dl67.SelectedValue = value
                        dl67.ToolTip = tekst2 & valueDef

                    Case 68

                        Label68.Text = opisKrotki
                        Label68.ToolTip = tekst2 & valueDef
                        dl68.SelectedValue = value
                        dl68.ToolTip = tekst2 & valueDef

                    Case 69

                        label69.Text = opisKrotki
                        label69.ToolTip = tekst2 & valueDef
                        dl69.SelectedValue = value
                        dl69.ToolTip = tekst2 & valueDef


                    Case 70

                        Label70.Text = opisKrotki
                        Label70.ToolTip = tekst2 & valueDef
                        dl70.SelectedValue = value
                        dl70.ToolTip = tekst2 & valueDef

                    Case 71

                        Label71.Text = opisKrotki
                        Label71.ToolTip = tekst2 & valueDef
                        dl71.SelectedValue = value
                        dl71.ToolTip = tekst2 & valueDef

                    Case 72

                        label72.Text = opisKrotki
                        label72.ToolTip = tekst2 & valueDef
                        ' The stored value is expected to have the form "HH:MM" and is split on
                        ' the colon. "06:30" fills the two boxes with "06" and "30". A value
                        ' without a colon makes the index-1 access throw, and the Finally block
                        ' still closes the reader and the connection.
                        tb72a.Text = value.Split(":")(0)
                        tb72a.ToolTip = tekst2 & valueDef
                        tb72b.Text = value.Split(":")(1)
                        tb72b.ToolTip = tekst2 & valueDef

                    Case 73

                        Label73.Text = opisKrotki
                        Label73.ToolTip = tekst2 & valueDef
                        dl73.SelectedValue = value
                        dl73.ToolTip = tekst2 & valueDef

                    Case 74

                        Label74.Text = opisKrotki
                        If value = "TAK" Then
                            cb74.Checked = True
                        Else
                            cb74.Checked = False
                        End If
                        cb74.ToolTip = tekst2 & valueDef
                        Label74.ToolTip = tekst2 & valueDef

                    Case 75

                        Label75.Text = opisKrotki
                        Label75.ToolTip = tekst2 & valueDef
                        dl75.SelectedValue = value
                        dl75.ToolTip = tekst2 & valueDef
                        ' This mirrors case 42: a "TAK" here forces the discount list to "NIE" and
                        ' disables it. This list's own selection has already been set from its
                        ' stored value above.
                        If value = "TAK" Then
                            dlCzyRabatNaZam.SelectedValue = "NIE"
                            dlCzyRabatNaZam.Enabled = False
                        End If

                    Case 76

                        label76.Text = opisKrotki
                        label76.ToolTip = tekst2 & valueDef
                        dl76.SelectedValue = value
                        dl76.ToolTip = tekst2 & valueDef

                End Select
            End While

            ' The row count is stored only the first time in a session. Later loads leave the
            ' session value as it was, even if the number of rows has changed.
            If Web.HttpContext.Current.Session("ilParam") Is Nothing Then
                Web.HttpContext.Current.Session.Add("ilParam", ilParam)
            End If

            ' Runs only when every row was bound without an exception, while the reader and the
            ' connection are still open.
            PrzeladujParametry()

        Finally
            ' Closes the reader and then the shared connection, even when binding a row threw.
            ' This leaves Conn closed so the next method that uses it can open it again.
            If reader2 IsNot Nothing Then
                If reader2.IsClosed Then
                Else
                    reader2.Close()
                End If
            End If
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Validates the replication interval typed into tb54, in minutes, against a minimum of 5. "3"
    ''' fails with the too-small message and "12" passes. Empty or non-numeric text makes CInt
    ''' throw, and the Catch block shows the invalid-value message instead. On failure lInfo is
    ''' already filled in, so the caller only needs to exit.
    ''' </summary>
    Private Function SprawdzCzasReplikacji() As Boolean
        Dim sprawdz As Boolean = False

        Try
            If CInt(tb54.Text) < 5 Then
                lInfo.CssClass = "obszKomWazne"
                lInfo.Text = "Wartość pola ""Co ile minut replikować dane"" jest za mała (min. wartość to 5 minut)"
                sprawdz = False
            Else
                sprawdz = True
            End If

        Catch ex As Exception

            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "W polu ""Co ile minut replikować dane"" znajduje się nieprawidłowa wartość"
            sprawdz = False
        End Try

        Return sprawdz
    End Function


    ''' <summary>
    ''' Writes one value to SH_UpdateKonfigurator, keyed by idZapisu, with the value sent as a
    ''' varchar of size 50. These keys form their own numbering and are separate from the parameter
    ''' ids passed to ZapisParametrow, even where the numbers coincide.
    ''' </summary>
    Private Sub ZapiszUstawieniaFiltrow(idZapisu As Decimal, wartosc As String)

        Dim Conn As SqlConnection = GlobalMod.Conn
        Dim CommandUpdate As New SqlCommand("SH_UpdateKonfigurator", Conn)
        CommandUpdate.CommandType = CommandType.StoredProcedure

        Dim _id_zapisu As New SqlParameter("@id_zapisu", SqlDbType.Decimal, 10)
        _id_zapisu.Value = idZapisu
        CommandUpdate.Parameters.Add(_id_zapisu)

        Dim _wartosc As New SqlParameter("@wartosc", SqlDbType.VarChar, 50)
        _wartosc.Value = wartosc
        CommandUpdate.Parameters.Add(_wartosc)

        Try
            Conn.Open()
            CommandUpdate.ExecuteNonQuery()

        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Save handler. The checks run in a fixed order, and the first one that fails shows its
    ''' message and exits before anything is stopped or written. After that, it refuses to run
    ''' during a replication, stops the job, writes every setting, and starts the job again.
    ''' </summary>
    Protected Sub bZapisz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bZapisz.Click

        Dim RestartTrzeba As Boolean = False

        If SprawdzCzasReplikacji() = False Then
            Exit Sub
        End If

        ' The size, description-length and window-width checks return only True or False here, so
        ' this handler sets the message text itself.
        If SprawdzRozmiar() = False Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Wpisano nieprawidłowy rozmiar obrazka. Ustawienia nie zostały zapisane!"
            Exit Sub
        End If

        If SprawdzDlugoscOpisu() = False Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Wpisano nieprawidłową długość opisu. Ustawienia nie zostały zapisane!"
            Exit Sub
        End If

        If SprawdzSzerOkna() = False Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Wpisano nieprawidłową szerokość okna. Ustawienia nie zostały zapisane!"
            Exit Sub
        End If

        ' The address returned by SprawdzAdres must be longer than 10 characters after trimming.
        ' The same function also supplies the value saved for parameter 23 further down.
        If SprawdzAdres().Trim.Length <= 10 Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "&quot;Adres internetowy sklepu&quot; jest za krótki"
            Exit Sub
        End If

        ' Only checks that both parts of the replication time are numeric; the hour and minute
        ' ranges are enforced later, just before saving. VB's Or evaluates both sides here.
        If Not IsNumeric(tb72a.Text) Or Not IsNumeric(tb72b.Text) Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "Wpisano nieprawidłową godzinę replikacji. Ustawienia nie zostały zapisane!"
            Exit Sub
        End If

        ' While a replication is running, nothing is stopped or written and the user is asked to
        ' try again.
        If GlobalMod.CzyTrwaReplikacja Then
            lInfo.CssClass = "obszKomWazne"
            lInfo.Text = "W tej chwili odbywa się replikacja bazy danych, więc nie można wykonać tej operacji. Spróbuj za chwilę."
            Exit Sub
        Else

            ' All the writes below happen between this JobStop and the JobStart call at the end of
            ' the handler.
            JobStop()
            Data.ResetIlosciWierszy()

            ZapisParametrow(1, tbWartTrans.Text)
            ZapisParametrow(2, tbIlDniKoszyka.Text)
            ZapisParametrow(4, tbIdSprzDet.Text)
            ZapisParametrow(5, tbSzablonNrZam.Text)
            ZapisParametrow(6, tbEmail.Text)
            ZapisParametrow(7, tbSMTP.Text)

            ' When dl60 is "KARTY", the row count typed in tbIlWierszy9 is replaced by SaveMod3's
            ' result. That result is shown back in the box and saved. The check uses the posted
            ' selection, which is also saved later as parameter 60.
            If dl60.SelectedValue = "KARTY" Then
                Dim Ilosc9 As Integer = SaveMod3(tbIlWierszy9.Text)
                tbIlWierszy9.Text = Ilosc9
                ZapiszUstawieniaFiltrow(9, Ilosc9)
            Else
                ZapiszUstawieniaFiltrow(9, tbIlWierszy9.Text)
            End If

            ' These keys go to the row-count store, not to parameters 10, 11 and 12. Parameter 12
            ' is written separately a few lines below.
            ZapiszUstawieniaFiltrow(10, tbIlWierszy10.Text)
            ZapiszUstawieniaFiltrow(11, tbIlWierszy11.Text)
            ZapiszUstawieniaFiltrow(12, tbIlWierszy12.Text)

            ''''PLIK UZALEZNIONY OD PARAMETROW

            If fuRegulamin.HasFile Then UploadPliku()

            ZapisParametrow(12, dlRodzKat.SelectedValue.ToString)
            ZapisParametrow(14, dlCzyNiedostepneTowary.SelectedValue.ToString)
            ZapisParametrow(15, dlCzyRezerwacjaAutom.SelectedValue.ToString)
            ZapisParametrow(17, dlCzySklejac.SelectedValue.ToString)
            ZapisParametrow(19, dlCzyCenyPromocyjne.SelectedValue.ToString)
            ZapisParametrow(22, tbNazwaSklepu.Text.ToString)

            ZapisParametrow(23, SprawdzAdres().ToString)

            ' The login is saved only while authentication is checked. The password is saved only
            ' if something was typed, because the box is always loaded empty; a blank box keeps
            ' the stored password.
            If cbUwierzytelnianie.Checked = True Then
                ZapisParametrow(25, tbLogin.Text.ToString)

                If tbHaslo.Text <> "" Then
                    ZapisParametrow(26, tbHaslo.Text.ToString)
                End If
            End If

            ' The authentication flag itself is always written, as "TAK" or "NIE", whether or not
            ' the login and password were saved.
            If cbUwierzytelnianie.Checked = True Then
                ZapisParametrow(27, "TAK")
            Else
                ZapisParametrow(27, "NIE")
            End If

            ZapisParametrow(28, tbPort.Text.ToString)

            If fuLogo.HasFile Then UploadLogo()

            ZapisParametrow(30, tbCzasSesji.Text.ToString)
            ZapisParametrow(31, dlCzyStanyMaskowane.SelectedValue.ToString)

            ''''PLIK UZALEZNIONY OD PARAMETROW

            If cbTech.Checked = True Then
                ZapisParametrow(32, "TAK")
            Else
                ZapisParametrow(32, "NIE")
            End If

            ZapisParametrow(33, dlFiltrDostepne.SelectedValue.ToString)

            ZapisParametrow(34, dl34.SelectedValue.ToString)

            ' A disabled box is skipped, so the stored value stays. If the text differs from the
            ' current Param(35), UsunMiniaturki runs before the new value is saved.
            If tb35.Enabled = True Then
                If tb35.Text <> Param(35) Then UsunMiniaturki()
                ZapisParametrow(35, tb35.Text)
            End If

            If tb36.Enabled = True Then
                ZapisParametrow(36, tb36.Text)
            End If

            ZapisParametrow(37, dlPoleOpisu.SelectedValue.ToString)
            ZapisParametrow(38, tbSzerOkna.Text)

            ''''PLIK UZALEZNIONY OD PARAMETROW

            ZapisParametrow(39, dl39.SelectedValue.ToString)
            ZapisParametrow(40, dl40.SelectedValue.ToString)
            ZapisParametrow(41, dlCzyPromoDlaGrup.SelectedValue.ToString)
            ZapisParametrow(42, dlCzyRabatNaZam.SelectedValue.ToString)
            ZapisParametrow(43, dlSortujPo.SelectedValue.ToString)
            ZapisParametrow(44, dlAkceptujReg.SelectedValue.ToString)


            'KONTRAHENCI

            ZapisParametrow(45, dl45.SelectedValue.ToString)
            ZapisParametrow(46, tb46.Text)
            ZapisParametrow(47, dl47.SelectedValue.ToString)
            ZapisParametrow(48, dl48.SelectedValue.ToString)

            'JEDNOSTKI SPRZEDAZY

            ZapisParametrow(49, dl49.SelectedValue.ToString)
            ZapisParametrow(50, dl50.SelectedValue.ToString)
            ZapisParametrow(51, dl51.SelectedValue.ToString)
            ZapisParametrow(52, dl52.SelectedValue.ToString)
            ZapisParametrow(53, dl53.SelectedValue.ToString)
            ZapisParametrow(54, tb54.Text)

            ZapisParametrow(55, dl55.SelectedValue.ToString)
            ZapisParametrow(56, dl56.SelectedValue.ToString)

            ''''PLIK UZALEZNIONY OD PARAMETROW

            ZapisParametrow(57, dl57.SelectedValue.ToString)
            ZapisParametrow(58, dl58.SelectedValue.ToString)
            ZapisParametrow(59, dl59.SelectedValue.ToString)
            ZapisParametrow(60, dl60.SelectedValue.ToString)
            ZapisParametrow(61, tb61.Text)
            ZapisParametrow(62, tb62.Text)
            ZapisParametrow(63, dl63.SelectedValue.ToString)
            ZapisParametrow(64, tb64.Text)
            ZapisParametrow(65, tb65.Text)
            ZapisParametrow(66, dl66.SelectedValue.ToString)

            ZapisParametrow(67, dl67.SelectedValue.ToString)
            ZapisParametrow(68, dl68.SelectedValue.ToString)
            ZapisParametrow(69, dl69.SelectedValue.ToString)
            ZapisParametrow(70, dl70.SelectedValue.ToString)
            ZapisParametrow(71, dl71.SelectedValue.ToString)

            ' CDec cannot fail here, because both parts already passed IsNumeric. An hour above 23
            ' or a minute above 59 is replaced by "00" rather than rejected: "25" and "70" become
            ' "00:00".
            If CDec(tb72a.Text) > 23 Then
                tb72a.Text = "00"
            End If

            If CDec(tb72b.Text) > 59 Then
                tb72b.Text = "00"
            End If

            ' The time is compared as text with the stored value, and only when it differs is it
            ' saved and UtworzReplikacje called. A stored "02:00" against entered "2" and "0"
            ' gives "2:0", which differs, so it is rewritten.
            If GlobalMod.Param(72) <> tb72a.Text & ":" & tb72b.Text Then
                ZapisParametrow(72, tb72a.Text & ":" & tb72b.Text)
                UtworzReplikacje()
            End If

            ZapisParametrow(73, dl73.SelectedValue.ToString)
            ' The check box is saved as the same "TAK"/"NIE" text that case 74 reads back.
            If cb74.Checked = True Then
                ZapisParametrow(74, "TAK")
            Else
                ZapisParametrow(74, "NIE")
            End If
            ZapisParametrow(75, dl75.SelectedValue.ToString)

            ZapisParametrow(76, dl76.SelectedValue.ToString)

            ' Restarts the job stopped before the writes, once every parameter has been saved.
            JobStart()

            If RestartTrzeba = True Then
                Restart()
                System.Web.HttpContext.Current.Session.Abandon()
                System.Web.HttpContext.Current.Response.Redirect("~/default.aspx")
            End If

            ' ParamLog and ReplInfo run only after every write above has completed. The success
            ' message is set last, so an exception thrown during a write never shows it.
            ParamLog(0, "")
            ReplInfo()
            lInfo.CssClass = "obszKomInfo"
            lInfo.Text = "Parametry zostały zapisane."

        End If

    End Sub

End Class
