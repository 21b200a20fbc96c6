Option Strict On
Option Explicit On


Partial Public Class login

    '''<summary>
    '''Kontrolka form1.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Kontrolka Panel1.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Kontrolka Table2.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents Table2 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka tbLogin.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents tbLogin As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka rfvLogin.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents rfvLogin As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Kontrolka tbHaslo.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents tbHaslo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka RequiredFieldValidator1.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents RequiredFieldValidator1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''Kontrolka bZaloguj.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents bZaloguj As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka lInfo.
    '''</summary>
    '''<remarks>
    '''Pole autogenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu w miejscu projektowania do pliku kodu programistycznego.
    '''</remarks>
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
End Class
