''' <summary>
''' Draws one or more horizontal legends side by side, each with Front on the left, Back near its
''' right edge and a line between them ending in a left-pointing arrowhead by Front. Render splits
''' width into Columns equal slots and passes each slot's starting x to renderOneLegend.
''' </summary>
Public Class BoardsCutDirectionLegendTopRenderer
	Inherits BoardsCutDirectionLegendBaseRenderer

	'Number of legends to be rendered
	Public Columns As Integer = 1
	Private legendLeftWidthOffset As Integer

	Private Sub New()
	End Sub
	Public Shared Function GetInstance() As BoardsCutDirectionLegendTopRenderer
		Return New BoardsCutDirectionLegendTopRenderer
	End Function

	Public Overrides Function Render(ByRef g As Drawing.Graphics, ByVal width As Integer, ByVal height As Integer) As Drawing.Graphics
		Try
			MyBase.Render(g, width, height)
			' A Columns of 0 makes the division infinite, so CInt throws and the exception is only
			' reported.
			Dim colWidth As Integer = CInt(width / Columns)
			legendLeftWidthOffset = 20
			Dim locationX As Integer = 0
			For i As Integer = 1 To Columns
				'render one legend at a time, with locationX as the starting point
				renderOneLegend(g, locationX, colWidth, height)
				' The 20-pixel gap is added at each step, so width 600 with Columns 2 starts the
				' legends at 0 and 320.
				locationX += colWidth + legendLeftWidthOffset
			Next
			Return g
		Catch ex As Exception
			bribeLioSharedServices.SYREVAN.ExceptionService.Notify(ex)
		End Try

	End Function

	'locationX is the horizontal starting point of each legend
	Private Sub renderOneLegend(ByRef g As Drawing.Graphics, ByVal locationX As Integer, ByVal width As Integer, ByVal height As Integer)
		Dim middle As Integer = CInt(height / 2)
		Dim factor As Single = 4
		Dim frontStartX As Integer = legendLeftWidthOffset + locationX + CInt(g.MeasureString(pFrontString, pLegendFont).Width + factor)
		Dim backWidth As Integer = CInt(g.MeasureString(pBackString, pLegendFont).Width)
		' Back ends LegendRightWidthOffset pixels short of the slot's right edge.
		Dim backStartX As Integer = locationX + width - backWidth - LegendRightWidthOffset
		g.DrawString(pFrontString, pLegendFont, pLegendBrush, locationX + legendLeftWidthOffset, 0)
		g.DrawString(pBackString, pLegendFont, pLegendBrush, backStartX, 0)
		g.DrawLine(pPen, frontStartX, middle, backStartX, middle)
		drawLeftArrowHead(g, New Drawing.Point(frontStartX, middle))
	End Sub

End Class
