Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_zestawienia_aspx
    Inherits torravan.zestawienia
    Implements System.Web.SessionState.IRequiresSessionState

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control143(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control144()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control143(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbUsunZaznaczoneKoszyki() As Button
        Dim button As New Button()
        Me.bUsunZaznaczoneKoszyki = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "bUsunZaznaczoneKoszyki"
        button.Text = "Usuń zaznaczone"
        button.CssClass = "but1"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbUsunKoszykiDoDaty() As Button
        Dim button As New Button()
        Me.bUsunKoszykiDoDaty = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "bUsunKoszykiDoDaty"
        button.Text = "Usuń do daty"
        button.CssClass = "but1"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control147() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim deleteSelectedButton As Button = Me.__BuildControlbUsunZaznaczoneKoszyki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(deleteSelectedButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                &nbsp;" & vbCrLf & "                                 "))
        Dim deleteToDateButton As Button = Me.__BuildControlbUsunKoszykiDoDaty()
        parser.AddParsedSubObject(deleteToDateButton)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control146(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control147()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control146(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllErrorKoszyki() As Label
        Dim label As New Label()
        Me.lErrorKoszyki = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lErrorKoszyki"
        label.Text = ""
        label.CssClass = "error"
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control150() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Dim errorLabel As Label = Me.__BuildControllErrorKoszyki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(errorLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control149(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control150()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control149(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control141(ByVal rows As TableRowCollection)
        Dim firstRow As TableRow = Me.__BuildControl__control142()
        rows.Add(firstRow)
        Dim buttonsRow As TableRow = Me.__BuildControl__control145()
        rows.Add(buttonsRow)
        Dim errorRow As TableRow = Me.__BuildControl__control148()
        rows.Add(errorRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable5() As Table
        Dim table As New Table()
        Me.Table5 = table
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table5"
        Me.__BuildControl__control141(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.VerticalAlign = VerticalAlign.Top
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim innerTable As Table = Me.__BuildControlTable5()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(innerTable)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control138(ByVal cells As TableCellCollection)
        Dim leftCell As TableCell = Me.__BuildControl__control139()
        cells.Add(leftCell)
        Dim rightCell As TableCell = Me.__BuildControl__control140()
        cells.Add(rightCell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control138(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control152(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control153()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        row.Height = New Unit(10.0, UnitType.Pixel)
        Me.__BuildControl__control152(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control157(ByVal style As TableItemStyle)
        style.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control161() As CheckBox
        Dim checkBox As New CheckBox()
        checkBox.TemplateControl = Me
        checkBox.ApplyStyleSheetSkin(Me)
        checkBox.ID = "RowLevelCheckBox"
        Return checkBox
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control160(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim checkBox As CheckBox = Me.__BuildControl__control161()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control160), Nothing)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control164() As ImageButton
        Dim imageButton As New ImageButton()
        imageButton.TemplateControl = Me
        imageButton.ApplyStyleSheetSkin(Me)
        imageButton.ID = "ibPodglad"
        imageButton.ImageUrl = "~/Obrazki/koszyk.gif"
        imageButton.ToolTip = "Podgląd koszyka"
        imageButton.CommandName = "podglad"
        AddHandler imageButton.DataBinding, AddressOf Me.__DataBinding__control164
        Return imageButton
    End Function

    Public Sub __DataBinding__control164(ByVal sender As Object, ByVal e As EventArgs)
        Dim imageButton As ImageButton = DirectCast(sender, ImageButton)
        Dim container As IDataItemContainer = CType(imageButton.BindingContainer, IDataItemContainer)
        imageButton.CommandArgument = Convert.ToString(Me.Eval("ID_KOSZYKA"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control163(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim previewButton As ImageButton = Me.__BuildControl__control164()
        parser.AddParsedSubObject(previewButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control162() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control163), Nothing)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control165() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Koszyk"
        field.DataField = "ID_KOSZYKA"
        field.SortExpression = "ID_KOSZYKA"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control166() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Zamówienie"
        field.DataField = "NUMER"
        field.SortExpression = "NUMER"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control167() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Id sesji"
        field.DataField = "ID_SESJI"
        field.SortExpression = "ID_SESJI"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control168() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Data utworzenia"
        field.DataField = "UTWORZONY"
        field.SortExpression = "UTWORZONY"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control169() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "E-mail"
        field.DataField = "EMAIL_WYS"
        field.SortExpression = "EMAIL_WYS"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control170() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Klient"
        field.DataField = "KLIENT"
        field.SortExpression = "KLIENT"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control171() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Wartość brutto"
        field.DataField = "WARTOSC"
        field.SortExpression = "WARTOSC"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Status"
        field.DataField = "STATUS"
        field.SortExpression = "STATUS"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As ImageButton
        Dim imageButton As New ImageButton()
        imageButton.TemplateControl = Me
        imageButton.ApplyStyleSheetSkin(Me)
        imageButton.ID = "ibWyslijMail"
        imageButton.ImageUrl = "~/Obrazki/mail.gif"
        imageButton.CommandName = "mail"
        imageButton.ToolTip = "Wyślij ponownie żądanie autoryzacji"
        Return imageButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As ImageButton
        Dim imageButton As New ImageButton()
        imageButton.TemplateControl = Me
        imageButton.ApplyStyleSheetSkin(Me)
        imageButton.ID = "ibZatwierdzKoszyk"
        imageButton.ImageUrl = "~/Obrazki/ok.gif"
        imageButton.CommandName = "zatwierdz"
        imageButton.ToolTip = "Autoryzuj koszyk"
        Return imageButton
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control174(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim mailButton As ImageButton = Me.__BuildControl__control175()
        parser.AddParsedSubObject(mailButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim approveButton As ImageButton = Me.__BuildControl__control176()
        parser.AddParsedSubObject(approveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control174), Nothing)
        field.HeaderText = "Operacje"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control158(ByVal columns As DataControlFieldCollection)
        Dim checkBoxField As TemplateField = Me.__BuildControl__control159()
        columns.Add(checkBoxField)
        Dim previewField As TemplateField = Me.__BuildControl__control162()
        columns.Add(previewField)
        Dim cartField As BoundField = Me.__BuildControl__control165()
        columns.Add(cartField)
        Dim orderField As BoundField = Me.__BuildControl__control166()
        columns.Add(orderField)
        Dim sessionField As BoundField = Me.__BuildControl__control167()
        columns.Add(sessionField)
        Dim createdField As BoundField = Me.__BuildControl__control168()
        columns.Add(createdField)
        Dim emailField As BoundField = Me.__BuildControl__control169()
        columns.Add(emailField)
        Dim clientField As BoundField = Me.__BuildControl__control170()
        columns.Add(clientField)
        Dim valueField As BoundField = Me.__BuildControl__control171()
        columns.Add(valueField)
        Dim statusField As BoundField = Me.__BuildControl__control172()
        columns.Add(statusField)
        Dim operationsField As TemplateField = Me.__BuildControl__control173()
        columns.Add(operationsField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlgvKoszyki() As GridView
        Dim grid As New GridView()
        Me.gvKoszyki = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "gvKoszyki"
        grid.GridLines = GridLines.None
        grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
        grid.CssClass = "Grid0b"
        grid.AutoGenerateColumns = False
        grid.AllowSorting = True
        grid.AllowPaging = True
        grid.DataKeyNames = New String() {"ID_KOSZYKA", "POTWIERDZONY_N", "ID_SESJI", "CZY_POKAZYWAC_RABAT", "CZY_CENY", "AKTYWNY", "STATUS"}
        Me.__BuildControl__control157(grid.PagerStyle)
        Me.__BuildControl__control158(grid.Columns)
        RemoveHandler grid.PageIndexChanging, AddressOf Me.gvKoszyki_PageIndexChanging
        AddHandler grid.PageIndexChanging, AddressOf Me.gvKoszyki_PageIndexChanging
        RemoveHandler grid.Sorting, AddressOf Me.gvKoszyki_Sorting
        AddHandler grid.Sorting, AddressOf Me.gvKoszyki_Sorting
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllInfo() As Label
        Dim label As New Label()
        Me.lInfo = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lInfo"
        label.Text = ""
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control156() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.ColumnSpan = 2
        Dim grid As GridView = Me.__BuildControlgvKoszyki()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""width:10px;""></div>" & vbCrLf & "                <a name=""alInfo""></a>" & vbCrLf & "                "))
        Dim infoLabel As Label = Me.__BuildControllInfo()
        parser.AddParsedSubObject(infoLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control155(ByVal cells As TableCellCollection)
        Dim cell As TableCell = Me.__BuildControl__control156()
        cells.Add(cell)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control154() As TableRow
        Dim row As New TableRow()
        row.ApplyStyleSheetSkin(Me)
        Me.__BuildControl__control155(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control136(ByVal rows As TableRowCollection)
        Dim headerRow As TableRow = Me.__BuildControl__control137()
        rows.Add(headerRow)
        Dim spacerRow As TableRow = Me.__BuildControl__control151()
        rows.Add(spacerRow)
        Dim gridRow As TableRow = Me.__BuildControl__control154()
        rows.Add(gridRow)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlTable4() As Table
        Dim table As New Table()
        Me.Table4 = table
        table.ApplyStyleSheetSkin(Me)
        table.ID = "Table4"
        Me.__BuildControl__control136(table.Rows)
        Return table
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlvKoszyki() As View
        Dim view As New View()
        Me.vKoszyki = view
        view.ID = "vKoszyki"
        Dim parser As IParserAccessor = view
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19050, 1175, False))
        Dim table As Table = Me.__BuildControlTable4()
        parser.AddParsedSubObject(table)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "               " & vbCrLf & "                " & vbCrLf & "            "))
        Return view
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control177(ByVal style As TableItemStyle)
        style.CssClass = "GridPager"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control180(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As BoundField
        Dim field As New BoundField()
        field.DataField = "UZYTKOWNIK"
        field.HeaderText = "Użytkownik"
        field.SortExpression = "UZYTKOWNIK"
        Me.__BuildControl__control180(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control182(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control181() As BoundField
        Dim field As New BoundField()
        field.DataField = "FIRMA"
        field.HeaderText = "Firma"
        field.SortExpression = "FIRMA"
        Me.__BuildControl__control182(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control184(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Right
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control183() As BoundField
        Dim field As New BoundField()
        field.DataField = "ILOSC_SESJI"
        field.HeaderText = "Ilość sesji"
        field.SortExpression = "ILOSC_SESJI"
        Me.__BuildControl__control184(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control186(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control185() As BoundField
        Dim field As New BoundField()
        field.DataField = "PIERWSZE"
        field.HeaderText = "Pierwsza sesja"
        field.SortExpression = "PIERWSZE"
        Me.__BuildControl__control186(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control188(ByVal style As TableItemStyle)
        style.HorizontalAlign = HorizontalAlign.Left
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control187() As BoundField
        Dim field As New BoundField()
        field.DataField = "OSTATNIE"
        field.HeaderText = "Ostatnia sesja"
        field.SortExpression = "OSTATNIE"
        Me.__BuildControl__control188(field.ItemStyle)
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control178(ByVal columns As DataControlFieldCollection)
        Dim userField As BoundField = Me.__BuildControl__control179()
        columns.Add(userField)
        Dim companyField As BoundField = Me.__BuildControl__control181()
        columns.Add(companyField)
        Dim sessionCountField As BoundField = Me.__BuildControl__control183()
        columns.Add(sessionCountField)
        Dim firstSessionField As BoundField = Me.__BuildControl__control185()
        columns.Add(firstSessionField)
        Dim lastSessionField As BoundField = Me.__BuildControl__control187()
        columns.Add(lastSessionField)
    End Sub

End Class
End Namespace
