''' <summary>
''' Paints a custom multi-band column header onto a caller-supplied Graphics surface for an
''' optimizer summary grid. DrawGraphics first fills the whole rectangle light blue with a
''' placeholder caption. It then overlays seven colored bands, laid left to right in units of a
''' fixed column width. Each band is outlined in black, with a group title on its upper half and
''' per-column captions starting at its vertical midpoint. The constructor is private, so instances
''' come only from GetInstance. No state is kept between draws.
''' </summary>
Public Class DataGridOptimizerSummaryHeaderGraphics
    Implements IDataGridColumnHeaderGraphics
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Returns a new object on every call; nothing is cached or shared.
    ''' </summary>
    Public Shared Shadows Function GetInstance() As DataGridOptimizerSummaryHeaderGraphics
        Return New DataGridOptimizerSummaryHeaderGraphics()
    End Function


    ''' <summary>
    ''' Only rect.X, rect.Y and rect.Height are read, so band widths ignore rect.Width. The bands
    ''' always span 16 column units from rect.X, which is 959 pixels with the default width, and any
    ''' clipping outside rect depends on the caller's Graphics.
    ''' </summary>
    Public Sub DrawGraphics(ByRef g As System.Drawing.Graphics, ByRef rect As System.Drawing.Rectangle) Implements IDataGridColumnHeaderGraphics.DrawGraphics
        ' These three objects are disposed at End Using. The placeholder text drawn here sits at
        ' rect's top-left corner, where the first band later paints over it.
        Using headerBrush As New SolidBrush(Color.LightBlue), headerFont As New Font("Arial", 8), headerTextBrush As New SolidBrush(Color.DarkBlue)
            g.FillRectangle(headerBrush, rect)
            g.DrawString("Testing... Testing...", headerFont, headerTextBrush, rect.X, rect.Y)
        End Using

        ' Band offsets are multiples of this unit. With 60 the bands start at 0, 60, 120, 240,
        ' 420, 600 and 780 and are 60, 60, 120, 180, 180, 180 and 179 pixels wide.
        Dim columnWidth As Integer = 60

        Dim fontB As New Font("Arial", 8)
        Dim textBrushB As New SolidBrush(Color.Black)
        Dim penB As New Pen(Color.Black)

        Dim brushWB As New SolidBrush(Color.White)
        Dim rectWB As New Rectangle(rect.X, rect.Y, columnWidth, rect.Height)


        g.FillRectangle(brushWB, rectWB)
        g.DrawRectangle(penB, rectWB)
        g.DrawString("Cutting", fontB, textBrushB, rectWB.X, rectWB.Y)
        ' The second caption line starts at half the band height; for a 40-pixel header it is
        ' drawn 20 pixels below the top.
        g.DrawString("Scenario", fontB, textBrushB, rectWB.X, rectWB.Y + rectWB.Height / 2)

        Dim brushG As New SolidBrush(Color.LightGreen)
        Dim rectG As New Rectangle(rect.X + columnWidth, rect.Y, columnWidth, rect.Height)
        g.FillRectangle(brushG, rectG)
        g.DrawRectangle(penB, rectG)
        g.DrawString("Inventory", fontB, textBrushB, rectG.X, rectG.Y)
        g.DrawString("Pieces", fontB, textBrushB, rectG.X, rectG.Y + rectG.Height / 2)

        Dim brushBrown As New SolidBrush(Color.BurlyWood)
        Dim rectBrown As New Rectangle(rect.X + columnWidth * 2, rect.Y, columnWidth * 2, rect.Height)
        g.FillRectangle(brushBrown, rectBrown)
        g.DrawRectangle(penB, rectBrown)
        ' 3 / 4 * 60 gives a 45-pixel offset, so the group title sits inside the 120-pixel band
        ' rather than at its left edge.
        g.DrawString("Cut", fontB, textBrushB, rectBrown.X + 3 / 4 * columnWidth, rectBrown.Y)
        g.DrawString("Pieces", fontB, textBrushB, rectBrown.X, rectBrown.Y + rectBrown.Height / 2)
        g.DrawString("Length", fontB, textBrushB, rectBrown.X + columnWidth, rectBrown.Y + rectBrown.Height / 2)

        Dim brushP As New SolidBrush(Color.Pink)
        Dim rectP As New Rectangle(rect.X + columnWidth * 4, rect.Y, columnWidth * 3, rect.Height)
        g.FillRectangle(brushP, rectP)
        g.DrawRectangle(penB, rectP)
        g.DrawString("Waste", fontB, textBrushB, rectP.X + columnWidth, rectP.Y)
        g.DrawString("Pieces", fontB, textBrushB, rectP.X, rectP.Y + rectP.Height / 2)
        g.DrawString("Length", fontB, textBrushB, rectP.X + columnWidth, rectP.Y + rectP.Height / 2)
        g.DrawString("Percent", fontB, textBrushB, rectP.X + columnWidth * 2, rectP.Y + rectP.Height / 2)

        Dim brushGr As New SolidBrush(Color.LightGray)
        Dim rectGr As New Rectangle(rect.X + columnWidth * 7, rect.Y, columnWidth * 3, rect.Height)
        g.FillRectangle(brushGr, rectGr)
        g.DrawRectangle(penB, rectGr)
        g.DrawString("Drops", fontB, textBrushB, rectGr.X + columnWidth, rectGr.Y)
        g.DrawString("Pieces", fontB, textBrushB, rectGr.X, rectGr.Y + rectGr.Height / 2)
        g.DrawString("Length", fontB, textBrushB, rectGr.X + columnWidth, rectGr.Y + rectGr.Height / 2)
        g.DrawString("Percent", fontB, textBrushB, rectGr.X + columnWidth * 2, rectGr.Y + rectGr.Height / 2)

        Dim brushBl As New SolidBrush(Color.LightBlue)
        Dim rectBl As New Rectangle(rect.X + columnWidth * 10, rect.Y, columnWidth * 3, rect.Height)
        g.FillRectangle(brushBl, rectBl)
        g.DrawRectangle(penB, rectBl)
        ' 2 / 3 * 60 gives a 40-pixel indent for the longer group title in this 180-pixel band.
        g.DrawString("Blocking Panels", fontB, textBrushB, rectBl.X + 2 / 3 * columnWidth, rectBl.Y)
        g.DrawString("Pieces", fontB, textBrushB, rectBl.X, rectBl.Y + rectBl.Height / 2)
        g.DrawString("Length", fontB, textBrushB, rectBl.X + columnWidth, rectBl.Y + rectBl.Height / 2)
        g.DrawString("Percent", fontB, textBrushB, rectBl.X + columnWidth * 2, rectBl.Y + rectBl.Height / 2)


        Dim brushO As New SolidBrush(Color.Orange)
        ' This band is one pixel narrower than the other three-unit bands, so its right edge lands
        ' at rect.X + 959.
        Dim rectO As New Rectangle(rect.X + columnWidth * 13, rect.Y, columnWidth * 3 - 1, rect.Height)
        g.FillRectangle(brushO, rectO)
        g.DrawRectangle(penB, rectO)
        g.DrawString("Prepulls", fontB, textBrushB, rectO.X + 3 / 4 * columnWidth, rectO.Y)
        g.DrawString("Pieces", fontB, textBrushB, rectO.X, rectO.Y + rectO.Height / 2)
        g.DrawString("Length", fontB, textBrushB, rectO.X + columnWidth, rectO.Y + rectO.Height / 2)
        g.DrawString("Percent", fontB, textBrushB, rectO.X + columnWidth * 2, rectO.Y + rectO.Height / 2)

        ' These locals are disposed only here, after every band is drawn, because the shared font,
        ' text brush and pen are used by all seven bands above.
        fontB.Dispose()
        textBrushB.Dispose()
        penB.Dispose()
        brushWB.Dispose()
        brushG.Dispose()
        brushBrown.Dispose()
        brushP.Dispose()
        brushGr.Dispose()
        brushBl.Dispose()
        brushO.Dispose()
    End Sub

End Class
