''' <summary>
''' User-control view that raises load, update and save events, holds a settable presenter, and
''' offers a factory for a default presenter.
''' </summary>
Public Interface IMVPUserCtrl
    Event LoadViewFromModel()
    Event ViewUpdated()
    Event SaveToModel()

    Property IMVPUserCtrlPresenter() As IMVPUserCtrlPresenter


    Function DefaultUserCtrlPresenter() As IMVPUserCtrlPresenter

End Interface
