Partial Public Class sklep
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Kontrolka UpdatePanel5.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents UpdatePanel5 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka mvFiltry.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents mvFiltry As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''Kontrolka v1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents v1 As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''Kontrolka cpeFiltrSklepu.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cpeFiltrSklepu As Global.AjaxControlToolkit.CollapsiblePanelExtender

    '''<summary>
    '''Kontrolka pNpanel1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents pNpanel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Kontrolka Imagep.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Imagep As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Kontrolka Labelp.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Labelp As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka panel1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Kontrolka tableWyszukaj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents tableWyszukaj As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka lMagazyny.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lMagazyny As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka upMagazyny.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents upMagazyny As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka dlMagazyny.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents dlMagazyny As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Kontrolka lSzukajPo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lSzukajPo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka dlSzukajPo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents dlSzukajPo As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Kontrolka UpdatePanel4.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents UpdatePanel4 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka tbWyszukaj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents tbWyszukaj As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka FilteredTextBoxExtender1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents FilteredTextBoxExtender1 As Global.AjaxControlToolkit.FilteredTextBoxExtender

    '''<summary>
    '''Kontrolka Table221.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Table221 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka ddlSeparator.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents ddlSeparator As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Kontrolka ddlStronaKodowa.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents ddlStronaKodowa As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Kontrolka UpdatePanel6.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents UpdatePanel6 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka bAnulujEksport.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents bAnulujEksport As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka bEksport.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents bEksport As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka upFiltry.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents upFiltry As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka cbPromo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cbPromo As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Kontrolka cbWyprz.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cbWyprz As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Kontrolka cbDostepne.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cbDostepne As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Kontrolka cbTylkoNowosci.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cbTylkoNowosci As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Kontrolka cbTylkoPunkty.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cbTylkoPunkty As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Kontrolka cbRabaty.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cbRabaty As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Kontrolka lOstatnieZakupy.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lOstatnieZakupy As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka tbIlDniHist.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents tbIlDniHist As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Kontrolka FilteredTextBoxExtender2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents FilteredTextBoxExtender2 As Global.AjaxControlToolkit.FilteredTextBoxExtender

    '''<summary>
    '''Kontrolka lOstatnieZakupy2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lOstatnieZakupy2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka bWyszukaj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents bWyszukaj As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka bResetuj.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents bResetuj As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka lbEksport.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lbEksport As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Kontrolka UpdatePanel3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka Table4.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Table4 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka lKategorie.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lKategorie As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka cellZmien.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents cellZmien As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka ibZmiana.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents ibZmiana As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Kontrolka tvKategorie.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents tvKategorie As Global.System.Web.UI.WebControls.TreeView

    '''<summary>
    '''Kontrolka v2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents v2 As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''Kontrolka Label1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka bLista.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents bLista As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka v3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents v3 As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''Kontrolka Table3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Table3 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka Label4.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka bLista2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents bLista2 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Kontrolka theCell.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents theCell As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrolka AlwaysVisibleControlExtender1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents AlwaysVisibleControlExtender1 As Global.AjaxControlToolkit.AlwaysVisibleControlExtender

    '''<summary>
    '''Kontrolka Panel2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Panel2 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Kontrolka UpdateProgress1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''Kontrolka upInfoKoszyk.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents upInfoKoszyk As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka lInfoKoszyk.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lInfoKoszyk As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka l1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents l1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lTowary.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lTowary As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka l2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents l2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka l2a.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents l2a As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lCena.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lCena As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka l3.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents l3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka upArtykul.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents upArtykul As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka Table6.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Table6 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrolka UpdatePanel2.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Kontrolka hlink.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents hlink As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''Kontrolka imgZdjecie.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents imgZdjecie As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Kontrolka lNazwaArt.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lNazwaArt As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka divartnowosc.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents divartnowosc As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Kontrolka imgNowosc.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents imgNowosc As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Kontrolka Div1.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Div1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Kontrolka lNetto.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lNetto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lnettoPromo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lnettoPromo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lBrutto.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lBrutto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lbruttoPromo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lbruttoPromo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka divRabat.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents divRabat As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Kontrolka Label5.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka lRabat.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lRabat As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka imgPromo.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents imgPromo As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Kontrolka divartpunkty.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents divartpunkty As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Kontrolka lPunkty.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents lPunkty As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrolka imgPunkty.
    '''</summary>
    '''<remarks>
    '''Automatycznie wygenerowane pole.
    '''Aby zmodyfikować, przenieś deklarację pola z pliku projektanta do pliku code-behind.
    '''</remarks>
    Protected WithEvents imgPunkty As Global.System.Web.UI.WebControls.Image

End Class
