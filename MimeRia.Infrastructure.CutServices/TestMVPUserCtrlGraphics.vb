Partial Public Class TestMVPUserCtrlGraphics
    Inherits MVPUserCtrlGraphics

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The red line is drawn before the base paint, which may draw over it.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.DrawLine(Pens.Red, 1, 1, 150, 150)

        MyBase.OnPaint(e)
    End Sub

End Class
