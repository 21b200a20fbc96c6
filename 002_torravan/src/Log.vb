' Appends one text entry per call to App_Data/log.txt under the web root: GlobalMod.Wersja, the
' vbazamag value, the current time, the message and the info text, followed by a separator line.
' admlog forwards to it with the value kept in application state.
Imports System.Web
Imports System.IO

Public Class Log

    Public Shared Sub Zapisz(ByVal wiadomosc As String, ByVal vbazamag As String, Optional ByVal info As String = "")
        Try

            Dim sError As String = ""
            sError = "Wersja aplikacji: " & GlobalMod.Wersja & vbNewLine
            sError = sError + "Wersja Maga: " & vbazamag & vbNewLine
            sError = sError + "Data: " & Date.Now & vbNewLine
            sError = sError + "Info: " & wiadomosc & vbNewLine
            sError = sError + "Dodatkowy opis: " & info & vbNewLine & vbNewLine
            sError = sError + " -------------------------- " & vbNewLine

            Dim strPath As String
            Dim objWriter As StreamWriter

            ' MapPath needs a current HTTP request; without one this throws, and the outer Catch
            ' discards the exception so the caller never sees it.
            strPath = HttpContext.Current.Server.MapPath("~/App_Data/log.txt")

            ' AppendText creates log.txt if it is missing and otherwise adds to its end.
            objWriter = File.AppendText(strPath)
            Try
                objWriter.WriteLine(sError)
            Finally
                ' Closing in Finally releases the file even when WriteLine throws.
                objWriter.Close()
            End Try

        Catch ex As Exception

        End Try
    End Sub
End Class

''' <summary>
''' The admin pages' log: the same App_Data/log.txt entry as Log.Zapisz, with the warehouse version
''' the application keeps.
''' </summary>
Public Class admlog
    Public Shared Sub Log(ByVal wiadomosc As String, ByVal info As String)
        Global.torravan.Log.Zapisz(wiadomosc, HttpContext.Current.Application("vbazamag"), info)
    End Sub
End Class
