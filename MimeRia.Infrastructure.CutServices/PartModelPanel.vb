''' <summary>
''' Panel part model adding nothing to PartModelBase; GetInstance is the only way to create one.
''' </summary>
Public Class PartModelPanel
    Inherits PartModelBase

#Region "     Private Methods     "

    Private Sub New()
        MyBase.new()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As PartModelPanel

        Return New PartModelPanel

    End Function

#End Region

End Class
