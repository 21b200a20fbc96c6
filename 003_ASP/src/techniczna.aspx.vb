' Builds the control tree for the technical maintenance admin page and renders it into the master
' page's AdminContent placeholder. FrameworkInitialize points the page at the cached string
' resource and then calls __BuildControlTree. That method sets the master page and registers
' __BuildControlContent1 as the content template. When the template runs, it builds a small
' progress table and a single-column main table through chains of builder functions, each of which
' creates one control, applies the skin, sets its properties and returns it. __RenderContent1 then
' takes over rendering: it writes a showProgress script and after it the two tables. The first
' constructor call fills three shared fields, and every later instance reuses them.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Page class for ~/Admin/techniczna.aspx. It only builds and renders the control tree. Button
''' handlers and page events live in torravan.techniczna, which reaches the controls through the
''' inherited fields assigned in the __BuildControl functions. Implementing IRequiresSessionState
''' gives read-write session access. ASP.NET therefore holds the session lock for the whole request,
''' and other requests from the same session wait while a long maintenance operation runs.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admin_techniczna_aspx
    Inherits torravan.techniczna
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Set to True by the first constructor call, so later instances skip reading the resource and
    ''' building the dependency list. Nothing in this class resets it, so the cached values last as
    ''' long as the type stays loaded.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the string resource from ReadStringResource. FrameworkInitialize passes it to
    ''' SetStringResourcePointer, and the offset and length pairs given to
    ''' CreateResourceBasedLiteralControl and WriteUTF8ResourceString index into it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the two paths listed in the constructor. It is built once and then added to
    ''' each page instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    Public Sub New()
        ' Set on every instance, not only the first, because the shared caching below covers only
        ' the resource and the dependency list.
        Me.AppRelativeVirtualPath = "~/Admin/techniczna.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' Dim dependencies(1) gives an upper bound of 1, so the array holds exactly two
            ' entries: the page and its master page. A change to either file invalidates the
            ' compiled page.
            Dim dependencies(1) As String
            dependencies(0) = "~/Admin/techniczna.aspx"
            dependencies(1) = "~/Admin/Site1.Master"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so 30000000 is about 347 days (30000000 / 86400 ≈
        ' 347.2). In effect, a long maintenance action is not cut off by the timeout. ASP.NET
        ' enforces this limit only when debug compilation is off.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            ' CType throws InvalidCastException if the configured profile object is a type other
            ' than DefaultProfile. A Nothing profile passes through as Nothing.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' False means Page_Load, Page_Init and similar methods are not hooked up by name. Any such
    ''' handler in torravan.techniczna runs only if it is attached with Handles or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As _global_asax
        Get
            ' Same pattern for the application object: it must be a _global_asax, or the cast
            ' throws.
            Return CType(Me.Context.ApplicationInstance, _global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Builds the loading image that sits inside the progress box. __RenderContent1 writes its
    ''' ClientID into the showProgress script twice, so renaming or removing Image1 breaks both the
    ''' script and the base-class field.
    ''' </summary>
    Private Function __BuildControlImage1() As WebControls.Image
        Dim ctrl As New WebControls.Image()
        ' The field is assigned before any property is set. The base class can use it once the
        ' content template has run, whatever properties are set afterwards.
        Image1 = ctrl
        ' The stylesheet skin is applied before the display properties are set, so the values
        ' assigned below override what the theme's skin supplies. Every builder in this class
        ' keeps that order.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Image1"
        ctrl.ImageUrl = "~/Obrazki/loading.gif"
        Return ctrl
    End Function

    ''' <summary>
    ''' The only cell of the progress box, centred both ways with a 1-pixel border. Literal markup,
    ''' the image and closing markup are added in that order, so the image ends up inside the span.
    ''' </summary>
    Private Function __BuildControl__control5() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.VerticalAlign = VerticalAlign.Middle
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.BorderWidth = New Unit(1, UnitType.Pixel)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Przetwarzanie danych <br />" & vbCrLf & "        <span>" & vbCrLf & "         "))
        Dim image As WebControls.Image = __BuildControlImage1()
        parser.AddParsedSubObject(image)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </span>" & vbCrLf & "        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts one cell into a row's collection. Every row on this page is filled this way with
    ''' exactly one cell, so both tables have a single column.
    ''' </summary>
    Private Sub __BuildControl__control4(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control5()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControl__control3() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control4(ctrl.Cells)
        Return ctrl
    End Function

    Private Sub __BuildControl__control2(ByVal __ctrl As TableRowCollection)
        Dim row As WebControls.TableRow = __BuildControl__control3()
        __ctrl.Add(row)
    End Sub

    ''' <summary>
    ''' Progress table, 300 by 160 pixels, with one row and one cell. Its appearance beyond that
    ''' size comes from the uprogress3 CSS class, not from properties set here.
    ''' </summary>
    Private Function __BuildControlTable2() As WebControls.Table
        Dim ctrl As New WebControls.Table()
        ' Table2 is stored before anything is added to it, so the base class sees the same
        ' instance that is rendered as Controls(0) in __RenderContent1.
        Table2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table2"
        ctrl.Width = New Unit(300, UnitType.Pixel)
        ctrl.Height = New Unit(160, UnitType.Pixel)
        ctrl.CssClass = "uprogress3"
        __BuildControl__control2(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell in the 15-pixel TableRow1; together they give blank space above the page title.
    ''' </summary>
    Private Function __BuildControlTableCell1() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell1"
        Return ctrl
    End Function

    Private Sub __BuildControl__control7(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell1()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow1() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow1"
        ctrl.Height = New Unit(15, UnitType.Pixel)
        __BuildControl__control7(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Page title cell, styled by the text16b class. It has an ID and a field, so the base class
    ''' can change its content.
    ''' </summary>
    Private Function __BuildControlTableCell2() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell2"
        ctrl.CssClass = "text16b"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & "     Funkcje techniczne" & vbCrLf & "        "))
        Return ctrl
    End Function

    Private Sub __BuildControl__control8(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell2()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow2() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow2"
        __BuildControl__control8(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Introductory text cell under the title, styled by the text11 class.
    ''' </summary>
    Private Function __BuildControlTableCell3() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell3"
        ctrl.CssClass = "text11"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbTab & "    W tym oknie znajdziesz przydatne funkcje techniczne i naprawcze.<br />" & vbCrLf & "    " & vbTab))
        Return ctrl
    End Function

    Private Sub __BuildControl__control9(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell3()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow3() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow3"
        __BuildControl__control9(ctrl.Cells)
        Return ctrl
    End Function

    Private Function __BuildControlTableCell4() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell4"
        Return ctrl
    End Function

    Private Sub __BuildControl__control10(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell4()
        __ctrl.Add(cell)
    End Sub

    ''' <summary>
    ''' The second 15-pixel empty row. It separates the introduction from the first section heading.
    ''' </summary>
    Private Function __BuildControlTableRow4() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow4"
        ctrl.Height = New Unit(15, UnitType.Pixel)
        __BuildControl__control10(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' First section heading (data replication). The bold 12-pixel inline style set through
    ''' IAttributeAccessor is the same string on every section heading cell.
    ''' </summary>
    Private Function __BuildControlTableCell() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Replikacja danych"))
        Return ctrl
    End Function

    Private Sub __BuildControl__control11(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow"
        __BuildControl__control11(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' The description is taken from the string resource by offset 8060 and length 369 instead of
    ''' from a literal. False marks the text as not ASCII-only. These numbers are tied to the
    ''' resource content, so they are only valid together with it.
    ''' </summary>
    Private Function __BuildControlTableCell6() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell6"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8060, 369, False))
        Return ctrl
    End Function

    Private Sub __BuildControl__control12(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell6()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow6() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow6"
        __BuildControl__control12(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Replication button. Its client click only calls showProgress and cancels nothing, so the
    ''' postback always goes ahead without asking for confirmation.
    ''' </summary>
    Private Function __BuildControlbReplikacja() As WebControls.Button
        Dim ctrl As New WebControls.Button()
        bReplikacja = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bReplikacja"
        ctrl.CssClass = "but1"
        ctrl.Text = "Replikuj"
        ctrl.ToolTip = "Aktualizuje ceny towarów wg. ustawień w WF-Magu."
        ctrl.OnClientClick = "showProgress();"
        Return ctrl
    End Function

    Private Function __BuildControlTableCell5() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell5"
        ' The button is built before its cell's parser accessor is taken, and it becomes the
        ' cell's only child.
        Dim button As WebControls.Button = __BuildControlbReplikacja()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(button)
        Return ctrl
    End Function

    Private Sub __BuildControl__control13(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell5()
        __ctrl.Add(cell)
    End Sub

    ''' <summary>
    ''' The button row is TableRow5 but sits after TableRow6 in the main table. The order comes from
    ''' __BuildControl__control6, not from the numbers in the names.
    ''' </summary>
    Private Function __BuildControlTableRow5() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow5"
        __BuildControl__control13(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell of a 10-pixel spacer row. The same kind of spacer sits between each pair of
    ''' consecutive sections. None follows the last section, whose button row leads straight into
    ''' the message row.
    ''' </summary>
    Private Function __BuildControl__control16() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    Private Sub __BuildControl__control15(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control16()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControl__control14() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10, UnitType.Pixel)
        __BuildControl__control15(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Heading for the application restart section, with the shared bold inline style.
    ''' </summary>
    Private Function __BuildControlTableCell11() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell11"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Restart aplikacji"))
        Return ctrl
    End Function

    Private Sub __BuildControl__control17(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell11()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow11() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow11"
        __BuildControl__control17(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Restart description from the string resource at offset 8429, length 333.
    ''' </summary>
    Private Function __BuildControlTableCell16() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell16 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell16"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8429, 333, False))
        Return ctrl
    End Function

    Private Sub __BuildControl__control18(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell16()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow16() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow16 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow16"
        __BuildControl__control18(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Restart button. It has no OnClientClick, so it posts back at once, with no confirmation and
    ''' no progress box.
    ''' </summary>
    Private Function __BuildControlbReset() As WebControls.Button
        Dim ctrl As New WebControls.Button()
        bReset = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bReset"
        ctrl.CssClass = "but1"
        ctrl.Text = "Restart"
        ctrl.ToolTip = "Restart aplikacji"
        Return ctrl
    End Function

    Private Function __BuildControlTableCell51() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell51 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell51"
        Dim button As WebControls.Button = __BuildControlbReset()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(button)
        Return ctrl
    End Function

    Private Sub __BuildControl__control19(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell51()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow51() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow51 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow51"
        __BuildControl__control19(ctrl.Cells)
        Return ctrl
    End Function

    Private Function __BuildControl__control22() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    Private Sub __BuildControl__control21(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control22()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControl__control20() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10, UnitType.Pixel)
        __BuildControl__control21(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' This heading has no ID and no field. The same holds for the description and button cells and
    ''' the rows of this section, so the base class cannot reach them by name; only the bCzyscBaze
    ''' button is stored.
    ''' </summary>
    Private Function __BuildControl__control25() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Czyszczenie bazy danych"))
        Return ctrl
    End Function

    Private Sub __BuildControl__control24(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control25()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControl__control23() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control24(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Description of the database-clearing section from the string resource at offset 8762, length
    ''' 573.
    ''' </summary>
    Private Function __BuildControl__control28() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8762, 573, False))
        Return ctrl
    End Function

    Private Sub __BuildControl__control27(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control28()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControl__control26() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control27(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Database-clearing button. The client script asks for confirmation. On OK it shows the
    ''' progress box and returns true, so the form is submitted. On Cancel it returns false and no
    ''' postback happens.
    ''' </summary>
    Private Function __BuildControlbCzyscBaze() As WebControls.Button
        Dim ctrl As New WebControls.Button()
        bCzyscBaze = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bCzyscBaze"
        ctrl.CssClass = "but1"
        ctrl.Text = "Czyść bazę"
        ctrl.ToolTip = "Wyczyść bazę"
        ctrl.OnClientClick = "if(confirm('Czy na pewno wyczyścić bazę ?')) { showProgress(); return true; } else { return false; }"
        Return ctrl
    End Function

    Private Function __BuildControl__control31() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Dim button As WebControls.Button = __BuildControlbCzyscBaze()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(button)
        Return ctrl
    End Function

    Private Sub __BuildControl__control30(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control31()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControl__control29() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        __BuildControl__control30(ctrl.Cells)
        Return ctrl
    End Function

    Private Function __BuildControl__control34() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    Private Sub __BuildControl__control33(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControl__control34()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControl__control32() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.Height = New Unit(10, UnitType.Pixel)
        __BuildControl__control33(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Heading for restoring default configuration settings. It has an ID again, unlike the section
    ''' just above it.
    ''' </summary>
    Private Function __BuildControlTableCell7() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell7"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Ustawienia domyślne parametrów konfiguracyjnych"))
        Return ctrl
    End Function

    Private Sub __BuildControl__control35(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell7()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow7() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow7"
        __BuildControl__control35(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Description from the string resource at offset 9335, length 271.
    ''' </summary>
    Private Function __BuildControlTableCell8() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell8"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9335, 271, False))
        Return ctrl
    End Function

    Private Sub __BuildControl__control36(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell8()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow8() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow8"
        __BuildControl__control36(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Restore-defaults button. It uses the same confirm-then-showProgress pattern as bCzyscBaze,
    ''' so cancelling the dialog stops the postback.
    ''' </summary>
    Private Function __BuildControlbPrzywroc() As WebControls.Button
        Dim ctrl As New WebControls.Button()
        bPrzywroc = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bPrzywroc"
        ctrl.CssClass = "but1"
        ctrl.Text = "Przywróć"
        ctrl.ToolTip = "Przywróć ustawienia domyślne"
        ctrl.OnClientClick = "if(confirm('Czy na pewno przywrócić domyślne ustawienia konfiguracyjne aplikacji ?')) { showProgress(); return true; } else { return false; }"
        Return ctrl
    End Function

    Private Function __BuildControlTableCell9() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell9"
        Dim button As WebControls.Button = __BuildControlbPrzywroc()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(button)
        Return ctrl
    End Function

    Private Sub __BuildControl__control37(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell9()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow9() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow9"
        __BuildControl__control37(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Empty cell of the 10-pixel TableRow14, the spacer between the defaults section and the
    ''' thumbnail section.
    ''' </summary>
    Private Function __BuildControlTableCell14() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell14 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell14"
        Return ctrl
    End Function

    Private Sub __BuildControl__control38(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell14()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow14() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow14 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow14"
        ctrl.Height = New Unit(10, UnitType.Pixel)
        __BuildControl__control38(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Heading for the section that clears generated thumbnails.
    ''' </summary>
    Private Function __BuildControlTableCell15() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell15 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell15"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Czyszczenie wygenerowanych miniaturek"))
        Return ctrl
    End Function

    Private Sub __BuildControl__control39(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell15()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow15() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow15 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow15"
        __BuildControl__control39(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Description from the string resource at offset 9606, length 496.
    ''' </summary>
    Private Function __BuildControlTableCell12() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell12"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9606, 496, False))
        Return ctrl
    End Function

    Private Sub __BuildControl__control40(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell12()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow12() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow12"
        __BuildControl__control40(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Thumbnail-clearing button. It uses the same confirm-then-showProgress script, so only a
    ''' confirmed click reaches the server.
    ''' </summary>
    Private Function __BuildControlbCzyscMini() As WebControls.Button
        Dim ctrl As New WebControls.Button()
        bCzyscMini = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bCzyscMini"
        ctrl.CssClass = "but1"
        ctrl.Text = "Wyczyść"
        ctrl.ToolTip = "Wyczyść miniaturki"
        ctrl.OnClientClick = "if(confirm('Czy na pewno usunąć wygenerowane miniaturki ?')) { showProgress(); return true; } else { return false; }"
        Return ctrl
    End Function

    Private Function __BuildControlTableCell13() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell13 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell13"
        Dim button As WebControls.Button = __BuildControlbCzyscMini()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(button)
        Return ctrl
    End Function

    Private Sub __BuildControl__control41(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell13()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow13() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow13 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow13"
        __BuildControl__control41(ctrl.Cells)
        Return ctrl
    End Function

    Private Function __BuildControlTableCell20() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell20 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell20"
        Return ctrl
    End Function

    Private Sub __BuildControl__control42(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell20()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow20() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow20 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow20"
        ctrl.Height = New Unit(10, UnitType.Pixel)
        __BuildControl__control42(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Heading for rebuilding the replication mechanism, the last action section.
    ''' </summary>
    Private Function __BuildControlTableCell17() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell17 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell17"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-size:12px;font-weight:bold")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Odbudowa mechanizmu replikacji danych"))
        Return ctrl
    End Function

    Private Sub __BuildControl__control43(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell17()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow17() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow17 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow17"
        __BuildControl__control43(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Unlike the other section descriptions, this text is an inline literal rather than a
    ''' string-resource range.
    ''' </summary>
    Private Function __BuildControlTableCell18() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell18 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell18"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Jeżeli procesy replikacji automatycznej nie działają prawidłowo użyj poniższej operacji. Może być ona szczególnie przydatna po odzyskaniu bazy z kopii lub przeniesienia z innego serwera." & vbCrLf & "                " & vbCrLf & vbTab & "        "))
        Return ctrl
    End Function

    Private Sub __BuildControl__control44(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell18()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow18() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow18 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow18"
        __BuildControl__control44(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Rebuild button. Like bReset, it has no OnClientClick, so it posts back immediately, without
    ''' confirmation or the progress box.
    ''' </summary>
    Private Function __BuildControlbOdbudowaReplikacji() As WebControls.Button
        Dim ctrl As New WebControls.Button()
        bOdbudowaReplikacji = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "bOdbudowaReplikacji"
        ctrl.CssClass = "but1"
        ctrl.Text = "Odbuduj"
        ctrl.ToolTip = "Odbuduj mechanizmy replikacji"
        Return ctrl
    End Function

    Private Function __BuildControlTableCell19() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell19 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell19"
        Dim button As WebControls.Button = __BuildControlbOdbudowaReplikacji()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(button)
        Return ctrl
    End Function

    Private Sub __BuildControl__control45(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell19()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow19() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow19 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow19"
        __BuildControl__control45(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' The text is empty when built. Whatever torravan.techniczna writes here is shown with the error
    ''' CSS class unless that code changes CssClass.
    ''' </summary>
    Private Function __BuildControllInfo() As WebControls.Label
        Dim ctrl As New WebControls.Label()
        lInfo = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lInfo"
        ctrl.Text = ""
        ctrl.CssClass = "error"
        Return ctrl
    End Function

    ''' <summary>
    ''' Message cell: the lInfo label followed by a named anchor alInfo, so a URL with the #alInfo
    ''' fragment scrolls to the message. This cell's row is the last row of the main table.
    ''' </summary>
    Private Function __BuildControlTableCell10() As WebControls.TableCell
        Dim ctrl As New WebControls.TableCell()
        TableCell10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableCell10"
        Dim label As WebControls.Label = __BuildControllInfo()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <a name=""alInfo""></a>" & vbCrLf & vbTab & "        "))
        Return ctrl
    End Function

    Private Sub __BuildControl__control46(ByVal __ctrl As TableCellCollection)
        Dim cell As WebControls.TableCell = __BuildControlTableCell10()
        __ctrl.Add(cell)
    End Sub

    Private Function __BuildControlTableRow10() As WebControls.TableRow
        Dim ctrl As New WebControls.TableRow()
        TableRow10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TableRow10"
        __BuildControl__control46(ctrl.Cells)
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets the on-screen order of the main table's 28 rows, which does not follow the numbers in
    ''' the builder names (Row6 comes before Row5, and Row12 after Row15). Top to bottom: spacer,
    ''' title, introduction, spacer, then the replication, restart, database-clearing,
    ''' default-settings, thumbnail and replication-rebuild sections, each as heading, description
    ''' and button. A 10-pixel spacer separates each section from the next, and the lInfo row comes
    ''' last.
    ''' </summary>
    Private Sub __BuildControl__control6(ByVal __ctrl As TableRowCollection)
        __ctrl.Add(__BuildControlTableRow1())
        __ctrl.Add(__BuildControlTableRow2())
        __ctrl.Add(__BuildControlTableRow3())
        __ctrl.Add(__BuildControlTableRow4())
        __ctrl.Add(__BuildControlTableRow())
        __ctrl.Add(__BuildControlTableRow6())
        __ctrl.Add(__BuildControlTableRow5())
        __ctrl.Add(__BuildControl__control14())
        __ctrl.Add(__BuildControlTableRow11())
        __ctrl.Add(__BuildControlTableRow16())
        __ctrl.Add(__BuildControlTableRow51())
        __ctrl.Add(__BuildControl__control20())
        __ctrl.Add(__BuildControl__control23())
        __ctrl.Add(__BuildControl__control26())
        __ctrl.Add(__BuildControl__control29())
        __ctrl.Add(__BuildControl__control32())
        __ctrl.Add(__BuildControlTableRow7())
        __ctrl.Add(__BuildControlTableRow8())
        __ctrl.Add(__BuildControlTableRow9())
        __ctrl.Add(__BuildControlTableRow14())
        __ctrl.Add(__BuildControlTableRow15())
        __ctrl.Add(__BuildControlTableRow12())
        __ctrl.Add(__BuildControlTableRow13())
        __ctrl.Add(__BuildControlTableRow20())
        __ctrl.Add(__BuildControlTableRow17())
        __ctrl.Add(__BuildControlTableRow18())
        __ctrl.Add(__BuildControlTableRow19())
        __ctrl.Add(__BuildControlTableRow10())
    End Sub

    ''' <summary>
    ''' Main table: 980 pixels wide, centred, no border, no cell spacing and 3 pixels of padding,
    ''' with the tabMain class for the rest of its look.
    ''' </summary>
    Private Function __BuildControlTable1() As WebControls.Table
        Dim ctrl As New WebControls.Table()
        Table1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Table1"
        ctrl.CssClass = "tabMain"
        ctrl.HorizontalAlign = HorizontalAlign.Center
        ctrl.Width = New Unit(980, UnitType.Pixel)
        ctrl.BorderWidth = New Unit(0, UnitType.Pixel)
        ctrl.CellSpacing = 0
        ctrl.CellPadding = 3
        __BuildControl__control6(ctrl.Rows)
        Return ctrl
    End Function

    ''' <summary>
    ''' Body of the AdminContent template, run when the master page instantiates the content. The
    ''' progress table is added first and the main table second. __RenderContent1 reads them as
    ''' Controls(0) and Controls(1), so adding another child here shifts those indexes.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim progressTable As WebControls.Table = __BuildControlTable2()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(progressTable)
        Dim mainTable As WebControls.Table = __BuildControlTable1()
        parser.AddParsedSubObject(mainTable)
        ' With a render delegate set, the container's own rendering of its children is replaced,
        ' and only what __RenderContent1 writes reaches the output.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
    End Sub

    ''' <summary>
    ''' Writes the client script before the tables. The script finds the loading image by
    ''' Image1.ClientID, the id actually emitted after naming-container prefixes are added, not by
    ''' the plain ID Image1.
    ''' </summary>
    Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "//<![CDATA[" & vbCrLf & "function showProgress()" & vbCrLf & "{" & vbCrLf & "var divL = document.getElementById('divLoading');" & vbCrLf & "var img = document.getElementById('")
        __w.Write(Image1.ClientID)
        __w.Write("');" & vbCrLf & "img.style.visibility = 'visible';" & vbCrLf & vbCrLf & "if( divL != null )" & vbCrLf & "    {" & vbCrLf & "        divL.style.display = 'block';    " & vbCrLf & "        divL.style.visibility = 'visible';" & vbCrLf & "        divL.style.position='absolute';" & vbCrLf & "        setTimeout(""document.getElementById('")
        __w.Write(Image1.ClientID)
        ' The rest of the script, up to the first table, is written from the string resource at
        ' offset 10102, length 369. True marks that range as ASCII-only.
        Me.WriteUTF8ResourceString(__w, 10102, 369, True)
        ' The progress table, first child of the content container.
        parameterContainer.Controls(0).RenderControl(__w)
        ' The markup between the two tables comes from resource offset 10471, length 380.
        Me.WriteUTF8ResourceString(__w, 10471, 380, True)
        ' The main table, second child of the content container.
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf)
    End Sub

    ''' <summary>
    ''' Sets the master page, the title and the content template. MasterPageFile has to be set this
    ''' early, because ASP.NET rejects a change to it after the PreInit stage.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As admin_techniczna_aspx)
        __ctrl.MasterPageFile = "~/Admin/Site1.Master"
        __ctrl.Title = "Torravan - funkcje techniczne"
        ' Culture is set up before the content template is registered and before any control
        ' content is created.
        Me.InitializeCulture()
        ' The name AdminContent must match a ContentPlaceHolder ID in Site1.Master, or the page
        ' fails when the master page is applied.
        Me.AddContentTemplate("AdminContent", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs before the page lifecycle stages. The string resource pointer must be set before
    ''' __BuildControlTree, because the resource-based literals and the render method read from it.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        ' Attaches the shared dependency list, so changes to the page or to Site1.Master
        ' invalidate this compiled page.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for form, query string and cookie values. The check runs
        ' when a collection is first read, and a read of input that fails validation throws
        ' HttpRequestValidationException.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Fixed value for this page type. ASP.NET includes it in view state validation, so changing it
    ''' makes view state from pages rendered before the change fail to validate.
    ''' </summary>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 155318165
    End Function

    ''' <summary>
    ''' Only delegates to the base implementation.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
