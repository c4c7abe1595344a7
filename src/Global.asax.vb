Namespace ASP
''' <summary>
''' The site's application class, which the pages name in ApplicationInstance. Global.asax names it,
''' so the host creates it.
''' </summary>
Public Class _global_asax
    Inherits System.Web.HttpApplication
End Class
End Namespace
