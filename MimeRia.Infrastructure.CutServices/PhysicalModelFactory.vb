''' <summary>
''' Supplies physical models: GetModel returns PhysicalModelRect.GetInstance on each call, and each
''' GetInstance creates a new factory.
''' </summary>
Public Class PhysicalModelFactory

#Region "     Private Methods     "

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As PhysicalModelFactory

        Return New PhysicalModelFactory

    End Function

    Public Function GetModel() As IPhysicalModel

        Return PhysicalModelRect.GetInstance

    End Function

#End Region

End Class
