' Form whose load handler registers the presenter delegates.
Option Strict Off
Option Explicit On
#Region "TestForm"

Public Class TestForm
    Private Sub TestForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PresenterDelegates.GetInstance.Register()

    End Sub

End Class
#End Region
