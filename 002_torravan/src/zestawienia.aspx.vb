' Defines a web page class that, each time an instance is created, reads connection settings and a
' request parameter into fields. It also declares the server controls the page works with: a
' MultiView holding two views, grids, date text boxes with pop-up calendars, drop-down filters and
' buttons. No event handlers or data access code sit in this class as shown.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.Caching
Imports System.Net.Mail

Partial Public Class zestawienia
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Field initializers run each time a page instance is created, which happens on each request
    ''' and before any page event, so these settings are re-read on every request.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    ''' <summary>
    ''' Unlike the neighbouring settings, the user name is fixed in code rather than read through
    ''' OperacjeXml.
    ''' </summary>
    Dim uzytkownik As String = "sklepuser"
    Dim haslo As String = "YOUR_DB_PASSWORD"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ''' <summary>
    ''' Request.Params merges the query string, form fields, cookies and server variables, and
    ''' yields Nothing when "s" is absent. The initializer needs HttpContext.Current, so creating
    ''' this page outside a request fails.
    ''' </summary>
    Dim idStrony As String = HttpContext.Current.Request.Params("s")

    ''' <summary>
    ''' ASP.NET fills each field from the control whose ID matches its name, so renaming a field
    ''' breaks that link. WithEvents lets Handles clauses attach to these controls.
    ''' </summary>
    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dlStatystyki As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' A MultiView displays at most one of its View children at a time.
    ''' </summary>
    Protected WithEvents mvStatystyki As Global.System.Web.UI.WebControls.MultiView
    Protected WithEvents vStatIlosciowa As Global.System.Web.UI.WebControls.View
    Protected WithEvents gvStatystyki As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents vZamowienia As Global.System.Web.UI.WebControls.View
    ''' <summary>
    ''' The collapsible panel extender expands and collapses a panel in the browser, and each
    ''' calendar extender attaches a pop-up date picker to a text box.
    ''' </summary>
    Protected WithEvents cpeFiltrNumeru As Global.AjaxControlToolkit.CollapsiblePanelExtender
    Protected WithEvents pNFiltrNumeru As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents pFiltrNumeru As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents dlFiltrZam As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents tbNumerZam As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents tbData1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents imgOd As Global.System.Web.UI.WebControls.Image
    Protected WithEvents calendar1 As Global.AjaxControlToolkit.CalendarExtender
    Protected WithEvents tbData2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents imgDo As Global.System.Web.UI.WebControls.Image
    Protected WithEvents calendar2 As Global.AjaxControlToolkit.CalendarExtender
    Protected WithEvents dlStatus As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents bFiltruj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents bResetuj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Table3 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents tbUsunZamowienia As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents imgUsunZamowienia As Global.System.Web.UI.WebControls.Image
    Protected WithEvents calendarUZ As Global.AjaxControlToolkit.CalendarExtender
    Protected WithEvents bUsunZaznaczone As Global.System.Web.UI.WebControls.Button
    Protected WithEvents bFiltrujKlik As Global.System.Web.UI.WebControls.Button
    Protected WithEvents bResetujKlik As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lInfoKlik As Global.System.Web.UI.WebControls.Label
    Protected WithEvents gvKlikalnosc As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lIlosc As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableRow8 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell

    ''' <summary>
    ''' The constructor body is empty, but the field initializers above still run when it is called.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
