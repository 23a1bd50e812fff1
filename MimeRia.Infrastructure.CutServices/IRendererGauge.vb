' Gauge renderer that tests whether a point lies inside the gauge and returns a measurement either
' from its rendered object or at a given point.
Imports System.Drawing
Public Interface IRendererGauge
    Inherits IRenderer


    Function InsideGauge(ByVal point As Point) As Boolean
    Function MeasurementFromObjectToRender() As Double

    Function MeasurementToPoint(ByVal point As Point) As Double

End Interface
