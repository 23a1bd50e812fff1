''' <summary>
''' CollisionReconciler that does not reconcile and throws a log message.
''' </summary>
''' <remarks></remarks>
Public Class NullLabelStrategy : Inherits CollisionReconcilerBase

    ' constructor
    Private Sub New()
    End Sub

    ' factory
    Public Shared Function GetInstance() As NullLabelStrategy
        Return New NullLabelStrategy
    End Function


    ' reconcile in no way, and log the failure
    Public Overrides Function ExecuteStrategy(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean
        Me.LogMsg("Label " & newLabel.LabelValue & " Could Not Be Placed By Any Reconciler.  Label will be omitted.", 3)
        Return True
    End Function
End Class
