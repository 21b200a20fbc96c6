' The logo the master page and the error page show through WebResource.axd (a blank placeholder).
<Assembly: System.Web.UI.WebResource("torravan.torravan_m.gif", "image/gif")>
