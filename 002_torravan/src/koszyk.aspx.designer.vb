Option Strict On
Option Explicit On


Partial Public Class koszyk
    
    '''<summary>
    '''Kontrolka TableRow21.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow21 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell49.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell49 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka TableCell50.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell50 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka tbKodWysylka.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents tbKodWysylka As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Kontrolka TableRow22.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow22 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell51.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell51 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka TableCell52.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell52 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka tbMiejscowoscWysylka.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents tbMiejscowoscWysylka As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Kontrolka TableRow23.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow23 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell53.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell53 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka TableCell54.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell54 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka tbFirmaWysylka.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents tbFirmaWysylka As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Kontrolka TableRow25.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow25 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell57.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell57 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka TableCell58.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell58 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka dlSposWysylki.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents dlSposWysylki As Global.System.Web.UI.WebControls.DropDownList
    
    '''<summary>
    '''Kontrolka TableRow26.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow26 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell59.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell59 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka cbFaktura.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents cbFaktura As Global.System.Web.UI.WebControls.CheckBox
    
    '''<summary>
    '''Kontrolka TableRow27.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow27 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell61.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell61 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka cbRealizacjaCzesciowa.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents cbRealizacjaCzesciowa As Global.System.Web.UI.WebControls.CheckBox
    
    '''<summary>
    '''Kontrolka TableRow28.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow28 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell63.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell63 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka lDlUwagi.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lDlUwagi As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka TableRow29.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow29 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell65.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell65 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka tbUwagi.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents tbUwagi As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Kontrolka TableRow32.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow32 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell5.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka cbAkceptujReg.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents cbAkceptujReg As Global.System.Web.UI.WebControls.CheckBox
    
    '''<summary>
    '''Kontrolka TableRow30.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow30 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell66.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell66 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka bWyslij.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents bWyslij As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''Kontrolka TableRow31.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow31 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell68.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell68 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka Label2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka RegexValidator.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents RegexValidator As Global.System.Web.UI.WebControls.RegularExpressionValidator
    
    '''<summary>
    '''Kontrolka lMsg.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lMsg As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lbKupuj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lbKupuj As Global.System.Web.UI.WebControls.LinkButton
    
    '''<summary>
    '''Kontrolka lbOproznij.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lbOproznij As Global.System.Web.UI.WebControls.LinkButton
    
    '''<summary>
    '''Kontrolka TableRow1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka gvKoszyk.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents gvKoszyk As Global.System.Web.UI.WebControls.GridView
    
    '''<summary>
    '''Kontrolka TableRow2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow
    
    '''<summary>
    '''Kontrolka TableCell2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell
    
    '''<summary>
    '''Kontrolka lWartoscZamTxt.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lWartoscZamTxt As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lCenaBrutto.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lCenaBrutto As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lZl.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lZl As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lWartBrutto.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lWartBrutto As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lRabatTxt.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lRabatTxt As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lRabat.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lRabat As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lDostawaTxt.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lDostawaTxt As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lDostawa.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lDostawa As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lRazemTxt.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lRazemTxt As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lRazem.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lRazem As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka bPrzelicz.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents bPrzelicz As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''Kontrolka lWartKosz.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lWartKosz As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Kontrolka lInfo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku z kodem.
    '''</remarks>
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
End Class
