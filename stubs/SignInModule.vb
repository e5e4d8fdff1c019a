Imports System.Configuration
Imports System.Web
Imports System.Web.SessionState

''' <summary>
''' Stand-in for the hospital system's sign-in, which this project does not hold. When a session
''' starts it puts the clerk's store counter and hospital code into Session("StoreCounter") and
''' Session("HoCode"), taken from the appSettings of the same names in web.config.
''' </summary>
Public Class SignInModule
    Implements IHttpModule

    Public Sub Init(ByVal application As HttpApplication) Implements IHttpModule.Init
        AddHandler application.PostAcquireRequestState, AddressOf SignIn
    End Sub

    Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
        Dim session As HttpSessionState = HttpContext.Current.Session
        If session Is Nothing OrElse Not session.IsNewSession Then
            Return
        End If
        session("StoreCounter") = ConfigurationManager.AppSettings("StoreCounter")
        session("HoCode") = ConfigurationManager.AppSettings("HoCode")
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub

End Class
