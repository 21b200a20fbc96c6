Partial Public Class kontrahenci
    Inherits System.Web.UI.Page

    Protected WithEvents tbWyszukaj As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents bWyszukaj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents gvKontrahenci As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents lCount As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents bImport As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents Table0 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

End Class
