' Base for the collision reconcilers, which are chained so that each tries its own strategy and
' passes the label on when that fails. Subclasses supply ExecuteStrategy, and Reconcile logs each
' attempt at level 2 and returns True at the first strategy that succeeds.
Imports MimeRia.Infrastructure.Interface

Public MustInherit Class CollisionReconcilerBase
    Implements ICollisionReconciler

    Private _nextReconciler As ICollisionReconciler
    Protected pIsNested As Boolean = False

    Public Property NextReconciler() As ICollisionReconciler Implements ICollisionReconciler.NextReconciler
        Get
            NextReconciler = _nextReconciler
        End Get
        Set(ByVal value As ICollisionReconciler)
            _nextReconciler = value
        End Set
    End Property

    Public Overridable Function Reconcile(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean Implements ICollisionReconciler.Reconcile
        'This method constitutes the beginning of each Collision Reconciler's return chain

        LogMsg("BLIP: Trying to Reconcile with " & Me.GetType.ToString, 2)
        If ExecuteStrategy(labelRegion, newLabel) Then
            Return True
        Else
            LogMsg("BLIP: " & Me.GetType.ToString & " Reconcile Failed, Trying Next In Chain", 2)
            ' A failed strategy needs NextReconciler set, so every chain has to end in a
            ' reconciler that either succeeds or overrides Reconcile.
            Return Me.NextReconciler.Reconcile(labelRegion, newLabel)
        End If
    End Function


    Public MustOverride Function ExecuteStrategy(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean

    Protected Function LogMsg(ByVal msg As String, Optional ByVal logLevel As Integer = 2) As Boolean
        BLIPLogging.GetInstance.Write(msg, logLevel)
    End Function
End Class
