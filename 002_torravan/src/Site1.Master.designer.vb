Partial Public Class Site1

    '''<summary>
    '''Kontrolka form1.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Kontrolka tsm.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents tsm As Global.AjaxControlToolkit.ToolkitScriptManager

    '''<summary>
    '''Kontrolka ContentLogin.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents ContentLogin As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''Kontrolka tab.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents tab As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka TableRow3.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents TableRow3 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka TableCell4.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents TableCell4 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka imgLogo.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents imgLogo As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Kontrolka TableCell5.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents TableCell5 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka lNaglowek.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents lNaglowek As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka TableCell6.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents TableCell6 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka hlRegulamin.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents hlRegulamin As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''Kontrolka lWersja.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents lWersja As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lWersjaMag.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents lWersjaMag As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka TableRow1.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents TableRow1 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka cell1.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents cell1 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka lReplikacjaInfo.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents lReplikacjaInfo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka cell2.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents cell2 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka lLicznik.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents lLicznik As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka Table3.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents Table3 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka mPolaczenie.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mPolaczenie As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mKonfiguracja.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mKonfiguracja As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mA.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mA As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka grupaArtykuly.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents grupaArtykuly As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Kontrolka mArtykuly.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mArtykuly As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mArtykuly2.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mArtykuly2 As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mUzytkownicy.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mUzytkownicy As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mK.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mK As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka grupaKontrahenci.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents grupaKontrahenci As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Kontrolka mKontrahenci.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mKontrahenci As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mKlienci.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mKlienci As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mWyglad.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mWyglad As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mStatystyka.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mStatystyka As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mZdarzenia.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mZdarzenia As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mTechniczna.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mTechniczna As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka mLicencja.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents mLicencja As Global.System.Web.UI.HtmlControls.HtmlAnchor

    '''<summary>
    '''Kontrolka lbWyloguj.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents lbWyloguj As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Kontrolka AdminContent.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents AdminContent As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''Kontrolka ContentStopka.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents ContentStopka As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''Kontrolka Table5.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents Table5 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka TableRow4.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrolka lStopka.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents lStopka As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka TableCell7.
    '''</summary>
    '''<remarks>
    '''Pole automatycznie wygenerowane.
    '''Aby zmodyfikować, przenieś deklarację pola do pliku kodu programowej zawartości.
    '''</remarks>
    Protected WithEvents TableCell7 As Global.System.Web.UI.WebControls.TableCell
End Class
