Imports System.Text.StringBuilder
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

''' <summary>
''' Draws a seven-row summary onto a supplied Graphics surface. Each row has a title, a foot-inch
''' length and, for some rows, a percentage of inventory length, next to a horizontal bar scaled so
''' that the inventory length fills the free width. Compared with the base renderer, it adds
''' separate rows for drops used and drops created, plus a row for their net change.
''' </summary>
Public Class RecipeResultsStatsManipulationRenderer
    Inherits RecipeResultsStatsRenderer

    Private Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Shadows the base factory so that calling it through this class yields this subtype; each
    ''' call builds a new, separate instance.
    ''' </summary>
    Public Shared Shadows Function GetInstance() As RecipeResultsStatsManipulationRenderer
        Return New RecipeResultsStatsManipulationRenderer()
    End Function

    ''' <summary>
    ''' Draws into g and returns the same g. Nothing is drawn while the inherited pRendering flag is
    ''' already set; otherwise the surface is cleared and either the chart or the placeholder is
    ''' drawn.
    ''' </summary>
    Public Overrides Function Render(ByRef g As System.Drawing.Graphics, _
                          ByVal width As Integer, ByVal height As Integer) As System.Drawing.Graphics
        ' The flag is set here and cleared at the end on every path, so a call that arrives while
        ' it is set draws nothing but still clears it.
        If Not pRendering Then
            pRendering = True
            ' Clearing first means the placeholder or chart never overlaps an earlier drawing on
            ' the same surface.
            g.Clear(System.Drawing.Color.WhiteSmoke)
            ' The type test is exact, so an object of a class derived from
            ' RecipeResultsStatsCollection takes the placeholder branch, as does Nothing.
            If Not pObjectToRender Is Nothing AndAlso pObjectToRender.GetType() Is GetType(RecipeResultsStatsCollection) Then
                'check if zero length
                Dim myResultsCollection As RecipeResultsStatsCollection = pObjectToRender
                Dim myResults As RecipeResultsStats = myResultsCollection.Stats

                ' Inventory length is the divisor for the bar scale and for every percentage
                ' below, so a zero or negative length gets the placeholder instead of a division
                ' by zero.
                If myResults.InvLength > 0 Then
                    'divide width into the actual inventory length. then alter width to cut
                    '(also include offset being used on left and right of graph to show its the cut width)
                    Dim xOffSet As Integer = 5
                    Dim xCutLineTitles As Integer = xOffSet
                    Dim xCutLinesChange As Integer = xCutLineTitles + 70
                    Dim xCutLinesValues As Integer = xCutLinesChange + 50
                    Dim xCutLinesPercentage As Integer = xCutLinesValues + 50
                    ' Column starts with xOffSet 5: titles at 5, the Increase/Decrease word at 75,
                    ' values at 125, percentages at 175, bars from 210. When the surface is
                    ' narrower than 210 pixels, the next line moves the bars back to x = 5, where
                    ' they share space with the text.
                    Dim xCutGraph As Integer = xCutLinesPercentage + 35
                    'sanity check
                    If xCutGraph > width Then xCutGraph = xOffSet

                    ' Pixels per length unit, keeping a right margin of xOffSet. Example: width
                    ' 410 and InvLength 20000 give ratio (410 - 210 - 5) / 20000 = 0.00975, so the
                    ' inventory bar is 195 pixels wide and an offcut length of 4000 gives 39.
                    Dim ratio As Double = (width - xCutGraph - xOffSet) / (myResults.InvLength)
                    ' Each Double-to-Integer assignment rounds to the nearest whole pixel, halves
                    ' to even, so short lengths can give bars of zero width.
                    Dim BoardsUsed As Integer = myResults.InvLength * ratio
                    Dim DropsUsed As Integer = myResults.OffcutUsedLength * ratio
                    Dim DropsCreated As Integer = myResults.OffcutLength * ratio
                    Dim BpLen As Integer = myResults.BpLength * ratio
                    Dim WasteLen As Integer = myResults.WasteLength * ratio
                    Dim PrepullLen As Integer = myResults.PrepullLength * ratio

                    ' Row height is the surface height split into seven equal rows and rounded to
                    ' an Integer. With height 100 it is 14, so rows start at 0, 14 … 84 and a
                    ' 2-pixel strip at the bottom stays empty.
                    Dim cutY As Integer = height / 7
                    Dim font As New System.Drawing.Font("Arial", 8)
                    Dim outl As New System.Drawing.Pen(Drawing.Color.Black, 1)
                    Dim myColor As New System.Drawing.SolidBrush(Drawing.Color.Black)
                    Dim myColorG As New System.Drawing.SolidBrush(Drawing.Color.Green)
                    Dim myColorR As New System.Drawing.SolidBrush(Drawing.Color.Red)
                    Dim myColorBoards As New System.Drawing.SolidBrush(Drawing.Color.LightGreen)
                    Dim myColorCreatedDrops As New System.Drawing.SolidBrush(Drawing.Color.Gray)
                    Dim myColorUsedDrops As New System.Drawing.SolidBrush(Drawing.Color.Gray)
                    Dim myColorInvDrops As New System.Drawing.SolidBrush(Drawing.Color.Gray)
                    Dim myColorBPs As New System.Drawing.SolidBrush(Drawing.Color.LightBlue)
                    Dim myColorWaste As New System.Drawing.SolidBrush(Drawing.Color.Red)
                    ' The seven bars below start at xCutGraph in rows 0 to 6, except row 3. It
                    ' spans from the shorter to the longer of the drops-used and drops-created
                    ' bars, so its width is their difference; with DropsUsed 39 and DropsCreated
                    ' 50 it covers x = 249 to 260.
                    Dim myColorPrepulls As New System.Drawing.SolidBrush(Drawing.Color.Orange)
                    ''draw inv board line
                    g.FillRectangle(myColorBoards, xCutGraph, cutY * 0, BoardsUsed, cutY)
                    'draw offcut used board line
                    g.FillRectangle(myColorUsedDrops, xCutGraph, cutY * 1, DropsUsed, cutY)
                    'draw offcut board line
                    g.FillRectangle(myColorCreatedDrops, xCutGraph, cutY * 2, DropsCreated, cutY)
                    'draw inv offcut board line
                    g.FillRectangle(myColorInvDrops, xCutGraph + Math.Min(DropsUsed, DropsCreated), cutY * 3, Math.Max(DropsUsed, DropsCreated) - Math.Min(DropsUsed, DropsCreated), cutY)
                    'draw BP cut line
                    g.FillRectangle(myColorBPs, xCutGraph, cutY * 4, BpLen, cutY)
                    'draw waste cut line
                    g.FillRectangle(myColorWaste, xCutGraph, cutY * 5, WasteLen, cutY)
                    'draw prepull cut line
                    g.FillRectangle(myColorPrepulls, xCutGraph, cutY * 6, PrepullLen, cutY)

                    ' Every length shown as text goes through converter from the millimeter unit
                    ' to the inch unit and then through formatter as feet and inches, so the code
                    ' treats the stats as millimeter values.
                    Dim converter As UnitConversion = UnitConversion.GetInstance()
                    Dim formatter As StringDimenConvert = StringDimenConvert.GetInstance()
                    Dim sb As New System.Text.StringBuilder()

                    'write boards used length
                    sb.Append("Boards Used:")
                    ' One StringBuilder is reused for every label. Each block empties it with
                    ' Remove(0, Length) before appending; skipping that would join the new text
                    ' onto the previous label.
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 0)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.InvLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 0)

                    'write drops used length
                    sb.Remove(0, sb.Length)
                    sb.Append("    Drops Used:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 1)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.OffcutUsedLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 1)

                    'write offcut length
                    sb.Remove(0, sb.Length)
                    sb.Append("    Drops Created:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 2)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.OffcutLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 2)

                    'percents
                    sb.Remove(0, sb.Length)
                    ' Drops created as a percentage of inventory length, with one decimal: 4000 of
                    ' 20000 gives "20.0%". The drops-used and drops-inventory rows show no
                    ' percentage.
                    sb.Append(Format(ScenarioDropLengthPercentage(myResults.InvLength, _
                                                          myResults.OffcutLength), "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 2)

                    'write offcut created/destroyed length
                    sb.Remove(0, sb.Length)
                    sb.Append("    Drops Inv:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 3)
                    sb.Remove(0, sb.Length)
                    ' The sign of NetOffcutLength picks the word and its colour: below zero draws
                    ' "Decrease" in green, above zero "Increase" in red, and exactly zero "None"
                    ' in black. The word sits in the change column, left of the value.
                    If myResults.NetOffcutLength < 0 Then
                        sb.Append("Decrease")
                        g.DrawString(sb.ToString, font, myColorG, xCutLinesChange, cutY * 3)
                    ElseIf myResults.NetOffcutLength > 0 Then
                        sb.Append("Increase")
                        g.DrawString(sb.ToString, font, myColorR, xCutLinesChange, cutY * 3)
                    Else
                        sb.Append("None")
                        g.DrawString(sb.ToString, font, myColor, xCutLinesChange, cutY * 3)
                    End If
                    sb.Remove(0, sb.Length)
                    ' Only the magnitude is shown because the word already gives the direction; a
                    ' net of -1500 is written the same as 1500.
                    sb.Append(formatter.FormatInchesToFootInch( _
                                 converter.Convert(Math.Abs(myResults.NetOffcutLength), _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 3)

                    'write bp length
                    sb.Remove(0, sb.Length)
                    sb.Append("Blocking Panel Length:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 4)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.BpLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 4)
                    'percent
                    sb.Remove(0, sb.Length)
                    ' Same formula as the shared percentage helpers, written inline; InvLength is
                    ' above zero on this path, so the division is defined.
                    sb.Append(Format(100 * myResults.BpLength / myResults.InvLength, "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 4)

                    'write waste length
                    sb.Remove(0, sb.Length)
                    sb.Append("Waste Length:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 5)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.WasteLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 5)
                    'percent
                    sb.Remove(0, sb.Length)
                    sb.Append(Format(ScenarioWasteLengthPercentage(myResults.InvLength, _
                                                           myResults.WasteLength), "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 5)

                    'write prepull length
                    sb.Remove(0, sb.Length)
                    sb.Append("Prepull Length:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 6)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.PrepullLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 6)
                    'percent
                    sb.Remove(0, sb.Length)
                    sb.Append(Format(100 * myResults.PrepullLength / myResults.InvLength, "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 6)
                    ' The drawing objects created above are released here. They exist only on the
                    ' chart path, so the placeholder paths create none of them.
                    font.Dispose() : outl.Dispose() : myColor.Dispose() : myColorG.Dispose() : myColorR.Dispose()
                    myColorBoards.Dispose() : myColorCreatedDrops.Dispose() : myColorUsedDrops.Dispose() : myColorInvDrops.Dispose()
                    myColorBPs.Dispose() : myColorWaste.Dispose() : myColorPrepulls.Dispose()
                Else
                    ' Reached when the inventory length is zero or negative.
                    nothingToDisplay(g)
                End If
            Else
                ' Reached for Nothing or any object whose type is not exactly
                ' RecipeResultsStatsCollection.
                nothingToDisplay(g)
            End If
        End If

        pRendering = False
        ' g is never replaced, so the caller gets back the same surface it passed in.
        Return g
    End Function

    ''' <summary>
    ''' Writes fixed placeholder text at the top-left of the already cleared surface; the Using
    ''' block releases the font and brush even if drawing throws.
    ''' </summary>
    Private Sub nothingToDisplay(ByRef g As System.Drawing.Graphics)
        Using font As New System.Drawing.Font("Arial", 8), brush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
            g.DrawString("(nothing to display)", font, brush, 0, 0)
        End Using
    End Sub
End Class

''' <summary>
''' Draws the five-row form of the stats chart (inventory, drops, blocking panel, waste and
''' prepull). It also supplies the shared percentage helpers that the derived renderer uses too.
''' </summary>
Public Class RecipeResultsStatsRenderer
    Inherits RendererBase

    ''' <summary>
    ''' Protected so that only this class and its subclasses can construct it; outside code goes
    ''' through GetInstance.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns a new renderer on every call.
    ''' </summary>
    Public Shared Function GetInstance() As RecipeResultsStatsRenderer
        Return New RecipeResultsStatsRenderer()
    End Function

    ''' <summary>
    ''' Returns TotalDropLength as a percent of TotalInventoryLength: 4000 and 20000 give 20. Both
    ''' are Doubles, so a zero inventory length yields an infinite or NaN result rather than an
    ''' exception; the renderers call it only after checking that the length is above zero.
    ''' </summary>
    Public Shared Function ScenarioDropLengthPercentage(ByVal TotalInventoryLength As Double, ByVal TotalDropLength As Double) As Double
        Return 100 * TotalDropLength / TotalInventoryLength
    End Function

    ''' <summary>
    ''' Same calculation for waste: 500 of 20000 gives 2.5, which the renderers show as "2.5%".
    ''' </summary>
    Public Shared Function ScenarioWasteLengthPercentage(ByVal TotalInventoryLength As Double, ByVal TotalWasteLength As Double) As Double
        Return 100 * TotalWasteLength / TotalInventoryLength
    End Function

    ''' <summary>
    ''' Uses the same flag, clear, type check and placeholder logic as the derived Render, but lays
    ''' out five rows instead of seven.
    ''' </summary>
    Public Overrides Function Render(ByRef g As System.Drawing.Graphics, _
                          ByVal width As Integer, ByVal height As Integer) As System.Drawing.Graphics
        If Not pRendering Then
            pRendering = True
            g.Clear(System.Drawing.Color.WhiteSmoke)
            If Not pObjectToRender Is Nothing AndAlso pObjectToRender.GetType() Is GetType(RecipeResultsStatsCollection) Then
                'check if zero length
                Dim myResultsCollection As RecipeResultsStatsCollection = pObjectToRender
                Dim myResults As RecipeResultsStats = myResultsCollection.Stats

                If myResults.InvLength > 0 Then
                    'divide width into the actual inventory length. then alter width to cut
                    '(also include offset being used on left and right of graph to show its the cut width)
                    Dim xOffSet As Integer = 5
                    Dim xCutLineTitles As Integer = xOffSet
                    Dim xCutLinesValues As Integer = xCutLineTitles + 120
                    Dim xCutLinesPercentage As Integer = xCutLinesValues + 50
                    ' Without a change column the value column is placed directly at 125. Values,
                    ' percentages (175) and the bar start (210) therefore line up with those of
                    ' the derived renderer.
                    Dim xCutGraph As Integer = xCutLinesPercentage + 35
                    'sanity check
                    If xCutGraph > width Then xCutGraph = xOffSet

                    ' Same scaling as the derived class: when the surface is at least 210 pixels
                    ' wide, the inventory length fills width - 215 pixels.
                    Dim ratio As Double = (width - xCutGraph - xOffSet) / (myResults.InvLength)
                    Dim BoardsUsed As Integer = myResults.InvLength * ratio
                    Dim OffcutLen As Integer = myResults.OffcutLength * ratio
                    Dim BpLen As Integer = myResults.BpLength * ratio
                    Dim WasteLen As Integer = myResults.WasteLength * ratio
                    Dim PrepullLen As Integer = myResults.PrepullLength * ratio

                    ' Five equal rows; height 100 gives 20 pixels each, filling the surface
                    ' exactly.
                    Dim cutY As Integer = height / 5
                    Dim font As New System.Drawing.Font("Arial", 8)
                    Dim outl As New System.Drawing.Pen(Drawing.Color.Black, 1)
                    Dim myColor As New System.Drawing.SolidBrush(Drawing.Color.Black)
                    Dim myColorBoards As New System.Drawing.SolidBrush(Drawing.Color.LightGreen)
                    Dim myColorOffcut As New System.Drawing.SolidBrush(Drawing.Color.Gray)
                    Dim myColorBPs As New System.Drawing.SolidBrush(Drawing.Color.LightBlue)
                    Dim myColorWaste As New System.Drawing.SolidBrush(Drawing.Color.Red)
                    ' From top to bottom, the bars below show inventory, drops, blocking panel,
                    ' waste and prepull, each in its own row and all starting at xCutGraph.
                    Dim myColorPrepulls As New System.Drawing.SolidBrush(Drawing.Color.Orange)
                    ''draw inv board line
                    g.FillRectangle(myColorBoards, xCutGraph, cutY * 0, BoardsUsed, cutY)
                    'draw offcut board line
                    g.FillRectangle(myColorOffcut, xCutGraph, cutY * 1, OffcutLen, cutY)
                    'draw BP cut line
                    g.FillRectangle(myColorBPs, xCutGraph, cutY * 2, BpLen, cutY)
                    'draw waste cut line
                    g.FillRectangle(myColorWaste, xCutGraph, cutY * 3, WasteLen, cutY)
                    'draw prepull cut line
                    g.FillRectangle(myColorPrepulls, xCutGraph, cutY * 4, PrepullLen, cutY)

                    Dim converter As UnitConversion = UnitConversion.GetInstance()
                    Dim formatter As StringDimenConvert = StringDimenConvert.GetInstance()
                    Dim sb As New System.Text.StringBuilder()

                    'write boards used length
                    sb.Append("Boards Used:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 0)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.InvLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 0)

                    'write offcut length
                    sb.Remove(0, sb.Length)
                    sb.Append("Drop Length:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 1)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.OffcutLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 1)
                    'percent
                    sb.Remove(0, sb.Length)
                    ' Drop length as a percent of inventory, with one decimal, via the shared
                    ' helper.
                    sb.Append(Format(ScenarioDropLengthPercentage(myResults.InvLength, _
                                                          myResults.OffcutLength), "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 1)

                    'write bp length
                    sb.Remove(0, sb.Length)
                    sb.Append("Blocking Panel Length:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 2)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.BpLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 2)
                    'percent
                    sb.Remove(0, sb.Length)
                    sb.Append(Format(100 * myResults.BpLength / myResults.InvLength, "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 2)

                    'write waste length
                    sb.Remove(0, sb.Length)
                    sb.Append("Waste Length:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 3)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.WasteLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 3)
                    'percent
                    sb.Remove(0, sb.Length)
                    sb.Append(Format(ScenarioWasteLengthPercentage(myResults.InvLength, _
                                                           myResults.WasteLength), "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 3)

                    'write prepull length
                    sb.Remove(0, sb.Length)
                    sb.Append("Prepull Length:")
                    g.DrawString(sb.ToString, font, myColor, xCutLineTitles, cutY * 4)
                    sb.Remove(0, sb.Length)
                    sb.Append(formatter.FormatInchesToFootInch( _
                                converter.Convert(myResults.PrepullLength, _
                                    UOM.millimeter.Description.ToString, _
                                    UOM.inch.Description.ToString).ToString))
                    g.DrawString(sb.ToString, font, myColor, xCutLinesValues, cutY * 4)
                    'percent
                    sb.Remove(0, sb.Length)
                    sb.Append(Format(100 * myResults.PrepullLength / myResults.InvLength, "0.0"))
                    sb.Append("%")
                    g.DrawString(sb.ToString, font, myColor, xCutLinesPercentage, cutY * 4)
                    ' Released by hand at the end of the chart path; the placeholder paths never
                    ' create these objects.
                    font.Dispose() : outl.Dispose() : myColor.Dispose() : myColorBoards.Dispose()
                    myColorOffcut.Dispose() : myColorBPs.Dispose() : myColorWaste.Dispose() : myColorPrepulls.Dispose()
                Else
                    nothingToDisplay(g)
                End If
            Else
                nothingToDisplay(g)
            End If
        End If

        pRendering = False
        Return g
    End Function

    ''' <summary>
    ''' Same placeholder drawing as in the derived class; each class keeps its own private copy.
    ''' </summary>
    Private Sub nothingToDisplay(ByRef g As System.Drawing.Graphics)
        Using font As New System.Drawing.Font("Arial", 8), brush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
            g.DrawString("(nothing to display)", font, brush, 0, 0)
        End Using

    End Sub
End Class
