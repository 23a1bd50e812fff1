''' <summary>
''' Strategy subclass that adds nothing to its base class; the private constructor makes GetInstance
''' the only way to create one, and each call returns a new object.
''' </summary>
Public Class HundeggerBVNStrategy
    Inherits MimeRia.Infrastructure.CutServices.SawFileStrategyBase

#Region "Constructor"

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As HundeggerBVNStrategy
        Return New HundeggerBVNStrategy
    End Function

#End Region

End Class
