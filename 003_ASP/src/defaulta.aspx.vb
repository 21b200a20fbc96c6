Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Implementing IRequiresSessionState, an interface with no members, makes ASP.NET load
    ''' read-write session state for this handler. The controls the builders below assign, such as
    ''' Table1, TableCell1 or tbSerwer, are fields inherited from _Defaulta. This class declares
    ''' none of them.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_defaulta_aspx
        Inherits torravan._Defaulta
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' These shared fields are filled by the first instance and then reused by every later
        ''' request for this page type.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the object that ReadStringResource returned in the first constructor run.
        ''' FrameworkInitialize passes it to SetStringResourcePointer on every request. The
        ''' constructor of the same instance always runs before its FrameworkInitialize, so the
        ''' field is filled by the time it is read.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped form of the two dependency paths. It is built once and handed to
        ''' AddWrappedFileDependencies by every instance, so the path array is not rebuilt per
        ''' request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' A new instance is created for each request, so this constructor runs per request. Only
        ''' the block guarded by __initialized is limited to the first run.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' The base constructor runs first, so anything _Defaulta sets up exists before this
            ' page sets its path or reads its resource.
            MyBase.New()
            ' Set on every instance, outside the shared block, because the path belongs to the
            ' instance. Relative "~/" URLs that this page resolves are taken against it.
            Me.AppRelativeVirtualPath = "~/Admin/defaulta.aspx"
            ' This runs once per type, not once per request. Only the first construction reads the
            ' string resource and builds the dependency list.
            If Not admin_defaulta_aspx.__initialized Then
                ' ReadStringResource returns the resource block attached to this page type. One
                ' read is enough because every later instance reuses the same object through the
                ' shared field.
                admin_defaulta_aspx.__stringResource = Me.ReadStringResource()
                ' dependencies(1) sets an upper bound of 1, so the array holds two paths, at
                ' indexes 0 and 1. Both the page and its master are listed because an edit to
                ' either one changes the built page.
                Dim dependencies(1) As String
                dependencies(0) = "~/Admin/defaulta.aspx"
                dependencies(1) = "~/Admin/Site1.Master"
                ' GetWrappedFileDependencies turns the string array into the object form that
                ' AddWrappedFileDependencies accepts later, so only that wrapped form is kept.
                admin_defaulta_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set last, after both shared fields are filled. A later constructor
                ' that finds it True skips the block and relies on those two fields already
                ' holding their values.
                admin_defaulta_aspx.__initialized = True
            End If
            ' ScriptTimeout is in seconds. 30,000,000 s / 86,400 s per day is about 347 days, so
            ' in practice the request timeout never ends a request from this page. ASP.NET ignores
            ' this setting while compilation debug is on.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returns the request's profile as a DefaultProfile. The cast throws if the profile object
        ''' is of another type.
        ''' </summary>
        Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
            Get
                ' Nothing is cached in the page. Each access reads Context.Profile again and casts
                ' it.
                Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' False matches AutoEventWireup="false". Methods such as Page_Load are not bound by name,
        ''' so base class handlers run only through Handles clauses or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The cast throws InvalidCastException if the running application object is not a
        ''' _global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As _global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, _global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Builders nest depth-first. __BuildControlTable1 calls __BuildControl__control2 for its
        ''' rows, each row builder calls a helper that fills its cell collection, and each cell
        ''' builder builds its own children. Every control is therefore complete before its parent
        ''' adds it, and the whole form exists once __BuildControlTable1 returns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell1() As TableCell
            Dim cell As New TableCell()
            ' The field is assigned before the cell is returned, so the inherited TableCell1
            ' refers to the cell that is placed in the tree.
            TableCell1 = cell
            ' ApplyStyleSheetSkin runs before the properties below, so the values set here
            ' override any theme skin. If it ran after them, the skin would win. The same order
            ' holds in every builder.
            cell.ApplyStyleSheetSkin(Me)
            ' IDs must be unique within the naming container that holds this content. Two controls
            ' with the same ID there make ASP.NET throw an HttpException. Lookups by name, such as
            ' FindControl, use this exact string.
            cell.ID = "TableCell1"
            ' ColumnSpan 3 lets the cell cross the full width of Table1, which is 200 + 150 + 630
            ' = 980 px.
            cell.ColumnSpan = 3
            ' The cell gets no content, so with the 15 px height of TableRow1 it renders only as
            ' blank space across all three columns.
            Return cell
        End Function

        ''' <summary>
        ''' Each helper that takes a TableCellCollection fills one row. The order of its Add calls
        ''' is the order of the columns from left to right.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal cells As TableCellCollection)
            ' The cell builder runs before the Add, so the cell reaches the collection with its
            ' ID, span and skin already set.
            Dim cell As TableCell = Me.__BuildControlTableCell1()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow1() As TableRow
            ' Every row builder follows one pattern: create the row, store it in its inherited
            ' field, apply the skin, set the ID and an optional height, and only then build the
            ' cells into row.Cells.
            Dim row As New TableRow()
            TableRow1 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow1"
            ' Empty 15 px row used only as vertical space.
            row.Height = New Unit(15.0, UnitType.Pixel)
            ' row.Cells is the live collection of this row, so the helper adds cells straight into
            ' it and the row is returned already filled.
            Me.__BuildControl__control3(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell2() As TableCell
            Dim cell As New TableCell()
            ' As in TableCell1, the field gets the cell before any property is set, so the field
            ' and the tree share one object.
            TableCell2 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell2"
            cell.ColumnSpan = 3
            ' "text16b" only names a CSS class. The rule itself must come from a stylesheet that
            ' the page or its master loads, or the heading keeps the default look.
            cell.CssClass = "text16b"
            ' AddParsedSubObject is protected on Control. Casting the cell to IParserAccessor
            ' reaches the same method through the public interface, which lets a builder outside
            ' the cell add children to it.
            Dim accessor As IParserAccessor = cell
            ' The heading text goes in as one literal control together with its tabs and line
            ' breaks, and that literal is the cell's only content.
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbTab & vbTab & "Parametry połączeń         " & vbCrLf & vbTab & "        "))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal cells As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControlTableCell2()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow2() As TableRow
            Dim row As New TableRow()
            TableRow2 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow2"
            Me.__BuildControl__control4(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell3() As TableCell
            Dim cell As New TableCell()
            TableCell3 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell3"
            cell.ColumnSpan = 3
            ' This cell uses "text11", a different class from the "text16b" heading above, for the
            ' longer text block taken from the string resource.
            cell.CssClass = "text11"
            Dim accessor As IParserAccessor = cell
            ' The cell text comes from the shared string resource. 13702 is the start offset and
            ' 369 the length of the slice inside the resource set by SetStringResourcePointer. If
            ' the text changes, both numbers must follow the resource, or the cell shows the wrong
            ' slice.
            accessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13702, 369, False))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal cells As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControlTableCell3()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow3() As TableRow
            Dim row As New TableRow()
            TableRow3 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow3"
            Me.__BuildControl__control5(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell4() As TableCell
            Dim cell As New TableCell()
            TableCell4 = cell
            cell.ApplyStyleSheetSkin(Me)
            ' Another empty full-width spacer cell, built the same way as TableCell1.
            cell.ID = "TableCell4"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal cells As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControlTableCell4()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow4() As TableRow
            Dim row As New TableRow()
            TableRow4 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow4"
            ' A second 15 px spacer. It separates the text block in TableRow3 from the first
            ' section heading in TableRow5.
            row.Height = New Unit(15.0, UnitType.Pixel)
            Me.__BuildControl__control6(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell5() As TableCell
            Dim cell As New TableCell()
            TableCell5 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell5"
            ' The heading spans the first two columns. The empty cell added after it fills the
            ' third.
            cell.ColumnSpan = 2
            cell.CssClass = "text12b"
            Dim accessor As IParserAccessor = cell
            ' Unlike TableCell3, this heading is a literal built from a constant string, not a
            ' slice of the string resource, so editing it needs no offset change.
            accessor.AddParsedSubObject(New LiteralControl("Połączenie z bazą systemu Torravan"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As TableCell
            ' This cell has no ID and no field, so code cannot reach it by name. ASP.NET gives it
            ' an automatic ID if one is ever needed.
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal cells As TableCellCollection)
            ' Spans of 2 + 1 give three columns, the same count as the rows that hold three single
            ' cells.
            Dim firstCell As TableCell = Me.__BuildControlTableCell5()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control8()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow5() As TableRow
            Dim row As New TableRow()
            TableRow5 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow5"
            Me.__BuildControl__control7(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' First column of the form rows. Each label cell sets 200 px, each input cell 150 px
            ' and each message cell 630 px.
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim accessor As IParserAccessor = cell
            ' The label text keeps its surrounding whitespace. In the browser this collapses to
            ' single spaces.
            accessor.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "        " & vbTab & "Adres IP lub nazwa serwera:" & vbCrLf & "        " & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbSerwer() As TextBox
            Dim box As New TextBox()
            tbSerwer = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbSerwer"
            ' "textBoxText" is the style class for both text boxes on the page. tbBazaSklep uses
            ' the same class.
            box.CssClass = "textBoxText"
            ' Browsers do not post disabled inputs. On postback, Text therefore comes back from
            ' view state, not from anything typed in the browser.
            box.Enabled = False
            Return box
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            ' The text box is built inside this cell builder and added as the cell's only child,
            ' so it sits in the middle column.
            Dim box As TextBox = Me.__BuildControltbSerwer()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(box)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfvSerwer() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfvSerwer = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvSerwer"
            ' ControlToValidate must equal the text box ID. Renaming tbSerwer without changing
            ' this string makes the validator throw when the page renders.
            validator.ControlToValidate = "tbSerwer"
            ' Because Text is left empty, the validator shows ErrorMessage at its own place in the
            ' third column when tbSerwer is blank.
            validator.ErrorMessage = "Podaj adres IP lub nazwę serwera!"
            ' Only controls in the "polaczenie" group trigger this check. bZapisz is the one
            ' button in that group, so Odśwież listy, Odczytaj and the clear button post back
            ' without it.
            validator.ValidationGroup = "polaczenie"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' The three column widths, 200, 150 and 630 px, add up to the 980 px table width.
            cell.Width = New Unit(630.0, UnitType.Pixel)
            ' The validator sits in the cell just right of the input cell, so its message appears
            ' beside the box it checks.
            Dim validator As RequiredFieldValidator = Me.__BuildControlrfvSerwer()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControl__control10()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control11()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = Me.__BuildControl__control12()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow6() As TableRow
            Dim row As New TableRow()
            TableRow6 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow6"
            Me.__BuildControl__control9(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim accessor As IParserAccessor = cell
            ' Like the server label, the text is padded with whitespace. Only the words show in
            ' the browser.
            accessor.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        " & vbTab & "Nazwa bazy danych:" & vbCrLf & "         " & vbTab))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltbBazaSklep() As TextBox
            Dim box As New TextBox()
            tbBazaSklep = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "tbBazaSklep"
            box.CssClass = "textBoxText"
            ' Also disabled, so as with tbSerwer the value seen on postback comes from view state,
            ' not from the browser.
            box.Enabled = False
            Return box
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim box As TextBox = Me.__BuildControltbBazaSklep()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(box)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlrfvBaza() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            rfvBaza = validator
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "rfvBaza"
            ' Same rule as rfvSerwer: this string must match the tbBazaSklep ID.
            validator.ControlToValidate = "tbBazaSklep"
            validator.ErrorMessage = "Podaj nazwę bazy danych!"
            ' The group name must be spelled the same in rfvSerwer, rfvBaza and bZapisz. A
            ' mismatch in any one of them drops that validator from the Zapisz zmiany check.
            validator.ValidationGroup = "polaczenie"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Dim validator As RequiredFieldValidator = Me.__BuildControlrfvBaza()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(validator)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControl__control14()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control15()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = Me.__BuildControl__control16()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow7() As TableRow
            Dim row As New TableRow()
            TableRow7 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow7"
            Me.__BuildControl__control13(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell6() As TableCell
            Dim cell As New TableCell()
            TableCell6 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell6"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal cells As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControlTableCell6()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow8() As TableRow
            Dim row As New TableRow()
            TableRow8 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow8"
            ' This spacer is 10 px, shorter than the 15 px ones, and it separates the two sections
            ' of the form.
            row.Height = New Unit(10.0, UnitType.Pixel)
            Me.__BuildControl__control17(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell7() As TableCell
            Dim cell As New TableCell()
            TableCell7 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell7"
            cell.ColumnSpan = 2
            cell.CssClass = "text12b"
            Dim accessor As IParserAccessor = cell
            ' The second section heading is built like TableCell5: two columns wide, with an empty
            ' third cell after it.
            accessor.AddParsedSubObject(New LiteralControl("Połączenie z bazą programu WF-Mag"))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControlTableCell7()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control19()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow9() As TableRow
            Dim row As New TableRow()
            TableRow9 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow9"
            Me.__BuildControl__control18(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "                Baza programu WF-Mag:" & vbCrLf & "                "))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldlBazyMaga() As DropDownList
            Dim dropDown As New DropDownList()
            ' No items are added here, so the list starts empty. Whatever it shows must be filled
            ' by code during the request. With view state on, items added at run time persist
            ' across postbacks.
            dlBazyMaga = dropDown
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "dlBazyMaga"
            ' Changing the database selection posts back at once. The server sees the new value
            ' without waiting for a button click.
            dropDown.AutoPostBack = True
            ' A DropDownList has CausesValidation False by default, so its automatic postback runs
            ' neither rfvSerwer nor rfvBaza.
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim dropDown As DropDownList = Me.__BuildControldlBazyMaga()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(dropDown)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControl__control21()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control22()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = Me.__BuildControl__control23()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow10() As TableRow
            Dim row As New TableRow()
            TableRow10 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow10"
            Me.__BuildControl__control20(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "                Firma w programie WF-Mag:" & vbCrLf & "                "))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldlFirmy() As DropDownList
            Dim dropDown As New DropDownList()
            dlFirmy = dropDown
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "dlFirmy"
            ' Same as dlBazyMaga: a new company choice posts back immediately.
            dropDown.AutoPostBack = True
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' Middle column, 150 px like the text boxes above, so the three lists line up under
            ' the two inputs.
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim dropDown As DropDownList = Me.__BuildControldlFirmy()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(dropDown)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControl__control25()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control26()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = Me.__BuildControl__control27()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow11() As TableRow
            Dim row As New TableRow()
            TableRow11 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow11"
            Me.__BuildControl__control24(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell11() As TableCell
            Dim cell As New TableCell()
            ' Unlike the other label cells of the form, this one has an ID and an inherited field,
            ' so code can reach it by name.
            TableCell11 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell11"
            cell.Width = New Unit(200.0, UnitType.Pixel)
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "        Domyślny magazyn:" & vbCrLf & vbTab & vbTab & "    "))
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldlDomyslnyMagazyn() As DropDownList
            Dim dropDown As New DropDownList()
            dlDomyslnyMagazyn = dropDown
            dropDown.ApplyStyleSheetSkin(Me)
            ' Empty at build time, like dlBazyMaga and dlFirmy. Its items must be filled by code.
            dropDown.ID = "dlDomyslnyMagazyn"
            ' There is no AutoPostBack here. The chosen default warehouse reaches the server only
            ' with the next button click, such as Zapisz zmiany.
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell12() As TableCell
            Dim cell As New TableCell()
            ' TableCell12 also has an ID and a field. The other input cells have neither.
            TableCell12 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell12"
            cell.Width = New Unit(150.0, UnitType.Pixel)
            Dim dropDown As DropDownList = Me.__BuildControldlDomyslnyMagazyn()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(dropDown)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.Width = New Unit(630.0, UnitType.Pixel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControlTableCell11()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControlTableCell12()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = Me.__BuildControl__control29()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow19() As TableRow
            Dim row As New TableRow()
            TableRow19 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow19"
            Me.__BuildControl__control28(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbOdczytBaz() As Button
            Dim btn As New Button()
            bOdczytBaz = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bOdczytBaz"
            ' "but1" is the style class shared by all four buttons on the page.
            btn.CssClass = "but1"
            ' No Click handler is attached in this builder. With SupportAutoEvents False, a method
            ' named bOdczytBaz_Click is not bound by its name and needs a Handles clause or
            ' AddHandler.
            btn.Text = "Odśwież listy"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Dim btn As Button = Me.__BuildControlbOdczytBaz()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(btn)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal cells As TableCellCollection)
            ' The empty first cell pushes the button into the middle column, under the inputs and
            ' lists.
            Dim firstCell As TableCell = Me.__BuildControl__control31()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control32()
            cells.Add(secondCell)
            Dim thirdCell As TableCell = Me.__BuildControl__control33()
            cells.Add(thirdCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow12() As TableRow
            Dim row As New TableRow()
            TableRow12 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow12"
            Me.__BuildControl__control30(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell8() As TableCell
            Dim cell As New TableCell()
            TableCell8 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell8"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal cells As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControlTableCell8()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow13() As TableRow
            Dim row As New TableRow()
            TableRow13 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow13"
            ' A third 15 px spacer, between the refresh button row and the Odczytaj and Zapisz
            ' zmiany row.
            row.Height = New Unit(15.0, UnitType.Pixel)
            Me.__BuildControl__control34(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbOdczytaj() As Button
            Dim btn As New Button()
            bOdczytaj = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bOdczytaj"
            btn.CssClass = "but1"
            ' Odczytaj sets no ValidationGroup, so its click validates only the default empty
            ' group. That group holds no validator here, so the click never fails validation.
            btn.Text = "Odczytaj"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbZapisz() As Button
            Dim btn As New Button()
            bZapisz = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bZapisz"
            btn.CssClass = "but1"
            btn.Text = "Zapisz zmiany"
            ' Clicking Zapisz zmiany runs rfvSerwer and rfvBaza. A blank server or database name
            ' blocks the post when client script runs. On the server, Page.IsValid is False in
            ' that case.
            btn.ValidationGroup = "polaczenie"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' Two columns, so this cell and the empty first cell together cover the three columns
            ' of the table.
            cell.ColumnSpan = 2
            ' Odczytaj is added before the spacer literal and Zapisz zmiany after it, which fixes
            ' the left-to-right order of the two buttons.
            Dim readButton As Button = Me.__BuildControlbOdczytaj()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(readButton)
            ' The non-breaking space keeps a gap between Odczytaj and Zapisz zmiany.
            accessor.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            Dim saveButton As Button = Me.__BuildControlbZapisz()
            accessor.AddParsedSubObject(saveButton)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControl__control36()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control37()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow14() As TableRow
            Dim row As New TableRow()
            TableRow14 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow14"
            Me.__BuildControl__control35(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllArtwBazie() As Label
            Dim infoLabel As New Label()
            lArtwBazie = infoLabel
            infoLabel.ApplyStyleSheetSkin(Me)
            infoLabel.ID = "lArtwBazie"
            ' Starts empty. Anything shown here is set by code during the request.
            infoLabel.Text = ""
            ' "obszKomWazne" is the style class used by this message label only.
            infoLabel.CssClass = "obszKomWazne"
            Return infoLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.ColumnSpan = 2
            ' The 35 px height keeps this row at least that tall even while lArtwBazie is empty.
            cell.Height = New Unit(35.0, UnitType.Pixel)
            Dim infoLabel As Label = Me.__BuildControllArtwBazie()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(infoLabel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal cells As TableCellCollection)
            ' An empty first column again, so the message lines up with the buttons above it.
            Dim firstCell As TableCell = Me.__BuildControl__control39()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control40()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow18() As TableRow
            Dim row As New TableRow()
            TableRow18 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow18"
            Me.__BuildControl__control38(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbCzyscBaze() As Button
            Dim btn As New Button()
            bCzyscBaze = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "bCzyscBaze"
            btn.Text = "Czyść bazę Torravan"
            btn.CssClass = "but1"
            ' While Visible is False the button is not rendered and raises no Click event.
            ' Something must set Visible to True before the database can be cleared from this
            ' page.
            btn.Visible = False
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As TableCell
            Dim cell As New TableCell()
            cell.ApplyStyleSheetSkin(Me)
            ' One empty cell plus this two-column cell again make three columns.
            cell.ColumnSpan = 2
            Dim btn As Button = Me.__BuildControlbCzyscBaze()
            Dim accessor As IParserAccessor = cell
            accessor.AddParsedSubObject(btn)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal cells As TableCellCollection)
            Dim firstCell As TableCell = Me.__BuildControl__control42()
            cells.Add(firstCell)
            Dim secondCell As TableCell = Me.__BuildControl__control43()
            cells.Add(secondCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow17() As TableRow
            Dim row As New TableRow()
            TableRow17 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow17"
            Me.__BuildControl__control41(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllErrors() As Label
            ' Each of the three labels starts with empty Text. Any message in them is set by code
            ' during the request.
            Dim errorLabel As New Label()
            lErrors = errorLabel
            errorLabel.ApplyStyleSheetSkin(Me)
            errorLabel.ID = "lErrors"
            errorLabel.Text = ""
            ' Three labels of 300 px each take 900 px in the right-aligned cell, inside the 980 px
            ' table.
            errorLabel.Width = New Unit(300.0, UnitType.Pixel)
            Return errorLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllErrors2() As Label
            Dim errorLabel As New Label()
            lErrors2 = errorLabel
            errorLabel.ApplyStyleSheetSkin(Me)
            errorLabel.ID = "lErrors2"
            errorLabel.Text = ""
            errorLabel.Width = New Unit(300.0, UnitType.Pixel)
            Return errorLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllErrors3() As Label
            Dim errorLabel As New Label()
            lErrors3 = errorLabel
            errorLabel.ApplyStyleSheetSkin(Me)
            errorLabel.ID = "lErrors3"
            errorLabel.Text = ""
            errorLabel.Width = New Unit(300.0, UnitType.Pixel)
            Return errorLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell9() As TableCell
            Dim cell As New TableCell()
            TableCell9 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell9"
            cell.ColumnSpan = 3
            ' Right alignment pushes the three message labels to the right edge of the table.
            cell.HorizontalAlign = HorizontalAlign.Right
            Dim firstLabel As Label = Me.__BuildControllErrors()
            Dim accessor As IParserAccessor = cell
            ' The labels are added in the order lErrors, lErrors2, lErrors3, which is their order
            ' from left to right in the cell.
            accessor.AddParsedSubObject(firstLabel)
            Dim secondLabel As Label = Me.__BuildControllErrors2()
            accessor.AddParsedSubObject(secondLabel)
            Dim thirdLabel As Label = Me.__BuildControllErrors3()
            accessor.AddParsedSubObject(thirdLabel)
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal cells As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControlTableCell9()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow15() As TableRow
            Dim row As New TableRow()
            TableRow15 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow15"
            Me.__BuildControl__control44(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableCell10() As TableCell
            Dim cell As New TableCell()
            TableCell10 = cell
            cell.ApplyStyleSheetSkin(Me)
            cell.ID = "TableCell10"
            cell.ColumnSpan = 3
            Return cell
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal cells As TableCellCollection)
            Dim cell As TableCell = Me.__BuildControlTableCell10()
            cells.Add(cell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTableRow16() As TableRow
            Dim row As New TableRow()
            TableRow16 = row
            row.ApplyStyleSheetSkin(Me)
            row.ID = "TableRow16"
            ' The last row of the table, a 20 px spacer at the bottom.
            row.Height = New Unit(20.0, UnitType.Pixel)
            Me.__BuildControl__control45(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal rows As TableRowCollection)
            ' Rows render in the order of these Add calls, not in the order of their ID numbers.
            Dim row1 As TableRow = Me.__BuildControlTableRow1()
            rows.Add(row1)
            Dim row2 As TableRow = Me.__BuildControlTableRow2()
            rows.Add(row2)
            Dim row3 As TableRow = Me.__BuildControlTableRow3()
            rows.Add(row3)
            Dim row4 As TableRow = Me.__BuildControlTableRow4()
            rows.Add(row4)
            Dim row5 As TableRow = Me.__BuildControlTableRow5()
            rows.Add(row5)
            Dim row6 As TableRow = Me.__BuildControlTableRow6()
            rows.Add(row6)
            Dim row7 As TableRow = Me.__BuildControlTableRow7()
            rows.Add(row7)
            Dim row8 As TableRow = Me.__BuildControlTableRow8()
            rows.Add(row8)
            Dim row9 As TableRow = Me.__BuildControlTableRow9()
            rows.Add(row9)
            Dim row10 As TableRow = Me.__BuildControlTableRow10()
            rows.Add(row10)
            Dim row11 As TableRow = Me.__BuildControlTableRow11()
            rows.Add(row11)
            ' TableRow19 is added here, between TableRow11 and TableRow12, so the
            ' dlDomyslnyMagazyn row shows as row 12 of 19, directly after the dlFirmy row.
            Dim row19 As TableRow = Me.__BuildControlTableRow19()
            rows.Add(row19)
            Dim row12 As TableRow = Me.__BuildControlTableRow12()
            rows.Add(row12)
            Dim row13 As TableRow = Me.__BuildControlTableRow13()
            rows.Add(row13)
            Dim row14 As TableRow = Me.__BuildControlTableRow14()
            rows.Add(row14)
            ' TableRow18 and TableRow17 come before TableRow15 and TableRow16. The result from top
            ' to bottom is the lArtwBazie message, the bCzyscBaze row, the three error labels,
            ' then the bottom spacer.
            Dim row18 As TableRow = Me.__BuildControlTableRow18()
            rows.Add(row18)
            Dim row17 As TableRow = Me.__BuildControlTableRow17()
            rows.Add(row17)
            Dim row15 As TableRow = Me.__BuildControlTableRow15()
            rows.Add(row15)
            Dim row16 As TableRow = Me.__BuildControlTableRow16()
            rows.Add(row16)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTable1() As Table
            ' Table1 is the only control in this content besides whitespace literals. The whole
            ' form is nested inside it.
            Dim tbl As New Table()
            Table1 = tbl
            ' Only the root of this tree gets TemplateControl set here. Its descendants reach the
            ' page through their parent chain.
            tbl.TemplateControl = Me
            tbl.ApplyStyleSheetSkin(Me)
            tbl.ID = "Table1"
            ' "tabMain" is the style class for the main table. Its width, border and spacing are
            ' also set directly below.
            tbl.CssClass = "tabMain"
            tbl.HorizontalAlign = HorizontalAlign.Center
            ' 980 px is the sum of the column widths used in the rows: 200 + 150 + 630.
            Dim size As Unit = New Unit(980.0, UnitType.Pixel)
            tbl.Width = size
            ' Unit is a structure, so assigning a new value to size leaves tbl.Width at its own
            ' copy of 980 px. The same variable then carries 0 px into BorderWidth.
            size = New Unit(0.0, UnitType.Pixel)
            tbl.BorderWidth = size
            ' With zero cell spacing and zero border width, only CellPadding adds space: 3 px on
            ' each side of every cell.
            tbl.CellSpacing = 0
            tbl.CellPadding = 3
            ' Rows are built last, after the table's own properties, and the helper adds them
            ' straight into the live tbl.Rows collection.
            Me.__BuildControl__control2(tbl.Rows)
            Return tbl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal container As Control)
            Dim accessor As IParserAccessor = container
            ' The literal controls around the table carry only whitespace and can be dropped
            ' without changing the layout.
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf & vbTab))
            ' The table is built between the two whitespace literals, so it is the middle of the
            ' container's three children.
            Dim tbl As Table = Me.__BuildControlTable1()
            accessor.AddParsedSubObject(tbl)
            accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets the master, title and culture, then registers the content template. Everything here
        ''' must happen during FrameworkInitialize, before the page lifecycle starts.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal target As admin_defaulta_aspx)
            ' The master page can only be changed up to PreInit. Setting it here keeps it ahead of
            ' that limit.
            target.MasterPageFile = "~/Admin/Site1.Master"
            target.Title = "Torravan - parametry połączeń"
            ' The culture is set before any content is registered or built, so later formatting on
            ' this page uses it.
            Me.InitializeCulture()
            ' "AdminContent" must match a ContentPlaceHolderID in Site1.Master. A name with no
            ' matching placeholder fails the request with an HttpException. This line only
            ' registers a builder. __BuildControlContent1 runs when the master instantiates that
            ' placeholder.
            Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        End Sub

        ''' <summary>
        ''' FrameworkInitialize runs once per instance, before any lifecycle event. That is why the
        ''' resource pointer, the content registration and the file dependencies are all set up
        ''' here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base runs first, so anything _Defaulta does in FrameworkInitialize happens
            ' before this page's resource pointer is set.
            MyBase.FrameworkInitialize()
            ' The resource pointer must be set before any resource-based literal, such as
            ' TableCell3's text, is created. This line therefore has to stay ahead of
            ' __BuildControlTree.
            Me.SetStringResourcePointer(admin_defaulta_aspx.__stringResource, 0)
            ' The target is Me, so the master, title, culture and content template are set on this
            ' same instance.
            Me.__BuildControlTree(Me)
            ' Registers the page and master paths, so an edit to either one drops the cached build
            ' of this page.
            Me.AddWrappedFileDependencies(admin_defaulta_aspx.__fileDependencies)
        End Sub

        ''' <summary>
        ''' The constant identifies this page type during view state handling. Changing it makes
        ''' view state posted from copies of the page rendered earlier fail validation.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1788448727
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' The override only delegates. The base ProcessRequest drives the page lifecycle for
            ' the request, calling FrameworkInitialize before the page events.
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
