Partial Public Class uzytkownikdodaj
    Inherits System.Web.UI.Page

    Protected WithEvents lCzyZamowienia As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lCzyWszystkieZam As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell56 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lCzyStanRealizacji As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell57 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lCzyFaktury As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lCzyRozrachunki As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lCzyCeny As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lCzyWz As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lCzyEksport As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lCzyZablokowany As Global.System.Web.UI.WebControls.Label
    Protected WithEvents bDodaj As Global.System.Web.UI.WebControls.Button
    Protected WithEvents bWyslij As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table
    Protected WithEvents dlKlienci As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents lNazwaPelna As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    Protected WithEvents lNip As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lKod As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lMiejscowosc As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lUlica As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lEmailK As Global.System.Web.UI.WebControls.Label
    Protected WithEvents tbNazwisko As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvNazwisko As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents tbImie As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvImie As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents tbLogin As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents tbEmail As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvHaslo As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents tbEmail2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lvalidator As Global.System.Web.UI.WebControls.Label
    Protected WithEvents tbTelefon As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents dlGrupa As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents lCzyMagazyny As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lCzyStany As Global.System.Web.UI.WebControls.Label

End Class
