' STAND-IN for the sign-in of the larger program, which is not part of this project: that sign-in
' puts the signed-in hospital's code into Session("HoCode"). This module puts the code of the
' web.config setting "HoCode" there when the session has none.
Imports System.Configuration
Imports System.Web

Public Class SignInStandIn
    Implements IHttpModule

    Public Sub Init(ByVal app As HttpApplication) Implements IHttpModule.Init
        AddHandler app.PostAcquireRequestState,
            Sub(sender As Object, e As EventArgs)
                Dim session As SessionState.HttpSessionState = CType(sender, HttpApplication).Context.Session
                If session IsNot Nothing AndAlso session("HoCode") Is Nothing Then
                    session("HoCode") = ConfigurationManager.AppSettings("HoCode")
                End If
            End Sub
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub
End Class
