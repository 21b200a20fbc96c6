Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class uzytkownikzmiana_aspx
    Inherits Global.torravan.uzytkownikzmiana
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared initialized As Boolean
    Private Shared fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/uzytkownikzmiana.aspx"
        If Not initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/uzytkownikzmiana.aspx"
            dependencies(1) = "~/Main.Master"
            fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''SupportAutoEvents property.
    '''</summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function BuildCell5() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells4(ByVal cells As TableCellCollection)
        cells.Add(BuildCell5())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow3() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10.0R, UnitType.Pixel)
        BuildCells4(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lText() As Label
        Dim ctrl As New Label()
        lText = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lText"
        ctrl.CssClass = "obszKomNeutral"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell24() As TableCell
        Dim ctrl As New TableCell()
        TableCell24 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell24"
        ctrl.ColumnSpan = 3
        Dim child As Label = BuildControl_lText()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells11(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell24())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow10() As TableRow
        Dim ctrl As New TableRow()
        TableRow10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow10"
        BuildCells11(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell25() As TableCell
        Dim ctrl As New TableCell()
        TableCell25 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell25"
        ctrl.ColumnSpan = 3
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells12(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell25())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow11() As TableRow
        Dim ctrl As New TableRow()
        TableRow11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow11"
        ctrl.Height = New Unit(15.0R, UnitType.Pixel)
        BuildCells12(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lZmiana() As Label
        Dim ctrl As New Label()
        lZmiana = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lZmiana"
        ctrl.Text = ""
        ctrl.CssClass = "text11b"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell15() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 3
        Dim child As Label = BuildControl_lZmiana()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells14(ByVal cells As TableCellCollection)
        cells.Add(BuildCell15())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow13() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        BuildCells14(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildRows10(ByVal rows As TableRowCollection)
        rows.Add(BuildControl_TableRow10())
        rows.Add(BuildControl_TableRow11())
        rows.Add(BuildRow13())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildTable9() As Table
        Dim ctrl As New Table()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellSpacing = 0
        ctrl.CellPadding = 3
        BuildRows10(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Panel1() As Panel
        Dim ctrl As New Panel()
        Panel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Panel1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab))
        Dim child As Table = BuildTable9()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell19() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 3
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells18(ByVal cells As TableCellCollection)
        cells.Add(BuildCell19())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow17() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        BuildCells18(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell33() As TableCell
        Dim ctrl As New TableCell()
        TableCell33 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell33"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & "Login: " & vbCrLf & "    " & vbTab))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lAktualnyLogin() As Label
        Dim ctrl As New Label()
        lAktualnyLogin = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lAktualnyLogin"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell34() As TableCell
        Dim ctrl As New TableCell()
        TableCell34 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell34"
        ctrl.ColumnSpan = 2
        Dim child As Label = BuildControl_lAktualnyLogin()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells20(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell33())
        cells.Add(BuildControl_TableCell34())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow12() As TableRow
        Dim ctrl As New TableRow()
        TableRow12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow12"
        BuildCells20(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lLogin() As Label
        Dim ctrl As New Label()
        lLogin = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lLogin"
        ctrl.Text = "Nowy login"
        ctrl.CssClass = "text11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell23() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim child As Label = BuildControl_lLogin()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;" & vbCrLf & "    " & vbTab))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_tbLogin() As TextBox
        Dim ctrl As New TextBox()
        tbLogin = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbLogin"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell24() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As TextBox = BuildControl_tbLogin()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_rfv1() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        rfv1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rfv1"
        ctrl.ErrorMessage = "Wymagane pole jest puste!"
        ctrl.ControlToValidate = "tbLogin"
        ctrl.ValidationGroup = "ZmianaLoginu"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell25() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As RequiredFieldValidator = BuildControl_rfv1()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells22(ByVal cells As TableCellCollection)
        cells.Add(BuildCell23())
        cells.Add(BuildCell24())
        cells.Add(BuildCell25())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow21() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        BuildCells22(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lLogin2() As Label
        Dim ctrl As New Label()
        lLogin2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lLogin2"
        ctrl.Text = "Powtórz login"
        ctrl.CssClass = "text11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell28() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim child As Label = BuildControl_lLogin2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_tbLogin2() As TextBox
        Dim ctrl As New TextBox()
        tbLogin2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbLogin2"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell29() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As TextBox = BuildControl_tbLogin2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_rfv2() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        rfv2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rfv2"
        ctrl.ErrorMessage = "Wymagane pole jest puste!"
        ctrl.ControlToValidate = "tbLogin2"
        ctrl.ValidationGroup = "ZmianaLoginu"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell30() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As RequiredFieldValidator = BuildControl_rfv2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells27(ByVal cells As TableCellCollection)
        cells.Add(BuildCell28())
        cells.Add(BuildCell29())
        cells.Add(BuildCell30())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow26() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        BuildCells27(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell33() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_bLogin() As Button
        Dim ctrl As New Button()
        bLogin = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bLogin"
        ctrl.CssClass = "but1"
        ctrl.Text = "Zmień login"
        ctrl.ValidationGroup = "ZmianaLoginu"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell34() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As Button = BuildControl_bLogin()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lInfo() As Label
        Dim ctrl As New Label()
        lInfo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell35() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim child As Label = BuildControl_lInfo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells32(ByVal cells As TableCellCollection)
        cells.Add(BuildCell33())
        cells.Add(BuildCell34())
        cells.Add(BuildCell35())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow31() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        BuildCells32(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell23() As TableCell
        Dim ctrl As New TableCell()
        TableCell23 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell23"
        ctrl.ColumnSpan = 3
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells36(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell23())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow9() As TableRow
        Dim ctrl As New TableRow()
        TableRow9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow9"
        ctrl.Height = New Unit(15.0R, UnitType.Pixel)
        BuildCells36(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildRows16(ByVal rows As TableRowCollection)
        rows.Add(BuildRow17())
        rows.Add(BuildControl_TableRow12())
        rows.Add(BuildRow21())
        rows.Add(BuildRow26())
        rows.Add(BuildRow31())
        rows.Add(BuildControl_TableRow9())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_Table2() As Table
        Dim ctrl As New Table()
        Table2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table2"
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellSpacing = 0
        ctrl.CellPadding = 3
        BuildRows16(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Panel2() As Panel
        Dim ctrl As New Panel()
        Panel2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Panel2"
        ctrl.DefaultButton = "bLogin"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab))
        Dim child As Table = BuildControl_Table2()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell28() As TableCell
        Dim ctrl As New TableCell()
        TableCell28 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell28"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & "E-mail:" & vbCrLf & "    " & vbTab))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lAktualnyEmail() As Label
        Dim ctrl As New Label()
        lAktualnyEmail = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lAktualnyEmail"
        ctrl.Text = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell29() As TableCell
        Dim ctrl As New TableCell()
        TableCell29 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell29"
        ctrl.ColumnSpan = 2
        Dim child As Label = BuildControl_lAktualnyEmail()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells38(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell28())
        cells.Add(BuildControl_TableCell29())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow14() As TableRow
        Dim ctrl As New TableRow()
        TableRow14 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow14"
        BuildCells38(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Label1() As Label
        Dim ctrl As New Label()
        Label1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "Nowy e-mail"
        ctrl.CssClass = "text11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell1() As TableCell
        Dim ctrl As New TableCell()
        TableCell1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell1"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim child As Label = BuildControl_Label1()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_tbEmail() As TextBox
        Dim ctrl As New TextBox()
        tbEmail = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbEmail"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell2() As TableCell
        Dim ctrl As New TableCell()
        TableCell2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell2"
        Dim child As TextBox = BuildControl_tbEmail()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_rfvEmail() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        rfvEmail = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rfvEmail"
        ctrl.ErrorMessage = "Wymagane pole jest puste!"
        ctrl.ControlToValidate = "tbEmail"
        ctrl.ValidationGroup = "ZmianaMaila"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell3() As TableCell
        Dim ctrl As New TableCell()
        TableCell3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell3"
        Dim child As RequiredFieldValidator = BuildControl_rfvEmail()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells39(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell1())
        cells.Add(BuildControl_TableCell2())
        cells.Add(BuildControl_TableCell3())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow1() As TableRow
        Dim ctrl As New TableRow()
        TableRow1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow1"
        BuildCells39(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Label2() As Label
        Dim ctrl As New Label()
        Label2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = "Powtórz e-mail"
        ctrl.CssClass = "text11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell4() As TableCell
        Dim ctrl As New TableCell()
        TableCell4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell4"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim child As Label = BuildControl_Label2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_tbEmail2() As TextBox
        Dim ctrl As New TextBox()
        tbEmail2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbEmail2"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell5() As TableCell
        Dim ctrl As New TableCell()
        TableCell5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell5"
        Dim child As TextBox = BuildControl_tbEmail2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_RequiredFieldValidator2() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        RequiredFieldValidator2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RequiredFieldValidator2"
        ctrl.ErrorMessage = "Wymagane pole jest puste!"
        ctrl.ControlToValidate = "tbEmail2"
        ctrl.ValidationGroup = "ZmianaMaila"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell6() As TableCell
        Dim ctrl As New TableCell()
        TableCell6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell6"
        Dim child As RequiredFieldValidator = BuildControl_RequiredFieldValidator2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells40(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell4())
        cells.Add(BuildControl_TableCell5())
        cells.Add(BuildControl_TableCell6())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow2() As TableRow
        Dim ctrl As New TableRow()
        TableRow2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow2"
        BuildCells40(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell7() As TableCell
        Dim ctrl As New TableCell()
        TableCell7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell7"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_bEmail() As Button
        Dim ctrl As New Button()
        bEmail = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bEmail"
        ctrl.CssClass = "but1"
        ctrl.Text = "Zmień e-mail"
        ctrl.ValidationGroup = "ZmianaMaila"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell8() As TableCell
        Dim ctrl As New TableCell()
        TableCell8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell8"
        Dim child As Button = BuildControl_bEmail()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lInfo2() As Label
        Dim ctrl As New Label()
        lInfo2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo2"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell9() As TableCell
        Dim ctrl As New TableCell()
        TableCell9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell9"
        Dim child As Label = BuildControl_lInfo2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells41(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell7())
        cells.Add(BuildControl_TableCell8())
        cells.Add(BuildControl_TableCell9())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow3() As TableRow
        Dim ctrl As New TableRow()
        TableRow3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow3"
        BuildCells41(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell22() As TableCell
        Dim ctrl As New TableCell()
        TableCell22 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell22"
        ctrl.ColumnSpan = 3
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells42(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell22())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow8() As TableRow
        Dim ctrl As New TableRow()
        TableRow8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow8"
        ctrl.Height = New Unit(15.0R, UnitType.Pixel)
        BuildCells42(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildRows37(ByVal rows As TableRowCollection)
        rows.Add(BuildControl_TableRow14())
        rows.Add(BuildControl_TableRow1())
        rows.Add(BuildControl_TableRow2())
        rows.Add(BuildControl_TableRow3())
        rows.Add(BuildControl_TableRow8())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_Table3() As Table
        Dim ctrl As New Table()
        Table3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table3"
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellSpacing = 0
        ctrl.CellPadding = 3
        BuildRows37(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Panel3() As Panel
        Dim ctrl As New Panel()
        Panel3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Panel3"
        ctrl.DefaultButton = "bEmail"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab))
        Dim child As Table = BuildControl_Table3()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Label6() As Label
        Dim ctrl As New Label()
        Label6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label6"
        ctrl.Text = "Stare hasło"
        ctrl.CssClass = "text11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell19() As TableCell
        Dim ctrl As New TableCell()
        TableCell19 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell19"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim child As Label = BuildControl_Label6()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_tbHaslo0() As TextBox
        Dim ctrl As New TextBox()
        tbHaslo0 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbHaslo0"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        ctrl.TextMode = TextBoxMode.Password
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell20() As TableCell
        Dim ctrl As New TableCell()
        TableCell20 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell20"
        Dim child As TextBox = BuildControl_tbHaslo0()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_rfvHaslo0() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        rfvHaslo0 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rfvHaslo0"
        ctrl.ErrorMessage = "Wymagane pole jest puste!"
        ctrl.ControlToValidate = "tbHaslo0"
        ctrl.ValidationGroup = "ZmianaHasla"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell21() As TableCell
        Dim ctrl As New TableCell()
        TableCell21 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell21"
        Dim child As RequiredFieldValidator = BuildControl_rfvHaslo0()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells44(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell19())
        cells.Add(BuildControl_TableCell20())
        cells.Add(BuildControl_TableCell21())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow7() As TableRow
        Dim ctrl As New TableRow()
        TableRow7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow7"
        BuildCells44(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Label3() As Label
        Dim ctrl As New Label()
        Label3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        ctrl.Text = "Nowe hasło"
        ctrl.CssClass = "text11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell10() As TableCell
        Dim ctrl As New TableCell()
        TableCell10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell10"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim child As Label = BuildControl_Label3()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_tbHaslo() As TextBox
        Dim ctrl As New TextBox()
        tbHaslo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbHaslo"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        ctrl.TextMode = TextBoxMode.Password
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell11() As TableCell
        Dim ctrl As New TableCell()
        TableCell11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell11"
        Dim child As TextBox = BuildControl_tbHaslo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_rfvHaslo() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        rfvHaslo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rfvHaslo"
        ctrl.ErrorMessage = "Wymagane pole jest puste!"
        ctrl.ControlToValidate = "tbHaslo"
        ctrl.ValidationGroup = "ZmianaHasla"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell12() As TableCell
        Dim ctrl As New TableCell()
        TableCell12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell12"
        Dim child As RequiredFieldValidator = BuildControl_rfvHaslo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells45(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell10())
        cells.Add(BuildControl_TableCell11())
        cells.Add(BuildControl_TableCell12())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow4() As TableRow
        Dim ctrl As New TableRow()
        TableRow4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow4"
        BuildCells45(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Label4() As Label
        Dim ctrl As New Label()
        Label4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        ctrl.Text = "Powtórz hasło"
        ctrl.CssClass = "text11"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell13() As TableCell
        Dim ctrl As New TableCell()
        TableCell13 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell13"
        ctrl.Width = New Unit(90.0R, UnitType.Pixel)
        Dim child As Label = BuildControl_Label4()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_tbHaslo2() As TextBox
        Dim ctrl As New TextBox()
        tbHaslo2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "tbHaslo2"
        ctrl.CssClass = "textBoxText"
        ctrl.MaxLength = 50
        ctrl.TextMode = TextBoxMode.Password
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell14() As TableCell
        Dim ctrl As New TableCell()
        TableCell14 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell14"
        Dim child As TextBox = BuildControl_tbHaslo2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_rfvHaslo2() As RequiredFieldValidator
        Dim ctrl As New RequiredFieldValidator()
        rfvHaslo2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "rfvHaslo2"
        ctrl.ErrorMessage = "Wymagane pole jest puste!"
        ctrl.ControlToValidate = "tbHaslo2"
        ctrl.ValidationGroup = "ZmianaHasla"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell15() As TableCell
        Dim ctrl As New TableCell()
        TableCell15 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell15"
        Dim child As RequiredFieldValidator = BuildControl_rfvHaslo2()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells46(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell13())
        cells.Add(BuildControl_TableCell14())
        cells.Add(BuildControl_TableCell15())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow5() As TableRow
        Dim ctrl As New TableRow()
        TableRow5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow5"
        BuildCells46(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell16() As TableCell
        Dim ctrl As New TableCell()
        TableCell16 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell16"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_bHaslo() As Button
        Dim ctrl As New Button()
        bHaslo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bHaslo"
        ctrl.CssClass = "but1"
        ctrl.Text = "Zmień hasło"
        ctrl.ValidationGroup = "ZmianaHasla"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell17() As TableCell
        Dim ctrl As New TableCell()
        TableCell17 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell17"
        Dim child As Button = BuildControl_bHaslo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_lInfo3() As Label
        Dim ctrl As New Label()
        lInfo3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo3"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableCell18() As TableCell
        Dim ctrl As New TableCell()
        TableCell18 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell18"
        Dim child As Label = BuildControl_lInfo3()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(child)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells47(ByVal cells As TableCellCollection)
        cells.Add(BuildControl_TableCell16())
        cells.Add(BuildControl_TableCell17())
        cells.Add(BuildControl_TableCell18())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_TableRow6() As TableRow
        Dim ctrl As New TableRow()
        TableRow6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow6"
        BuildCells47(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell50() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 3
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells49(ByVal cells As TableCellCollection)
        cells.Add(BuildCell50())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow48() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        BuildCells49(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildRows43(ByVal rows As TableRowCollection)
        rows.Add(BuildControl_TableRow7())
        rows.Add(BuildControl_TableRow4())
        rows.Add(BuildControl_TableRow5())
        rows.Add(BuildControl_TableRow6())
        rows.Add(BuildRow48())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_Table4() As Table
        Dim ctrl As New Table()
        Table4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table4"
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellSpacing = 0
        ctrl.CellPadding = 3
        BuildRows43(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildControl_Panel4() As Panel
        Dim ctrl As New Panel()
        Panel4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Panel4"
        ctrl.DefaultButton = "bHaslo"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab))
        Dim child As Table = BuildControl_Table4()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell8() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(500.0R, UnitType.Pixel)
        Dim panelLogin As Panel = BuildControl_Panel1()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(panelLogin)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & vbTab))
        Dim panelChangeLogin As Panel = BuildControl_Panel2()
        parser.AddParsedSubObject(panelChangeLogin)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & vbTab))
        Dim panelChangeEmail As Panel = BuildControl_Panel3()
        parser.AddParsedSubObject(panelChangeEmail)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & vbTab))
        Dim panelChangePassword As Panel = BuildControl_Panel4()
        parser.AddParsedSubObject(panelChangePassword)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell51() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Width = New Unit(480.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells7(ByVal cells As TableCellCollection)
        cells.Add(BuildCell8())
        cells.Add(BuildCell51())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow6() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        BuildCells7(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function BuildCell54() As TableCell
        Dim ctrl As New TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ColumnSpan = 2
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildCells53(ByVal cells As TableCellCollection)
        cells.Add(BuildCell54())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildRow52() As TableRow
        Dim ctrl As New TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(15.0R, UnitType.Pixel)
        BuildCells53(ctrl.Cells)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildRows2(ByVal rows As TableRowCollection)
        rows.Add(BuildRow3())
        rows.Add(BuildRow6())
        rows.Add(BuildRow52())
    End Sub

    <DebuggerNonUserCode()>
    Private Function BuildControl_Table1() As Table
        Dim ctrl As New Table()
        Table1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.CssClass = "tabMain"
        ctrl.Width = New Unit(980.0R, UnitType.Pixel)
        BuildRows2(ctrl.Rows)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub BuildContent2(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab))
        Dim child As Table = BuildControl_Table1()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub BuildControlTree(ByVal page As uzytkownikzmiana_aspx)
        page.MasterPageFile = "~/Main.Master"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentDane", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContent2)))
        Dim parser As IParserAccessor = page
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
        Me.AddWrappedFileDependencies(fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -771927796
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
