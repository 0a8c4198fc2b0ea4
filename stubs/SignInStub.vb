' Stand-in for the larger system's sign-in, which is not part of this code:
' signs every request in as the user named by the appSettings key "SignInStubUser" in web.config.
Public Class SignInStub
    Implements System.Web.IHttpModule

    Public Sub Init(ByVal app As System.Web.HttpApplication) Implements System.Web.IHttpModule.Init
        AddHandler app.AuthenticateRequest,
            Sub(sender, e)
                Dim usuario = System.Web.Configuration.WebConfigurationManager.AppSettings("SignInStubUser")
                app.Context.User = New System.Security.Principal.GenericPrincipal(New System.Security.Principal.GenericIdentity(usuario), New String() {})
            End Sub
    End Sub

    Public Sub Dispose() Implements System.Web.IHttpModule.Dispose
    End Sub
End Class
