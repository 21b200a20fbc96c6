Imports System.Data.SqlClient
Imports System.Web.Mail

Partial Public Class Definicje
    Inherits System.Web.UI.Page
    'Grupy klientow
    Protected WithEvents TableCell2 As System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' ASP.NET fills each of these fields when the class it generates from the page markup, which
    ''' derives from this one, binds a server control whose ID matches the field name. Protected
    ''' access is what lets that derived class assign it, and a field whose name matches no control
    ''' ID stays Nothing.
    ''' </summary>
    Protected WithEvents tbTech As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableCell7 As System.Web.UI.WebControls.TableCell
    Protected WithEvents tbZamInfo As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow3 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell3 As System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow4 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell4 As System.Web.UI.WebControls.TableCell
    Protected WithEvents tbInformacje As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableCell9 As System.Web.UI.WebControls.TableCell
    Protected WithEvents tbKontoInfo As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow26 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell29 As System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow25 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell27 As System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' Renaming a field such as tbZalogowany must be matched by the control ID in the markup, or
    ''' the binding breaks.
    ''' </summary>
    Protected WithEvents tbZalogowany As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableCell28 As System.Web.UI.WebControls.TableCell
    Protected WithEvents tbB2B As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow42 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell56 As System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow43 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell57 As System.Web.UI.WebControls.TableCell
    Protected WithEvents tbBlokadaSprzedazy As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableCell58 As System.Web.UI.WebControls.TableCell
    Protected WithEvents tbPotwierdzenieZamowienia As System.Web.UI.WebControls.TextBox
    Protected WithEvents TableRow6 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell6 As System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow5 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell8 As System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' WithEvents lets a method of this partial class subscribe to this button's Click through a
    ''' Handles clause. Without it, such a clause would not compile.
    ''' </summary>
    Protected WithEvents bNaglowek As System.Web.UI.WebControls.Button
    Protected WithEvents TableRow7 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell10 As System.Web.UI.WebControls.TableCell
    Protected WithEvents TableRow8 As System.Web.UI.WebControls.TableRow
    Protected WithEvents TableCell11 As System.Web.UI.WebControls.TableCell
    ''' <summary>
    ''' Unlike the TextBox fields above, this Label is not an input and posts no value back to the
    ''' server. Whatever it shows comes from its markup or from code that sets its Text.
    ''' </summary>
    Protected WithEvents lInfo As System.Web.UI.WebControls.Label
End Class
