''' <summary>
''' Hands out part models: GetPartModel returns a new PartModelBoard on each call, and GetInstance
''' returns a new factory each time.
''' </summary>
Public Class PartModelFactory

#Region "     Private Methods     "

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As PartModelFactory

        Return New PartModelFactory

    End Function

    Public Function GetPartModel() As IPartModel

        Return PartModelBoard.GetInstance

    End Function

#End Region

End Class
