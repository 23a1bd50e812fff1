''' <summary>
''' Minimal presenter contract with ShowDialog, Show and Close, the same three methods IMVPView
''' declares.
''' </summary>
Public Interface IMVPPresenter

    Sub ShowDialog()
    Sub Show()
    Sub Close()
End Interface
