''' <summary>
''' Draws the right legend: a vertical line down the middle, from pLineMargin at the top to where
''' the Last label starts at the bottom-left, ending in a downward arrowhead.
''' </summary>
Public Class BoardsCutDirectionLegendRightRenderer
	Inherits BoardsCutDirectionLegendBaseRenderer

	Private Sub New()
	End Sub
	Public Shared Function GetInstance() As BoardsCutDirectionLegendRightRenderer
		Return New BoardsCutDirectionLegendRightRenderer
	End Function

	Public Overrides Function Render(ByRef g As Drawing.Graphics, ByVal width As Integer, ByVal height As Integer) As Drawing.Graphics
		Try
			MyBase.Render(g, width, height)

			Dim middle As Integer = CInt(width / 2)
			Dim lastOffset As Integer = CInt(g.MeasureString(pLastString, pLegendFont).Height)
			' The label's y uses pGSize.Height while the line uses height; with both at 100 and a
			' 13-pixel label, the text and the arrow tip meet at 87.
			g.DrawString(pLastString, pLegendFont, pLegendBrush, 0, pGSize.Height - lastOffset)
			g.DrawLine(pPen, middle, pLineMargin, CInt(width / 2), height - lastOffset)
			drawDownArrowHead(g, New Drawing.Point(middle, height - lastOffset))
			Return g
		Catch ex As Exception
			bribeLioSharedServices.SYREVAN.ExceptionService.Notify(ex)
		End Try
	End Function
End Class
