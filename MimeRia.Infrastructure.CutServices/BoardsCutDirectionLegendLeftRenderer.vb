''' <summary>
''' Draws the left legend: First at the top-left and a vertical line down the middle, from just
''' under that label to pLineMargin above the bottom, ending in a downward arrowhead.
''' </summary>
Public Class BoardsCutDirectionLegendLeftRenderer
	Inherits BoardsCutDirectionLegendBaseRenderer

	Private Sub New()
	End Sub
	Public Shared Function GetInstance() As BoardsCutDirectionLegendLeftRenderer
		Return New BoardsCutDirectionLegendLeftRenderer
	End Function

	Public Overrides Function Render(ByRef g As Drawing.Graphics, ByVal width As Integer, ByVal height As Integer) As Drawing.Graphics
		Try
			MyBase.Render(g, width, height)

			' CInt rounds halves to even, so width 31 gives 16 and width 29 gives 14.
			Dim middle As Integer = CInt(width / 2)
			g.DrawString(pFirstString, pLegendFont, pLegendBrush, 0, 0)
			g.DrawLine(pPen, middle, CInt(g.MeasureString(pFirstString, pLegendFont).Height), middle, height - pLineMargin)
			drawDownArrowHead(g, New Drawing.Point(middle, height - pLineMargin))
			Return g
		Catch ex As Exception
			bribeLioSharedServices.SYREVAN.ExceptionService.Notify(ex)
		End Try

	End Function
End Class
