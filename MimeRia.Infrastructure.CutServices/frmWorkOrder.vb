' Work order form whose controller factory creates a WorkOrderUIController.
Imports MimeRia.Infrastructure.Library

Public Class frmWorkOrder

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overrides Function GetControllerFactory() As Infrastructure.Library.ControllerFactory
        GetControllerFactory = New WorkOrderUIControllerFactory
    End Function

End Class
