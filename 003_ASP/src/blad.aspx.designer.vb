Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class info_blad_aspx
    Inherits torravan.blad
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()> _
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Info/blad.aspx"
        If Not __initialized Then
            Dim dependencies(0) As String
            dependencies(0) = "~/Info/blad.aspx"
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

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As HtmlTitle
        Dim pageTitle As New HtmlTitle()
        Dim parser As IParserAccessor = pageTitle
        parser.AddParsedSubObject(New LiteralControl("Torravan - niezgodna wersja"))
        Return pageTitle
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "~/css/Style.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As HtmlHead
        Dim head As New HtmlHead("head")
        Dim pageTitle As HtmlTitle = __BuildControl__control3()
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(pageTitle)
        Dim link As HtmlLink = __BuildControl__control4()
        parser.AddParsedSubObject(link)
        Return head
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlLabel1() As Label
        Dim messageLabel As New Label()
        Label1 = messageLabel
        messageLabel.ApplyStyleSheetSkin(Me)
        messageLabel.ID = "Label1"
        messageLabel.Text = "Wersje aplikacji i bazy danych nie są zgodne. Dalsza praca nie jest możliwa!"
        Return messageLabel
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControllStopka() As Label
        Dim footerLabel As New Label()
        lStopka = footerLabel
        footerLabel.ApplyStyleSheetSkin(Me)
        footerLabel.ID = "lStopka"
        footerLabel.Text = "System obsługi transakcji internetowych"
        Return footerLabel
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As TableCell
        Dim cell As New TableCell()
        cell.ApplyStyleSheetSkin(Me)
        cell.CssClass = "text11"
        cell.HorizontalAlign = HorizontalAlign.Right
        Dim footerLabel As Label = __BuildControllStopka()
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(footerLabel)
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlImage1() As Image
        Dim logoImage As New Image()
        Me.Image1 = logoImage
        logoImage.ApplyStyleSheetSkin(Me)
        logoImage.ID = "Image1"
        logoImage.ImageUrl = "../Obrazki/torravan_m.gif"
        logoImage.AlternateText = "Torravan"
        logoImage.BorderWidth = New Unit(0.0, UnitType.Pixel)
        Return logoImage
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlTableCell7() As TableCell
        Dim cell As New TableCell()
        TableCell7 = cell
        cell.ApplyStyleSheetSkin(Me)
        cell.ID = "TableCell7"
        cell.Width = New Unit(60.0, UnitType.Pixel)
        Dim parser As IParserAccessor = cell
        parser.AddParsedSubObject(New LiteralControl("<a href=""http://www.vendor.example"" target=""_blank"">" & vbCrLf & "                        "))
        Dim logoImage As Image = __BuildControlImage1()
        parser.AddParsedSubObject(logoImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       </a>" & vbCrLf & "                    "))
        Return cell
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As TableCellCollection)
        Dim footerCell As TableCell = __BuildControl__control7()
        __ctrl.Add(footerCell)
        Dim logoCell As TableCell = __BuildControlTableCell7()
        __ctrl.Add(logoCell)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlTableRow4() As TableRow
        Dim row As New TableRow()
        TableRow4 = row
        row.ApplyStyleSheetSkin(Me)
        row.ID = "TableRow4"
        __BuildControl__control6(row.Cells)
        Return row
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control5(ByVal __ctrl As TableRowCollection)
        Dim row As TableRow = __BuildControlTableRow4()
        __ctrl.Add(row)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlTable5() As Table
        Dim footerTable As New Table()
        Table5 = footerTable
        footerTable.ApplyStyleSheetSkin(Me)
        footerTable.ID = "Table5"
        footerTable.Width = New Unit(980.0, UnitType.Pixel)
        footerTable.CellSpacing = 0
        footerTable.CellPadding = 3
        footerTable.CssClass = "stopka"
        __BuildControl__control5(footerTable.Rows)
        Return footerTable
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim pageForm As New HtmlForm()
        form1 = pageForm
        pageForm.ID = "form1"
        Dim parser As IParserAccessor = pageForm
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div style=""height:80px; width:980;position:static;"">" & vbCrLf & "        <div style="" position:relative; top:30px; font-size:18px;font-weight:bold; color:Red; text-align:center;"">" & vbCrLf & "            "))
        Dim messageLabel As Label = __BuildControlLabel1()
        parser.AddParsedSubObject(messageLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    <div style=""position:static;"">" & vbCrLf & "        "))
        Dim footerTable As Table = __BuildControlTable5()
        parser.AddParsedSubObject(footerTable)
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return pageForm
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As info_blad_aspx)
        Me.InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & vbCrLf))
        Dim head As HtmlHead = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        Dim pageForm As HtmlForm = __BuildControlform1()
        parser.AddParsedSubObject(pageForm)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -216561118
    End Function

    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
