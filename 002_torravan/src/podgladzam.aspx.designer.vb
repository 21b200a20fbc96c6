Partial Public Class podgladzam

    '''<summary>
    '''Kontrolka Table3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents Table3 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka lNumer.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents lNumer As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lData.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents lData As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lWartoscTxt.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents lWartoscTxt As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lWartosc.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents lWartosc As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka Table1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka gvZamowienie.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents gvZamowienie As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Kontrolka lUwagi.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents lUwagi As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lbKopiuj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents lbKopiuj As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Kontrolka lInfo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby to zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku kodu programowej zawartości strony.
    '''</remarks>
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
End Class
