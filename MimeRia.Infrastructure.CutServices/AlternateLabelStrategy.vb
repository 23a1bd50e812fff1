''' <summary>
''' copy strategy - backup copy, will copy the label to the alternateLabelText if it fits in
''' the region at its desired location.
''' </summary>
''' <remarks></remarks>

Public Class AlternateLabelStrategy
    Inherits CollisionReconcilerBase

    Dim _altLabelText As String

    Private Sub New()
        ' empty
    End Sub

    Public Overloads Shared Function GetInstance() As AlternateLabelStrategy
        Return New AlternateLabelStrategy
    End Function

    ''' <summary>
    ''' Call before ExecuteStrategy. Otherwise the alternate text is Nothing when substitution runs.
    ''' </summary>
    Public Sub Init(ByVal altLabelText As String)
        _altLabelText = altLabelText
    End Sub

    ''' <summary>
    ''' The label is tried first as given. Only if that fails is a substituted copy tried. False
    ''' tells the caller to go on to the next reconciler step.
    ''' </summary>
    Public Overrides Function ExecuteStrategy(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean


        Dim substituter As LabelSubstituter = LabelSubstituter.GetInstance()
        Dim rc As Boolean = False
        ' Attempt 1: Add Label without collision command [Reconciler 1].
        Dim originalLabelValue As String = newLabel.LabelValue

        If labelRegion.AddLabel(newLabel) Then
            rc = True
            LogMsg("Label " & newLabel.LabelValue & " Required No Action, Placed at " & newLabel.LabelRefX & ".", LogLevel.LogInBoth)
        Else
            rc = labelRegion.AddLabel(substituter.Substitute(newLabel, _altLabelText))

            If rc Then
                LogMsg("Label " & newLabel.LabelValue & " Placed As Alternate.", LogLevel.LogInBoth)
            Else
                LogMsg("Alternate Label " & newLabel.LabelValue & " Could Not Be Placed, Will Try Next Reconciler.", LogLevel.LogInBoth)
            End If
        End If

        Return rc

    End Function

End Class
