''' <summary>
''' Base of the presenters. Setting IMVPView runs init, where a presenter hooks the view's
''' events; setting DataModel fills the view from it.
''' </summary>
Public MustInherit Class MVPPresenterBase
    Implements IMVPPresenter

    Protected pIMVPView As IMVPView
    Protected pDataModel As Object

    Protected Sub New()
    End Sub

    Public Property IMVPView() As IMVPView
        Get
            Return pIMVPView
        End Get
        Set(ByVal value As IMVPView)
            pIMVPView = value
            ' init runs after the field is assigned, so an override can use pIMVPView. It runs
            ' again on every assignment.
            init()
        End Set
    End Property

    Public Property DataModel() As Object
        Get
            Return pDataModel
        End Get
        Set(ByVal value As Object)
            pDataModel = value
            ' The field is stored before loadViewFromModel, so the override reads the new model.
            loadViewFromModel()
        End Set
    End Property

    Protected Overridable Sub init()
    End Sub

    Protected MustOverride Sub loadViewFromModel()
    Protected MustOverride Sub saveToModel()
    Protected MustOverride Sub viewUpdated()

    Public Overridable Sub ShowDialog() Implements IMVPPresenter.ShowDialog
        ' Show, ShowDialog and Close all forward to the attached view, so IMVPView must be set
        ' first.
        pIMVPView.ShowDialog()
    End Sub

    Public Overridable Sub Show() Implements IMVPPresenter.Show
        pIMVPView.Show()
    End Sub

    Public Overridable Sub Close() Implements IMVPPresenter.Close
        pIMVPView.Close()
    End Sub
End Class
