Partial Public Class kontrahenci
    Inherits System.Web.UI.Page

    Protected Sub gvKontrahenci_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs)
        gvKontrahenci.PageIndex = e.NewPageIndex
    End Sub

    Protected Sub gvKontrahenci_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs)
        ViewState("SortExpression") = e.SortExpression
    End Sub

End Class
