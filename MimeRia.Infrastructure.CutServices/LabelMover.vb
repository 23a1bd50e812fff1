' Shifts a label along the board by adding a distance to its reference X, changing the label
' passed in and returning it.
Imports MimeRia.Infrastructure.Interface

Public Class LabelMover
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As LabelMover
        GetInstance = New LabelMover()
    End Function

    Public Function Move(ByRef label As ILabel, ByVal distance As Double) As ILabel
        With label
            .LabelRefX += distance
        End With
        Move = label
    End Function
End Class
