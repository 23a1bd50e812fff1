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

    ''' <summary>
    ''' Closes the view on its own thread, from whatever thread calls. A modal view ends its ShowDialog through
    ''' DialogResult, as Close does for one: under a window manager Mono ignores a Close that comes while another
    ''' modal window is still the active one, as it is right after this view is shown.
    ''' </summary>
    Private Sub CloseView() Implements IMVPView.Close
        If Me.InvokeRequired Then
            Me.BeginInvoke(New MethodInvoker(AddressOf CloseView))
        ElseIf Me.Modal Then
            Me.DialogResult = DialogResult.Cancel
        Else
            MyBase.Close()
        End If
    End Sub
End Class
