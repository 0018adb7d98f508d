Namespace ASP
    ' The application class that Global.asax inherits.
    Public Class GlobalParam
        Inherits System.Web.HttpApplication
    End Class
End Namespace
