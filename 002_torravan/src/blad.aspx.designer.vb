Partial Public Class blad

    '''<summary>
    '''Kontrola form1.
    '''</summary>
    '''<remarks>
    '''Pole generowane automatycznie.
    '''Zmień deklarację pola na typ System.Web.UI.HtmlControls.HtmlForm, aby uzyskać dostęp do właściwości.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Kontrola Label1.
    '''</summary>
    '''<remarks>
    '''Pole generowane automatycznie.
    '''Zmień deklarację pola na typ System.Web.UI.WebControls.Label, aby uzyskać dostęp do właściwości.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrola Table5.
    '''</summary>
    '''<remarks>
    '''Pole generowane automatycznie.
    '''Zmień deklarację pola na typ System.Web.UI.WebControls.Table, aby uzyskać dostęp do właściwości.
    '''</remarks>
    Protected WithEvents Table5 As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''Kontrola TableRow4.
    '''</summary>
    '''<remarks>
    '''Pole generowane automatycznie.
    '''Zmień deklarację pola na typ System.Web.UI.WebControls.TableRow, aby uzyskać dostęp do właściwości.
    '''</remarks>
    Protected WithEvents TableRow4 As Global.System.Web.UI.WebControls.TableRow

    '''<summary>
    '''Kontrola lStopka.
    '''</summary>
    '''<remarks>
    '''Pole generowane automatycznie.
    '''Zmień deklarację pola na typ System.Web.UI.WebControls.Label, aby uzyskać dostęp do właściwości.
    '''</remarks>
    Protected WithEvents lStopka As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Kontrola TableCell7.
    '''</summary>
    '''<remarks>
    '''Pole generowane automatycznie.
    '''Zmień deklarację pola na typ System.Web.UI.WebControls.TableCell, aby uzyskać dostęp do właściwości.
    '''</remarks>
    Protected WithEvents TableCell7 As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''Kontrola Image1.
    '''</summary>
    '''<remarks>
    '''Pole generowane automatycznie.
    '''Zmień deklarację pola na typ System.Web.UI.WebControls.Image, aby uzyskać dostęp do właściwości.
    '''</remarks>
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image
End Class
