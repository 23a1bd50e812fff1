''' <summary>
''' Graphics user control with a settable IRenderer and a parameterless Render call.
''' </summary>
Public Interface IMVPUserCtrlGraphics


    Property IRenderer() As IRenderer
    Sub Render()

End Interface
