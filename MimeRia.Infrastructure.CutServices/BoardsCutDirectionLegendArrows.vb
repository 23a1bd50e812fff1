''' <summary>
''' The arrow heads that end the legend lines, filled in the legend colour.
''' </summary>
Partial Public MustInherit Class BoardsCutDirectionLegendBaseRenderer

    ''' <summary>
    ''' An arrow head pointing down with its tip at tip.
    ''' </summary>
    Protected Sub drawDownArrowHead(ByVal g As Graphics, ByVal tip As Point)
        pArrowHeadPoints(0) = New Point(tip.X - pArrowSize, tip.Y - pArrowSize)
        pArrowHeadPoints(1) = tip
        pArrowHeadPoints(2) = New Point(tip.X + pArrowSize, tip.Y - pArrowSize)
        g.FillPolygon(pLegendBrush, pArrowHeadPoints)
    End Sub

    ''' <summary>
    ''' An arrow head pointing left with its tip at tip.
    ''' </summary>
    Protected Sub drawLeftArrowHead(ByVal g As Graphics, ByVal tip As Point)
        pArrowHeadPoints(0) = New Point(tip.X + pArrowSize, tip.Y - pArrowSize)
        pArrowHeadPoints(1) = tip
        pArrowHeadPoints(2) = New Point(tip.X + pArrowSize, tip.Y + pArrowSize)
        g.FillPolygon(pLegendBrush, pArrowHeadPoints)
    End Sub
End Class
