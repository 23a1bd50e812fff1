''' <summary>The test view that PresenterProxy.vb's TestMVPUserCtrlPresenter casts its view to.</summary>
Public Class FrmTestMVPUserCtrlGraphics
    Inherits MVPViewBase
    Friend TestMVPUserCtrlGraphics1 As New TestMVPUserCtrlGraphics
End Class
