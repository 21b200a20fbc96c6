Option Strict On
Option Explicit On


Partial Public Class klienci

    '''<summary>
    '''Kontrolka AlwaysVisibleControlExtender1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents AlwaysVisibleControlExtender1 As Global.AjaxControlToolkit.AlwaysVisibleControlExtender

    '''<summary>
    '''Kontrolka UpdateProgress1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''Kontrolka UpdatePanel1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka Table0.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents Table0 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka TableRow1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow4.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell4.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow5.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow5 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka Panel1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Kontrolka tbWyszukaj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents tbWyszukaj As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka dlZlozyli.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents dlZlozyli As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Kontrolka tbIlDni.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents tbIlDni As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka FilteredTextBoxExtender11.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents FilteredTextBoxExtender11 As Global.AjaxControlToolkit.FilteredTextBoxExtender

    '''<summary>
    '''Kontrolka bWyszukaj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents bWyszukaj As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka TableRow6.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow6 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell5.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow7.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow7 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell6.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell6 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka dlGrupyKlientow.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents dlGrupyKlientow As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Kontrolka gvKlienci.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents gvKlienci As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Kontrolka TableRow8.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow8 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell7.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell7 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka lCount.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents lCount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka TableRow9.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow9 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell8.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell8 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow10.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow10 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell9.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka bZapisz.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents bZapisz As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka bAktualizujDane.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents bAktualizujDane As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka TableRow11.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow11 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell10.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell10 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka lInfo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka TableRow12.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableRow12 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell11.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole. 
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu binarnego.
    '''</remarks>
    Protected WithEvents TableCell11 As Global.System.Web.UI.WebControls.TableCell

End Class
