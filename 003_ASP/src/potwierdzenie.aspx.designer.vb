Option Strict On
Option Explicit On


Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class potwierdzenie_aspx
        Inherits torravan.potwierdzenie
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/potwierdzenie.aspx"
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/potwierdzenie.aspx"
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
        Private Function __BuildControllmeta() As System.Web.UI.WebControls.Literal
            Dim literal As System.Web.UI.WebControls.Literal = New System.Web.UI.WebControls.Literal()
            Me.lmeta = literal
            literal.TemplateControl = Me
            literal.ID = "lmeta"
            Return literal
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim literal As System.Web.UI.WebControls.Literal = __BuildControllmeta()
            parser.AddParsedSubObject(literal)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As System.Web.UI.WebControls.TableCell
            Dim cell As System.Web.UI.WebControls.TableCell = New System.Web.UI.WebControls.TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim cell As System.Web.UI.WebControls.TableCell = __BuildControl__control5()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.WebControls.TableRow
            Dim row As System.Web.UI.WebControls.TableRow = New System.Web.UI.WebControls.TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New System.Web.UI.WebControls.Unit(20.0R, System.Web.UI.WebControls.UnitType.Pixel)
            __BuildControl__control4(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllInfo() As System.Web.UI.WebControls.Label
            Dim label As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lInfo = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lInfo"
            label.Text = ""
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As System.Web.UI.WebControls.TableCell
            Dim cell As System.Web.UI.WebControls.TableCell = New System.Web.UI.WebControls.TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.CssClass = "text14"
            Dim label As System.Web.UI.WebControls.Label = __BuildControllInfo()
            Dim parser As System.Web.UI.IParserAccessor = cell
            parser.AddParsedSubObject(label)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim cell As System.Web.UI.WebControls.TableCell = __BuildControl__control8()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As System.Web.UI.WebControls.TableRow
            Dim row As System.Web.UI.WebControls.TableRow = New System.Web.UI.WebControls.TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control7(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As System.Web.UI.WebControls.TableCell
            Dim cell As System.Web.UI.WebControls.TableCell = New System.Web.UI.WebControls.TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim cell As System.Web.UI.WebControls.TableCell = __BuildControl__control11()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As System.Web.UI.WebControls.TableRow
            Dim row As System.Web.UI.WebControls.TableRow = New System.Web.UI.WebControls.TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New System.Web.UI.WebControls.Unit(10.0R, System.Web.UI.WebControls.UnitType.Pixel)
            __BuildControl__control10(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllbSklep() As System.Web.UI.WebControls.LinkButton
            Dim link As System.Web.UI.WebControls.LinkButton = New System.Web.UI.WebControls.LinkButton()
            Me.lbSklep = link
            link.ApplyStyleSheetSkin(Me)
            link.ID = "lbSklep"
            Dim parser As System.Web.UI.IParserAccessor = link
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Przejdź do sklepu"))
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As System.Web.UI.WebControls.TableCell
            Dim cell As System.Web.UI.WebControls.TableCell = New System.Web.UI.WebControls.TableCell()
            cell.ApplyStyleSheetSkin(Me)
            cell.CssClass = "text12"
            Dim link As System.Web.UI.WebControls.LinkButton = __BuildControllbSklep()
            Dim parser As System.Web.UI.IParserAccessor = cell
            parser.AddParsedSubObject(link)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim cell As System.Web.UI.WebControls.TableCell = __BuildControl__control14()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As System.Web.UI.WebControls.TableRow
            Dim row As System.Web.UI.WebControls.TableRow = New System.Web.UI.WebControls.TableRow()
            row.ApplyStyleSheetSkin(Me)
            __BuildControl__control13(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As System.Web.UI.WebControls.TableCell
            Dim cell As System.Web.UI.WebControls.TableCell = New System.Web.UI.WebControls.TableCell()
            cell.ApplyStyleSheetSkin(Me)
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
            Dim cell As System.Web.UI.WebControls.TableCell = __BuildControl__control17()
            __ctrl.Add(cell)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As System.Web.UI.WebControls.TableRow
            Dim row As System.Web.UI.WebControls.TableRow = New System.Web.UI.WebControls.TableRow()
            row.ApplyStyleSheetSkin(Me)
            row.Height = New System.Web.UI.WebControls.Unit(20.0R, System.Web.UI.WebControls.UnitType.Pixel)
            __BuildControl__control16(row.Cells)
            Return row
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
            Dim topSpacerRow As System.Web.UI.WebControls.TableRow = __BuildControl__control3()
            __ctrl.Add(topSpacerRow)
            Dim infoRow As System.Web.UI.WebControls.TableRow = __BuildControl__control6()
            __ctrl.Add(infoRow)
            Dim middleSpacerRow As System.Web.UI.WebControls.TableRow = __BuildControl__control9()
            __ctrl.Add(middleSpacerRow)
            Dim shopLinkRow As System.Web.UI.WebControls.TableRow = __BuildControl__control12()
            __ctrl.Add(shopLinkRow)
            Dim bottomSpacerRow As System.Web.UI.WebControls.TableRow = __BuildControl__control15()
            __ctrl.Add(bottomSpacerRow)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTable1() As System.Web.UI.WebControls.Table
            Dim mainTable As System.Web.UI.WebControls.Table = New System.Web.UI.WebControls.Table()
            Me.Table1 = mainTable
            mainTable.TemplateControl = Me
            mainTable.ApplyStyleSheetSkin(Me)
            mainTable.ID = "Table1"
            mainTable.CssClass = "tabMain"
            mainTable.Width = New System.Web.UI.WebControls.Unit(980.0R, System.Web.UI.WebControls.UnitType.Pixel)
            __BuildControl__control2(mainTable.Rows)
            Return mainTable
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent3(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim mainTable As System.Web.UI.WebControls.Table = __BuildControlTable1()
            parser.AddParsedSubObject(mainTable)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As potwierdzenie_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Main.Master"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentHead", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Me.AddContentTemplate("ContentDane", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent3)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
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
            Return 885724268
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
