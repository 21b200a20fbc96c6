Partial Public Class _Defaulta
    Inherits System.Web.UI.Page

    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow5 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents tbSerwer As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvSerwer As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents TableRow6 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents tbBazaSklep As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvBaza As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents TableRow7 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell6 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow8 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell7 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow9 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents dlBazyMaga As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow10 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents dlFirmy As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableRow11 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell11 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents dlDomyslnyMagazyn As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableCell12 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow19 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents bOdczytBaz As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TableRow12 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell8 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow13 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents bOdczytaj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents bZapisz As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow14 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents lArtwBazie As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableRow18 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents bCzyscBaze As Global.System.Web.UI.WebControls.Button
    Protected WithEvents TableRow17 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents lErrors As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lErrors2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lErrors3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow15 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell10 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents TableRow16 As Global.System.Web.UI.WebControls.TableRow

End Class
