' Makes pages keep their view and control state in the session, not in the page itself.
Imports System.Web.UI.Adapters
Imports System.Web.UI

''' <summary>
''' Klasa umożliwiająca uaktywnienie adaptera
''' </summary>
Public Class PageStateAdapter
    Inherits System.Web.UI.Adapters.PageAdapter

    Public Overrides Function GetStatePersister() As System.Web.UI.PageStatePersister

        Return New SessionPageStatePersister(Page)
    End Function

End Class
