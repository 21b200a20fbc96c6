' Declares the fields of a web page: server controls wired with WithEvents, three values read from
' the incoming request, fixed column numbers and working strings. The field initializers run when
' each page instance is built, so the request values are captured once per request, before any
' page event fires.
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security

Imports System.Web.Configuration
Imports System.Web.UI.HtmlControls
Imports System.Drawing
Imports System.Net.Mail

Partial Public Class sklep
    Inherits System.Web.UI.Page

    Protected WithEvents lmeta As Global.System.Web.UI.WebControls.Literal
    Protected WithEvents msg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Table31 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents mv As Global.System.Web.UI.WebControls.MultiView
    Protected WithEvents vNiezalogowany As Global.System.Web.UI.WebControls.View
    Protected WithEvents Panel1x As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Table2x As Global.System.Web.UI.WebControls.Table
    Protected WithEvents tbLogin As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvLogin As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents tbHaslo As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvHaslo As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents bZaloguj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents vZalogowany As Global.System.Web.UI.WebControls.View
    Protected WithEvents Table3x As Global.System.Web.UI.WebControls.Table
    Protected WithEvents lUzytkownik As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' Request.Params merges query string, form, cookie and server variables, and its indexer gives
    ''' Nothing when the key is absent, so all three fields may be Nothing.
    ''' </summary>
    Dim komunikat As String = HttpContext.Current.Request.Params("k")
    Dim idArt As String = HttpContext.Current.Request.Params("id")
    Dim idMag As String = HttpContext.Current.Request.Params("mag")

    Dim jednPodstawowa As String 'przechowuje nazwe jedn podstawowej

    ''' <summary>
    ''' With no initializer, both flags start False on every new page instance.
    ''' </summary>
    Private _refreshState As Boolean
    Private _isRefresh As Boolean

    Dim nrKolRabat As Integer = 16
    Dim nrKolJmDyn As Integer = 18 'pole jednostki miary dynamicznej
    Dim nrKolJmStat As Integer = 19 'pole jednostki miary statycznej

    Dim txtNaglowek As String = ""

    ''' <summary>
    ''' The initializers above run as part of construction, before this empty body.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
