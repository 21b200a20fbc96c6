Imports torravan.UserGlobal
Imports torravan.UserFunctions
Imports torravan.UserEnums
Imports System.Web.UI

Partial Public Class koszyk
    Inherits System.Web.UI.Page


#Region "Deklaracje komponentow"


#End Region


End Class
