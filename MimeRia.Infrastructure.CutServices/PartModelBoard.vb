''' <summary>
''' Board part model with no behavior beyond PartModelBase; instances come only from the shared
''' GetInstance.
''' </summary>
Public Class PartModelBoard
    Inherits PartModelBase

#Region "     Private Methods     "

    Private Sub New()
        MyBase.new()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As PartModelBoard

        Return New PartModelBoard

    End Function

#End Region

End Class
