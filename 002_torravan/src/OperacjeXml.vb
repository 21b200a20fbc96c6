' Reads or overwrites the text of a named child element under the root of the settings XML file in
' App_Data, reloading the file on every call.
Imports Microsoft.VisualBasic
Imports System.Xml
Imports System.Web

Public Class OperacjeXml
    Public Shared Function Odczytaj(ByVal wezel As String) As String
        Dim xDoc As New XmlDocument()
        ' With no resolver, any external DTD or entity the file references is not fetched during
        ' Load.
        xDoc.XmlResolver = Nothing
        xDoc.Load(HttpContext.Current.Server.MapPath("~/App_Data/ustawienia.xml"))
        ' Takes the first direct child of the root with this name; if none exists, xNode is
        ' Nothing and the next line throws.
        Dim xNode As XmlNode = xDoc.DocumentElement(wezel)
        Dim Wynik As String = xNode.InnerText.ToString()
        Return Wynik
    End Function
    Public Shared Sub Zapisz(ByVal wezel As String, ByVal wartosc As String)
        Dim xDoc As New XmlDocument()
        xDoc.XmlResolver = Nothing
        xDoc.Load(HttpContext.Current.Server.MapPath("~/App_Data/ustawienia.xml"))
        xDoc.DocumentElement(wezel).InnerText = wartosc
        ' Writes the whole document back to the path it was loaded from.
        xDoc.Save(HttpContext.Current.Server.MapPath("~/App_Data/ustawienia.xml"))
    End Sub
End Class
