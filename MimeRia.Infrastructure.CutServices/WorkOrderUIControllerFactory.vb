Public Class WorkOrderUIControllerFactory
    Inherits Library.ControllerFactory

    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Construction failures are traced and Nothing is returned, so callers must handle
    ''' Nothing.
    ''' </summary>
    Protected Overrides Function GetController() As Library.Controller
        Try
            Return New WorkOrderUIController
        Catch MyEx As Exception
            System.Diagnostics.Trace.TraceError(MyEx.ToString())
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' This view binds no models.
    ''' </summary>
    Protected Overrides Function GetModels() As Object()
        Return Nothing
    End Function

End Class
