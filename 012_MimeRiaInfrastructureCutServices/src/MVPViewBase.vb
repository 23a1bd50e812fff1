''' <summary>
''' Base form of the views. A view names its presenter in DefaultPresenter; initDefaultPresenter
''' attaches this view to it.
''' </summary>
Public Class MVPViewBase
    Inherits Form
    Implements IMVPView

    Protected pDefaultPresenter As IMVPPresenter

    Public Overridable Function DefaultPresenter() As IMVPPresenter Implements IMVPView.DefaultPresenter
        Return pDefaultPresenter
    End Function

    Protected Function initDefaultPresenter(ByVal presenter As MVPPresenterBase) As IMVPPresenter
        If pDefaultPresenter Is Nothing Then
            presenter.IMVPView = Me
            pDefaultPresenter = presenter
        End If
        Return pDefaultPresenter
    End Function

    Private Sub ShowDialogView() Implements IMVPView.ShowDialog
        MyBase.ShowDialog()
    End Sub

    Public Overridable Overloads Sub Show() Implements IMVPView.Show
        MyBase.Show()
    End Sub

    Private Sub CloseView() Implements IMVPView.Close
        MyBase.Close()
    End Sub
End Class
