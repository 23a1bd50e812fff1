''' <summary>
''' Control that paints itself through its renderer.
''' </summary>
Public Class MVPUserCtrlGraphics
    Inherits UserControl
    Implements IMVPUserCtrlGraphics

    Protected pIRenderer As IRenderer
    Protected pIMVPUserCtrlPresenter As IMVPUserCtrlPresenter

    Public Sub New()
        ' Painting only in WM_PAINT into a double buffer avoids flicker from a separate background
        ' erase. ResizeRedraw repaints the whole control on each resize, so the renderer redraws
        ' at the new Width and Height.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property IRenderer() As IRenderer Implements IMVPUserCtrlGraphics.IRenderer
        Get
            Return pIRenderer
        End Get
        Set(ByVal value As IRenderer)
            pIRenderer = value
            ' A new renderer takes effect at the next paint that Invalidate queues.
            Me.Invalidate()
        End Set
    End Property

    Public Property IMVPUserCtrlPresenter() As IMVPUserCtrlPresenter
        Get
            Return pIMVPUserCtrlPresenter
        End Get
        Set(ByVal value As IMVPUserCtrlPresenter)
            pIMVPUserCtrlPresenter = value
        End Set
    End Property

    Public Sub Render() Implements IMVPUserCtrlGraphics.Render
        ' Render only marks the control dirty. The drawing happens later in OnPaint, on the
        ' control's own thread.
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Painting is skipped without a renderer or when either dimension is zero, so a renderer
        ' is never called with an empty size.
        If pIRenderer IsNot Nothing AndAlso Me.Width > 0 AndAlso Me.Height > 0 Then
            Dim g As Graphics = e.Graphics
            pIRenderer.Render(g, Me.Width, Me.Height)
        End If
    End Sub
End Class
