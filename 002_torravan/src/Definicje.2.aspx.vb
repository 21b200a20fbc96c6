Imports System.Web.UI
Partial Public Class Definicje
    Inherits System.Web.UI.Page

    'deklaracje 
    Dim sekcja As String
    Dim comm As String

    ''' <summary>
    ''' These initializers run whenever ASP.NET creates the page object, once per request, before
    ''' any page event handler runs.
    ''' </summary>
    Dim serwer As String = OperacjeXml.Odczytaj("serwer")
    Dim baza As String = OperacjeXml.Odczytaj("bazasklep")
    Dim uzytkownik As String = "portemaster"
    Dim haslo As String = "<haslo>"
    Dim bazamag As String = OperacjeXml.Odczytaj("bazamag")
    ' The page's own connection: its methods open and close this one (GlobalMod.Conn gives a new
    ' one at every read).
    Dim Conn As SqlConnection = GlobalMod.Conn

    Dim sTypDrzewa As String = GlobalMod.Param(12)
    Dim domyslnyMagazyn As String = GlobalMod.Param(16)


#Region "Zakładki"

#Region "Dostawy do indeksów"

#Region "Dostawy"


#End Region

#Region "Usługi"


#End Region

#End Region

#Region "Grupy uprawnień"

#Region "Grupy uprawnień"


#End Region

#End Region

#Region "Grupy Klientów"


#End Region

#End Region

End Class
