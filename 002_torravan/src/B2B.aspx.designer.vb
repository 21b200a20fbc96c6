Option Strict On
Option Explicit On

Partial Public Class b2b

    '''<summary>
    '''Kontrolka lmeta.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents lmeta As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''Kontrolka Table3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents Table3 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka Table1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka TableRow2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka Panel1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Kontrolka Table2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents Table2 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka tbLogin.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents tbLogin As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka rfvLogin.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents rfvLogin As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Kontrolka tbHaslo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents tbHaslo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka RequiredFieldValidator1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents RequiredFieldValidator1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Kontrolka bZaloguj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents bZaloguj As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka lInfo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka TableCell1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka lb2b.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents lb2b As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka cell12.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents cell12 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka liOpis.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents liOpis As Global.System.Web.UI.WebControls.Literal

    '''<summary>
    '''Kontrolka cell1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu zaplecza.
    '''</remarks>
    Protected WithEvents cell1 As Global.System.Web.UI.WebControls.TableCell
End Class
