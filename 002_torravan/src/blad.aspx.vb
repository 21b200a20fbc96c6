' Error page that shows the embedded logo and picks a message from the request's id parameter. "N"
' reports that the application and database versions differ, and "X" reports a missing or
' incomplete settings file.
Imports System.Web

Partial Public Class blad
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' This is read when the page object is built, and only the first character is kept. Any other
    ''' value leaves Label1 unchanged.
    ''' </summary>
    Private idKom As Char = HttpContext.Current.Request.Params("id")

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Image1.ImageUrl = Page.ClientScript.GetWebResourceUrl(GetType(Main), "torravan.torravan_m.gif")

        If (CStr(idKom) = "N") Then
            Label1.Text = "Wersje aplikacji i bazy danych nie są zgodne. Dalsza praca nie jest możliwa!"
        ElseIf (CStr(idKom) = "X") Then
            Label1.Text = "Plik ""/App_Data/ustawienia.xml"" nie istnieje lub nie są wypełnione odpowiednie pola!"
        End If
    End Sub

End Class
