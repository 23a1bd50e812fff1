''' <summary>
''' Base of the renderers: holds what to draw, the width-to-height ratio and the size of the
''' surface being drawn; pRendering guards against a render starting inside another.
''' </summary>
Public MustInherit Class RendererBase
    Implements IRenderer

    Protected pRendering As Boolean
    Protected pObjectToRender As Object
    Protected pWidthToHeightRatio As Double = 1
    Protected pGSize As Size

    Public Overridable Property ObjectToRender() As Object Implements IRenderer.ObjectToRender
        Get
            Return pObjectToRender
        End Get
        Set(ByVal value As Object)
            pObjectToRender = value
        End Set
    End Property

    Public Overridable Property WidthToHeightRatio() As Double Implements IRenderer.WidthToHeightRatio
        Get
            Return pWidthToHeightRatio
        End Get
        Set(ByVal value As Double)
            pWidthToHeightRatio = value
        End Set
    End Property

    ''' <summary>
    ''' Records the surface size; the renderers draw after calling this.
    ''' </summary>
    Public Overridable Function Render(ByRef g As Graphics, ByVal width As Integer, ByVal height As Integer) As Graphics Implements IRenderer.Render
        pGSize = New Size(width, height)
        Return g
    End Function
End Class
