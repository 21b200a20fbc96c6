Option Strict On
Option Explicit On


Partial Public Class licencja

'''<summary>
'''Kontrolka Table1.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table

'''<summary>
'''Kontrolka TableRow1.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell1.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka TableRow2.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell2.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka TableCell3.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka lLicencjatxt.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents lLicencjatxt As Global.System.Web.UI.WebControls.Label

'''<summary>
'''Kontrolka TableRow3.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell4.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka TableRow4.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell5.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka TableRow5.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow5 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell6.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell6 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka tbNrLic.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents tbNrLic As Global.System.Web.UI.WebControls.TextBox

'''<summary>
'''Kontrolka rfvNrLic.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents rfvNrLic As Global.System.Web.UI.WebControls.RequiredFieldValidator

'''<summary>
'''Kontrolka tbKodInst.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents tbKodInst As Global.System.Web.UI.WebControls.TextBox

'''<summary>
'''Kontrolka rfvKodInst.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents rfvKodInst As Global.System.Web.UI.WebControls.RequiredFieldValidator

'''<summary>
'''Kontrolka tbNIP.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents tbNIP As Global.System.Web.UI.WebControls.TextBox

'''<summary>
'''Kontrolka rfvNIP.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents rfvNIP As Global.System.Web.UI.WebControls.RequiredFieldValidator

'''<summary>
'''Kontrolka tbEmail.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents tbEmail As Global.System.Web.UI.WebControls.TextBox

'''<summary>
'''Kontrolka rfvEmail.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents rfvEmail As Global.System.Web.UI.WebControls.RequiredFieldValidator

'''<summary>
'''Kontrolka lbWyslijZamowienie.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents lbWyslijZamowienie As Global.System.Web.UI.WebControls.LinkButton

'''<summary>
'''Kontrolka lInfo1.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents lInfo1 As Global.System.Web.UI.WebControls.Label

'''<summary>
'''Kontrolka TableRow6.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow6 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell7.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell7 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka TableRow7.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow7 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell8.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell8 As Global.System.Web.UI.WebControls.TableCell

'''<summary>
'''Kontrolka tbKodAkt.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents tbKodAkt As Global.System.Web.UI.WebControls.TextBox

'''<summary>
'''Kontrolka bAktywuj.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents bAktywuj As Global.System.Web.UI.WebControls.Button

'''<summary>
'''Kontrolka lInfo2.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents lInfo2 As Global.System.Web.UI.WebControls.Label

'''<summary>
'''Kontrolka TableRow8.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableRow8 As Global.System.Web.UI.WebControls.TableRow

'''<summary>
'''Kontrolka TableCell9.
'''</summary>
'''<remarks>
'''Pole generowane automatycznie.
'''Aby wprowadzić zmianę, przenieś deklarację pola z pliku projektu w pliku kodu do pliku code-behind.
'''</remarks>
Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell
End Class
