''' <summary>
''' Reconcile tests a new label against a label region and returns a Boolean, and NextReconciler
''' holds another reconciler of the same type, so reconcilers can be linked.
''' </summary>
Public Interface ICollisionReconciler

    Function Reconcile(ByRef labelRegion As LabelRegion, _
                      ByRef newLabel As ILabel) As Boolean

    Property NextReconciler() As ICollisionReconciler
End Interface
