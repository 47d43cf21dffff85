' Stand-in for the help-desk application's sign-in and account-selection screens, which are not
' part of this project: every new session is signed in as the user, help-desk account and
' organisation element that web.config's SignIn.* settings name.
Namespace Stubs
    Public Class SignInModule
        Implements IHttpModule

        Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
            AddHandler application.PostAcquireRequestState, AddressOf SignIn
        End Sub

        Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
            Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
            If session Is Nothing OrElse session("User") IsNot Nothing Then Return
            Dim settings As Collections.Specialized.NameValueCollection = Configuration.WebConfigurationManager.AppSettings
            session("User") = New MelleLio.Classes.SignedInUser With {.UserId = CInt(settings("SignIn.UserId"))}
            session("HelpDesk_AccountId") = CInt(settings("SignIn.HelpDesk_AccountId"))
            session("SelectedAccountOrgElementId") = CInt(settings("SignIn.SelectedAccountOrgElementId"))
        End Sub

        Public Sub Dispose() Implements IHttpModule.Dispose
        End Sub
    End Class
End Namespace
