' Renders into a Graphics passed ByRef at a given width and height and returns a Graphics.
' ObjectToRender and WidthToHeightRatio are both settable.
Imports System.Drawing
Public Interface IRenderer

    Property WidthToHeightRatio() As Double
    Property ObjectToRender() As Object

    Function Render(ByRef g As Graphics, ByVal width As Integer, ByVal height As Integer) As Graphics
End Interface
