' Page base class whose server, database and login fields are set on each new instance, three by
' OperacjeXml.Odczytaj key lookups, two as literals.
Partial Public Class Konfiguracja
    Inherits System.Web.UI.Page

    Public Sub New()
    End Sub

    Protected serwer As String = OperacjeXml.Odczytaj("serwer")
    Protected baza As String = OperacjeXml.Odczytaj("bazasklep")
    Protected bazamag As String = OperacjeXml.Odczytaj("bazamag")
    Protected uzytkownik As String = "dbuser"
    Protected haslo As String = "<haslo>"

End Class
