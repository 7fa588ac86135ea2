' Stand-in for the sign-in service, which is not rebuilt here: it signs every request in as the
' user that the web.config setting "SignedInUser" names.

Public Class SignInModule
    Implements IHttpModule

    Public Sub Init(application As HttpApplication) Implements IHttpModule.Init
        AddHandler application.AuthenticateRequest,
            Sub() application.Context.User = New GenericPrincipal(New GenericIdentity(ConfigurationManager.AppSettings("SignedInUser")), New String() {})
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

End Class
