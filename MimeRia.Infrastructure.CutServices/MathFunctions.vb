''' <summary>
''' Shared random source of the recipes.
''' </summary>
Public Class MathFunctions
    Private Shared ReadOnly _instance As New MathFunctions
    Private ReadOnly _random As New Random

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As MathFunctions
        Return _instance
    End Function

    ''' <summary>
    ''' A whole number from low to high, both included.
    ''' </summary>
    Public Function Randomize(ByVal low As Integer, ByVal high As Integer) As Integer
        Return _random.Next(low, high + 1)
    End Function
End Class
