' Stand-in for the hospital system's sign-in, which is not part of this project: it puts the user code of the
' "StubUserCode" setting in web.config into Session("UserCode"), where the sign-in puts the signed-in user's.
Public Class SignInStub
    Implements IHttpModule

    Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
        AddHandler application.PostAcquireRequestState, AddressOf SignIn
    End Sub

    Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
        Dim session As SessionState.HttpSessionState = CType(sender, HttpApplication).Context.Session
        If session IsNot Nothing AndAlso session("UserCode") Is Nothing Then session("UserCode") = ConfigurationManager.AppSettings("StubUserCode")
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

End Class
