Partial Public Class techniczna

    '''<summary>
    '''Formatka Table2.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents Table2 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Formatka Image1.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Formatka Table1.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents Table1 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka TableRow1.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell1.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell1 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow2.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow2 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell2.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell2 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow3.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell3.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell3 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow4.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell4.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow6.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow6 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell6.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell6 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow5.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow5 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell5.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka bReplikacja.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents bReplikacja As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka TableRow11.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow11 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell11.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell11 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow16.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow16 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell16.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell16 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow51.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow51 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell51.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell51 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka bReset.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents bReset As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka bCzyscBaze.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents bCzyscBaze As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka TableRow7.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow7 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell7.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell7 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow8.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow8 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell8.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell8 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow9.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow9 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell9.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell9 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka bPrzywroc.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents bPrzywroc As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka TableRow14.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow14 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell14.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell14 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow15.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow15 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell15.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell15 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow12.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow12 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell12.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell12 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow13.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow13 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell13.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell13 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka bCzyscMini.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents bCzyscMini As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka TableRow20.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow20 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell20.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell20 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow17.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow17 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell17.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell17 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow18.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow18 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell18.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell18 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka TableRow19.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow19 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell19.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell19 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka bOdbudowaReplikacji.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents bOdbudowaReplikacji As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka TableRow10.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableRow10 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell10.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents TableCell10 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka lInfo.
    '''</summary>
    '''<remarks>
    '''Pole wygenerowane automatycznie.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektu do pliku kodu ukrytego.
    '''</remarks>
    Protected WithEvents lInfo As Global.System.Web.UI.WebControls.Label
End Class
