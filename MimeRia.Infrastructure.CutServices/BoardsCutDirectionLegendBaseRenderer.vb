' Common base for the cut-direction legend renderers, holding the shared dark blue brush, 1-pixel
' pen, font, label texts and spacing; Render runs the base renderer and then clears to light gray,
' so subclasses call it before they draw.
Partial Public MustInherit Class BoardsCutDirectionLegendBaseRenderer
	Inherits MimeRia.Infrastructure.CutServices.RendererBase
	Public Const LegendRightWidthOffset As Integer = 40
	Protected pColor As Color = Drawing.Color.DarkBlue
	Protected pLegendFont As Font = New Font("Arial", 8)
	''' <summary>
	''' Built from pColor at construction, so reassigning pColor later does not recolour the brush
	''' or the pen.
	''' </summary>
	Protected pLegendBrush As SolidBrush = New SolidBrush(pColor)
	Protected pPen As Drawing.Pen = New Drawing.Pen(pColor, 1)

	Protected Const pFrontString As String = "Front"
	Protected Const pBackString As String = "Back"
	Protected Const pFirstString As String = "First"
	Protected Const pLastString As String = "Last"

	Protected Const pLineMargin As Integer = 4
	Protected Const pArrowSize As Integer = 5
	Protected pArrowHeadPoints(2) As Drawing.Point

	Protected Sub New()
	End Sub

	Public Overrides Function Render(ByRef g As Drawing.Graphics, ByVal width As Integer, ByVal height As Integer) As Drawing.Graphics
		Try
			MyBase.Render(g, width, height)
			g.Clear(System.Drawing.Color.LightGray)
			Return g
		Catch ex As Exception
			bribeLioSharedServices.SYREVAN.ExceptionService.Notify(ex)
		End Try

	End Function
End Class
