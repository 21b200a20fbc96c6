Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class podgladfak_aspx
        Inherits torravan.podgladfak
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/podgladfak.aspx"
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/podgladfak.aspx"
                dependencies(1) = "~/Main.Master"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control5()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(20, UnitType.Pixel)
            __BuildControl__control4(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllNumer() As Label
            Dim label As New Label()
            Me.lNumer = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lNumer"
            label.Text = ""
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllData() As Label
            Dim label As New Label()
            Me.lData = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lData"
            label.Text = ""
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllWartosc() As Label
            Dim label As New Label()
            Me.lWartosc = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lWartosc"
            label.Text = ""
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim parser As IParserAccessor = CType(cell, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("Zawartość faktury nr "))
            Dim numberLabel As Label = __BuildControllNumer()
            parser.AddParsedSubObject(numberLabel)
            parser.AddParsedSubObject(New LiteralControl(" z dnia "))
            Dim dateLabel As Label = __BuildControllData()
            parser.AddParsedSubObject(dateLabel)
            parser.AddParsedSubObject(New LiteralControl(" o wartości brutto: "))
            Dim valueLabel As Label = __BuildControllWartosc()
            parser.AddParsedSubObject(valueLabel)
            parser.AddParsedSubObject(New LiteralControl(" zł"))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control8()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control7(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control11()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(10, UnitType.Pixel)
            __BuildControl__control10(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal rows As TableRowCollection)
            Dim firstRow As TableRow = __BuildControl__control3()
            rows.Add(firstRow)
            Dim secondRow As TableRow = __BuildControl__control6()
            rows.Add(secondRow)
            Dim thirdRow As TableRow = __BuildControl__control9()
            rows.Add(thirdRow)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTable2() As Table
            Dim table As New Table()
            Me.Table2 = table
            table.TemplateControl = Me
            table.ApplyStyleSheetSkin(Me)
            table.ID = "Table2"
            table.CssClass = "tabMain"
            table.Width = New Unit(980, UnitType.Pixel)
            __BuildControl__control2(table.Rows)
            Return table
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As BoundField
            Dim field As New BoundField()
            field.DataField = "NAZWA"
            field.HeaderText = "Nazwa artykułu"
            field.SortExpression = "NAZWA"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As BoundField
            Dim field As New BoundField()
            field.DataField = "POLE_1"
            field.HeaderText = "Pole1"
            field.SortExpression = "POLE_1"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As BoundField
            Dim field As New BoundField()
            field.DataField = "POLE_2"
            field.HeaderText = "Pole2"
            field.SortExpression = "POLE_2"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As BoundField
            Dim field As New BoundField()
            field.DataField = "ILOSC"
            field.HeaderText = "Ilość"
            field.SortExpression = "ILOSC"
            __BuildControl__control21(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As BoundField
            Dim field As New BoundField()
            field.DataField = "JEDNOSTKA"
            field.HeaderText = "Jm."
            field.SortExpression = "JM"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As BoundField
            Dim field As New BoundField()
            field.DataField = "CENA_NETTO"
            field.HeaderText = "Cena netto"
            field.SortExpression = "CENA_NETTO"
            __BuildControl__control24(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As BoundField
            Dim field As New BoundField()
            field.DataField = "KOD_VAT"
            field.HeaderText = "VAT"
            field.SortExpression = "KOD_VAT"
            __BuildControl__control26(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As BoundField
            Dim field As New BoundField()
            field.DataField = "CENA_BRUTTO"
            field.HeaderText = "Cena brutto"
            field.SortExpression = "CENA_BRUTTO"
            __BuildControl__control28(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As BoundField
            Dim field As New BoundField()
            field.DataField = "RABAT1"
            field.HeaderText = "Rabat1 %"
            field.SortExpression = "RABAT1"
            __BuildControl__control30(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As BoundField
            Dim field As New BoundField()
            field.DataField = "RABAT2"
            field.HeaderText = "Rabat2 %"
            field.SortExpression = "RABAT1"
            __BuildControl__control32(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal style As TableItemStyle)
            style.HorizontalAlign = HorizontalAlign.Right
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As BoundField
            Dim field As New BoundField()
            field.DataField = "NR_ZAMOWIENIA_KLIENTA"
            field.HeaderText = "Nr zamówienia"
            field.SortExpression = "NR_ZAMOWIENIA_KLIENTA"
            __BuildControl__control34(field.ItemStyle)
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As Label
            Dim label As New Label()
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lOpisTxt"
            label.Text = "Opis pozycji "
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As Label
            Dim label As New Label()
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lOpis"
            label.Text = ""
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.HorizontalAlign = HorizontalAlign.Left
            Dim captionLabel As Label = __BuildControl__control43()
            Dim parser As IParserAccessor = CType(cell, IParserAccessor)
            parser.AddParsedSubObject(captionLabel)
            Dim descriptionLabel As Label = __BuildControl__control44()
            parser.AddParsedSubObject(descriptionLabel)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ImageButton
            Dim button As New ImageButton()
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ibZamknij"
            button.ImageUrl = "~/Obrazki/zamknij.gif"
            button.CommandName = "Zamknij"
            button.ToolTip = "Zamknij"
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim button As ImageButton = __BuildControl__control46()
            Dim parser As IParserAccessor = CType(cell, IParserAccessor)
            parser.AddParsedSubObject(button)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal cells As TableCellCollection)
            Dim leftCell As TableCell = __BuildControl__control42()
            cells.Add(leftCell)
            Dim rightCell As TableCell = __BuildControl__control45()
            cells.Add(rightCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control41(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As TextBox
            Dim textBox As New TextBox()
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tbOpis"
            textBox.TextMode = TextBoxMode.MultiLine
            textBox.Width = New Unit(530, UnitType.Pixel)
            textBox.Height = New Unit(130, UnitType.Pixel)
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            Dim textBox As TextBox = __BuildControl__control50()
            Dim parser As IParserAccessor = CType(cell, IParserAccessor)
            parser.AddParsedSubObject(textBox)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control49()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control48(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.HorizontalAlign = HorizontalAlign.Right
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal cells As TableCellCollection)
            Dim leftCell As TableCell = __BuildControl__control53()
            cells.Add(leftCell)
            Dim rightCell As TableCell = __BuildControl__control54()
            cells.Add(rightCell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control52(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal rows As TableRowCollection)
            Dim firstRow As TableRow = __BuildControl__control40()
            rows.Add(firstRow)
            Dim secondRow As TableRow = __BuildControl__control47()
            rows.Add(secondRow)
            Dim thirdRow As TableRow = __BuildControl__control51()
            rows.Add(thirdRow)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As Table
            Dim table As New Table()
            table.ApplyStyleSheetSkin(Me)
            table.ID = "Table1"
            table.BorderColor = System.Drawing.Color.Black
            table.BorderWidth = New Unit(1, UnitType.Pixel)
            table.Width = New Unit(550, UnitType.Pixel)
            table.Height = New Unit(150, UnitType.Pixel)
            __BuildControl__control39(table.Rows)
            Return table
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As Panel
            Dim panel As New Panel()
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "pOpis"
            panel.CssClass = "uprogress"
            panel.Visible = False
            Dim parser As IParserAccessor = CType(panel, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim table As Table = __BuildControl__control38()
            parser.AddParsedSubObject(table)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As AjaxControlToolkit.AlwaysVisibleControlExtender
            Dim extender As New AjaxControlToolkit.AlwaysVisibleControlExtender()
            extender.TemplateControl = Me
            extender.ApplyStyleSheetSkin(Me)
            extender.ID = "AlwaysVisibleControlExtender1"
            extender.TargetControlID = "pOpis"
            extender.HorizontalSide = AjaxControlToolkit.HorizontalSide.Center
            extender.VerticalSide = AjaxControlToolkit.VerticalSide.Middle
            Return extender
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal container As Control)
            Dim parser As IParserAccessor = CType(container, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim panel As Panel = __BuildControl__control37()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim extender As AjaxControlToolkit.AlwaysVisibleControlExtender = __BuildControl__control55()
            parser.AddParsedSubObject(extender)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control36), Nothing)
            field.Visible = False
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal columns As DataControlFieldCollection)
            Dim nameField As BoundField = __BuildControl__control17()
            columns.Add(nameField)
            Dim field1 As BoundField = __BuildControl__control18()
            columns.Add(field1)
            Dim field2 As BoundField = __BuildControl__control19()
            columns.Add(field2)
            Dim quantityField As BoundField = __BuildControl__control20()
            columns.Add(quantityField)
            Dim unitField As BoundField = __BuildControl__control22()
            columns.Add(unitField)
            Dim netPriceField As BoundField = __BuildControl__control23()
            columns.Add(netPriceField)
            Dim vatField As BoundField = __BuildControl__control25()
            columns.Add(vatField)
            Dim grossPriceField As BoundField = __BuildControl__control27()
            columns.Add(grossPriceField)
            Dim discount1Field As BoundField = __BuildControl__control29()
            columns.Add(discount1Field)
            Dim discount2Field As BoundField = __BuildControl__control31()
            columns.Add(discount2Field)
            Dim orderNumberField As BoundField = __BuildControl__control33()
            columns.Add(orderNumberField)
            Dim descriptionField As TemplateField = __BuildControl__control35()
            columns.Add(descriptionField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgvFaktura() As GridView
            Dim grid As New GridView()
            Me.gvFaktura = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "gvFaktura"
            grid.GridLines = GridLines.None
            grid.AlternatingRowStyle.BackColor = System.Drawing.Color.Gainsboro
            grid.HeaderStyle.BackColor = System.Drawing.Color.Gainsboro
            grid.CssClass = "Grid0"
            grid.AllowPaging = False
            grid.AllowSorting = False
            grid.AutoGenerateColumns = False
            __BuildControl__control16(grid.Columns)
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim grid As GridView = __BuildControlgvFaktura()
            Dim parser As IParserAccessor = CType(cell, IParserAccessor)
            parser.AddParsedSubObject(grid)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control15()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control14(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal cells As TableCellCollection)
            Dim cell As TableCell = __BuildControl__control58()
            cells.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As TableRow
            Dim row As New TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New Unit(20, UnitType.Pixel)
            __BuildControl__control57(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal rows As TableRowCollection)
            Dim gridRow As TableRow = __BuildControl__control13()
            rows.Add(gridRow)
            Dim spacerRow As TableRow = __BuildControl__control56()
            rows.Add(spacerRow)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTable1() As Table
            Dim table As New Table()
            Me.Table1 = table
            table.TemplateControl = Me
            table.ApplyStyleSheetSkin(Me)
            table.ID = "Table1"
            table.CssClass = "tabMain"
            table.Width = New Unit(980, UnitType.Pixel)
            __BuildControl__control12(table.Rows)
            Return table
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal container As Control)
            Dim parser As IParserAccessor = CType(container, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim headerTable As Table = __BuildControlTable2()
            parser.AddParsedSubObject(headerTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Dim gridTable As Table = __BuildControlTable1()
            parser.AddParsedSubObject(gridTable)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "   "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal page As podgladfak_aspx)
            page.MasterPageFile = "~/Main.Master"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 266048477
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
