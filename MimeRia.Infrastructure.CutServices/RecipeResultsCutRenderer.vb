Imports System.Drawing
Imports System.Text

''' <summary>
''' Draws each RecipeResults as one horizontal bar. All bars share one mm-to-pixel scale so
''' their lengths can be compared. Bars fill the height first, then wrap into further columns
''' ("strips").
''' </summary>
Public Class RecipeResultsCutRenderer : Inherits RecipeResultsRendererBase

    Private Sub New()
        MyBase.New()
    End Sub

    Public Shared Function GetInstance() As RecipeResultsCutRenderer
        Return New RecipeResultsCutRenderer()
    End Function

    Public Overrides Function Render(ByRef g As Graphics, ByVal width As Integer, ByVal height As Integer) As Graphics

        ' Re-entry guard. A call made while a render is in progress returns g without clearing
        ' or drawing.
        If Not pRendering Then
            pRendering = True

            'clear the graphics object
            g.Clear(Color.LightGray)
            ' Nothing when the object to render is not one of the accepted shapes. The surface
            ' is then left cleared to LightGray.
            Dim rrst As Collection = decodeRRfromObjectToRender()
            If rrst Is Nothing Then
                pRendering = False
                Return g
            End If


            'find the longest length
            Dim maxLen As Double = DEFAULT_INV_LENGTH_MM
            For Each rr As RecipeResults In rrst
                If rr.ProdLen > maxLen Then
                    maxLen = rr.ProdLen
                End If
                If rr.ComboLen > maxLen Then
                    maxLen = rr.ComboLen
                End If
            Next

            Dim ibrush As New SolidBrush(Color.BurlyWood)
            Dim elrotixBrush As New SolidBrush(Color.Gray)
            Dim npBrush As New SolidBrush(Color.LightBlue)
            Dim cpBrush As New SolidBrush(Color.Red)
            Dim notOptBrush As New SolidBrush(Color.Yellow)

            'now calculate the number of bars per rank
            Dim numBars As Integer = rrst.Count 'we don't show combo information
            'calculate the number of strips. The number of strip is (numBars * 10) div by Height. But we need to make sure its at least 1
            Dim stripHeight As Integer = 10 'this is "normal" strip height
            Dim totalStripHeight As Integer = numBars * stripHeight 'this is the total height of the allbars if all are painted at the "normal" stripHeight
            ' Example: 60 bars * 10 px = 600 px against height 250 gives Ceiling(2.4) = 3
            ' strips. Then barWidth = width / 3 and there are 20 bars per strip.
            Dim numStrips As Integer = Math.Max(CInt(Math.Ceiling(totalStripHeight / Math.Max(height, 1))), 1)
            Dim barWidth As Integer = CInt(width / numStrips)
            'do the math to adjust for barWidth 
            Dim numBarsPerStrip As Integer = Math.Max(CInt(Math.Ceiling(numBars / numStrips)), 1)
            ' Pixels per mm, leaving a quiet zone on both sides. Example: barWidth 400,
            ' pQuietZoneX 10, maxLen 4000 gives 380 / 4000 = 0.095 px/mm.
            Dim scalingFactor As Double = (barWidth - (pQuietZoneX * 2)) / maxLen

            ' Example: height 250 with 20 bars per strip gives 249 / 20 = 12.45, floored to 12
            ' px. The cap below keeps sparse layouts at no more than 25 px per bar.
            Dim adjBarHeight As Double = (height - 1) / numBarsPerStrip
            Dim adjBarHeightInt As Integer = Math.Floor(adjBarHeight)
            If adjBarHeightInt > 25 Then
                adjBarHeightInt = 25
            End If

            Dim ritem As RecipeResults
            Dim ractualBarCount As Integer = 0
            For Each ritem In rrst

                Dim barBrush As Brush
                Dim ay, ix As Integer
                Dim dx As Double = 0

                ' The row comes from the remainder and the column from the quotient. Bar 23
                ' with 20 per strip lands in column 1, row 3.
                Dim sy As Integer = (ractualBarCount Mod numBarsPerStrip) * adjBarHeightInt
                'take care of screen break.ie. if the y location of the next bar is greater than height, do NOTHING
                Dim sy2 As Integer = sy + adjBarHeightInt
                If sy2 > height Then
                End If

                Dim sx As Integer = CInt((barWidth * Math.Floor(ractualBarCount / numBarsPerStrip)) + pQuietZoneX)
                ' A zero ProdLen falls back to ComboLen for the outer bar length. The clamp
                ' below stops a negative length from giving a negative width.
                If ritem.ProdLen > 0 Then
                    ix = sx + (ritem.ProdLen * scalingFactor)
                Else
                    ix = sx + (ritem.ComboLen * scalingFactor)
                End If
                If ix < sx Then ix = sx

                Dim barPaintedIndex As Integer = 0

                Dim ax As Integer = sx
                ' ay is the left edge of the next segment and ax is where its label starts.
                ' Both begin at the bar's own start.
                ay = ax
                Dim lengths_() As Double
                Dim iix As Integer
                Dim actualFeetLengths As String
                For i As Integer = 0 To ritem.GetLengths().Length - 1
                    Dim cLength As Double
                    lengths_ = ritem.GetLengths
                    cLength = lengths_(i)
                    actualFeetLengths = BlockingPanelOptionUtil.GetActualFeetLength(cLength)

                    ' Elrotix bars grey out only the segment at the drop index. Otherwise,
                    ' segments before GetStartProdIx are blocking panels, and unoptimised bars
                    ' are yellow.
                    If (ritem.Elrotix) Then
                        Dim dropIndex As Integer = GetDropIndex(ritem)
                        If i = dropIndex Then
                            'final drop
                            barBrush = elrotixBrush
                            actualFeetLengths = BlockingPanelOptionUtil.GetElrotixPlotLabel(cLength)

                        Else
                            barBrush = ibrush
                        End If
                    ElseIf barPaintedIndex < ritem.GetStartProdIx() Then
                        barBrush = npBrush
                        actualFeetLengths = BlockingPanelOptionUtil.GetBlockingPanelLabel()
                    ElseIf Not ritem.Optimized Then
                        barBrush = notOptBrush
                    Else
                        barBrush = ibrush
                    End If

                    ' The running offset is kept as a Double and rounded from sx each time.
                    ' This stops per-segment rounding from drifting the later segments.
                    dx += (cLength * scalingFactor)
                    iix = sx + CInt(dx)
                    ' Each segment ends at iix, where a separator line is drawn. The next
                    ' segment starts one pixel later.
                    g.FillRectangle(barBrush, ay, sy, iix - ay, sy2 - sy)
                    g.DrawLine(pInvPen, iix, sy, iix, sy2)
                    Try
                        If (ritem.Optimized) Then
                            g.DrawString(actualFeetLengths, pInvFont, pFontBrush, ax, sy)
                        Else
                            Dim tmp2 As String = actualFeetLengths + "   not opt!"
                            g.DrawString(tmp2, pInvFont, pFontBrush, ax, sy)
                        End If
                    Catch ex As Exception
                        'just ignore this for some reasons the graphic component get confuse when a zoom factor >100%
                    End Try

                    ay = iix + 1
                    ax = ay

                    barPaintedIndex += 1
                Next
                ' The red fill covers what is left between the last segment and the bar end
                ' ix.
                g.FillRectangle(cpBrush, ay, sy, (ix - ay), sy2 - sy)

                'draw an outline rectangle
                g.DrawRectangle(pInvPen, sx, sy, (ix - sx), sy2 - sy)

                ' ProdLen is converted from mm to feet and shown as a whole number. It is
                ' drawn inside the left quiet zone at the strip's top edge.
                If (ritem.ProdLen > 0) Then
                    Dim sb As New System.Text.StringBuilder()
                    sb.Append(bribeLioSharedServices.UOM.UnitConversion.GetInstance.Convert(ritem.ProdLen, bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString, bribeLioSharedServices.UOM.UOM.feet.Description.ToString).ToString("#"))
                    sb.Append("'")
                    g.DrawString(sb.ToString, pInvFont, pFontBrush, sx - pQuietZoneX, sy)
                End If

                ractualBarCount += 1
            Next

            ibrush.Dispose()
            elrotixBrush.Dispose()
            npBrush.Dispose()
            cpBrush.Dispose()
            notOptBrush.Dispose()

        End If
        pRendering = False
        Return g
    End Function

    ''' <summary>
    ''' Returns the position of the largest product index, keeping the first one on ties.
    ''' Returns -1 for an empty array, so no segment is drawn as elrotix.
    ''' </summary>
    Private Function GetDropIndex(ByVal rs As RecipeResults) As Integer
        Dim rtnIx As Integer = -1
        Dim dx As Integer = -1
        Dim prodIX() As Integer = rs.GetProdIx
        For i As Integer = 0 To prodIX.Length - 1
            If (dx < prodIX(i)) Then
                dx = prodIX(i)
                rtnIx = i
            End If
        Next
        Return rtnIx
    End Function

    ''' <summary>
    ''' Accepts a Collection, or an ArrayList or Object() whose first item is a Collection.
    ''' Types are compared exactly, so a subclass of Collection yields Nothing.
    ''' </summary>
    Protected Function decodeRRfromObjectToRender() As Collection
        If (Not (pObjectToRender Is Nothing)) Then
            If (pObjectToRender.GetType() Is GetType(Collection)) Then
                Return CType(pObjectToRender, Collection)
            ElseIf (pObjectToRender.GetType() Is GetType(ArrayList)) Then
                Dim tmp As ArrayList = CType(pObjectToRender, ArrayList)
                If ((Not (tmp.Item(0) Is Nothing)) AndAlso (tmp.Item(0).GetType() Is GetType(Collection))) Then
                    Return CType(tmp.Item(0), Collection)
                End If
            ElseIf (pObjectToRender.GetType() Is GetType(Object())) Then
                Dim tmp() As Object = CType(pObjectToRender, Object())
                If ((Not (tmp(0) Is Nothing)) AndAlso (tmp(0).GetType() Is GetType(Collection))) Then
                    Return CType(tmp(0), Collection)
                End If
            End If
        End If
        Return Nothing
    End Function

End Class
