' Stand-in for the sign-in of the full hospital system, which sets the session's outlet and is not part of this page:
' each new session takes its outlet from the OutletCode app setting in Web.config.
Public Class [Global]
    Inherits System.Web.HttpApplication

    Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        Session("OutletCode") = System.Configuration.ConfigurationManager.AppSettings("OutletCode")
    End Sub
End Class
