''' <summary>
''' Presenter for a user control, holding that control and an untyped data model. IMVPUserCtrl
''' refers back to this type, so each can reference the other.
''' </summary>
Public Interface IMVPUserCtrlPresenter

    Property IMVPUserCtrl() As IMVPUserCtrl
    Property DataModel() As Object
End Interface
