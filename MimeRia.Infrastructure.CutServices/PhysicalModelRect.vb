' Models a part as an eight-corner box in millimetres, with length along X, depth along Y and
' width along Z, and tilts its ends by shifting corner X values by the tangent of each end's
' departure from 90 degrees. BuildPartGeometry stores the corners in a polygon, and
' GetLabelRegions must run after it because it reads those corners by index. From them it derives
' four label regions, one per long face, each spanning the stretch where both edges of that face
' are at full length, widened by a configured allowance at angled ends.
Imports System
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
Imports Sharp3D.Math
Imports Sharp3D.Math.Core
Imports Sharp3D.Math.Geometry3D
Imports System.Xml.Serialization
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

Public Class PhysicalModelRect
    Inherits PhysicalModelBase

    ''' <summary>
    ''' Corners E1 to E8 in that order, so Points(0) to Points(7); Nothing until BuildPartGeometry
    ''' runs.
    ''' </summary>
    Private _myPolygon As Sharp3D.Math.Geometry3D.Polygon
    Private pThisWOF As WorkOrderFacade

    Private Sub New()
        pThisWOF = WorkOrderFacade.GetInstance
    End Sub

    Public Shared Function GetInstance() As PhysicalModelRect
        Return New PhysicalModelRect
    End Function

    Public Overrides Sub BuildPartGeometry(ByRef MLnodeIter As XPath.XPathNodeIterator)

        ' create some variables
        ' all dimensions have already been converted to mm
        Dim VecE1, VecE2, VecE3, VecE4 As Vector3F
        Dim VecE5, VecE6, VecE7, VecE8 As Vector3F

        ' define the 3D rectangular shape
        VecE1 = New Vector3F(0, 0, 0)
        VecE2 = New Vector3F(0, pThisWOF.GetMLProductDepth(MLnodeIter), 0)
        VecE3 = New Vector3F(pThisWOF.GetMLDecimalLength(MLnodeIter), pThisWOF.GetMLProductDepth(MLnodeIter), 0)
        VecE4 = New Vector3F(pThisWOF.GetMLDecimalLength(MLnodeIter), 0, 0)

        VecE5 = New Vector3F(0, 0, pThisWOF.GetMLProductWidth(MLnodeIter))
        VecE6 = New Vector3F(0, pThisWOF.GetMLProductDepth(MLnodeIter), pThisWOF.GetMLProductWidth(MLnodeIter))
        VecE7 = New Vector3F(pThisWOF.GetMLDecimalLength(MLnodeIter), pThisWOF.GetMLProductDepth(MLnodeIter), pThisWOF.GetMLProductWidth(MLnodeIter))
        VecE8 = New Vector3F(pThisWOF.GetMLDecimalLength(MLnodeIter), 0, pThisWOF.GetMLProductWidth(MLnodeIter))

        ' adjust the horizontal X values for the angles on each end
        ' remember that the rectangle starts out with VecE1 and VecE5 at X=0
        ' changed to iterator (Oct 11, 2005)
        Dim depthOffset As Double = 0
        Dim pointsArray As New Vector3FArrayList
        Dim ec As XPath.XPathNodeIterator
        ' The right end cut moves the corners at X 0 (E1, E2, E5, E6), while the left end cut
        ' below moves those at X equal to the length.
        ec = pThisWOF.GetRightEndCutIterator(MLnodeIter)

        Dim rightEndCutAngle As Double
        Dim rightEndBevelAngle As Double
        rightEndCutAngle = pThisWOF.GetMLCutAngle(ec)
        rightEndBevelAngle = pThisWOF.GetMLBevelAngle(ec)

        ' An unset angle of 0 is treated as a square 90 degree end, which leaves the corners
        ' unchanged.
        If rightEndCutAngle = 0 Then rightEndCutAngle = 90
        If rightEndBevelAngle = 0 Then rightEndBevelAngle = 90

        If rightEndCutAngle > 90 Then
            ' VecE1 and VecE5 gets more negative
            ' VecE2 and VecE6 get more positive
            VecE1.X = VecE1.X + GetAdjustment(rightEndCutAngle - 90) * pThisWOF.GetMLProductDepth(MLnodeIter)
            VecE5.X = VecE5.X + GetAdjustment(rightEndCutAngle - 90) * pThisWOF.GetMLProductDepth(MLnodeIter)
        ElseIf rightEndCutAngle < 90 Then
            ' A cut angle shifts one depth edge by the tangent of its departure from 90 times the
            ' depth; at 60 degrees and depth 90, E2 and E6 move to about X 52.
            VecE2.X = VecE2.X + GetAdjustment(90 - rightEndCutAngle) * pThisWOF.GetMLProductDepth(MLnodeIter)
            VecE6.X = VecE6.X + GetAdjustment(90 - rightEndCutAngle) * pThisWOF.GetMLProductDepth(MLnodeIter)
        End If

        ' The bevel angle shifts one width face the same way, scaled by the width, and adds to any
        ' shift from the cut angle on shared corners.
        If rightEndBevelAngle > 90 Then
            ' VecE1 and VecE2 get more negative
            ' VecE5 and VecE6 get more positive
            VecE1.X = VecE1.X + GetAdjustment(rightEndBevelAngle - 90) * pThisWOF.GetMLProductWidth(MLnodeIter)
            VecE2.X = VecE2.X + GetAdjustment(rightEndBevelAngle - 90) * pThisWOF.GetMLProductWidth(MLnodeIter)
        ElseIf rightEndBevelAngle < 90 Then
            VecE5.X = VecE5.X + GetAdjustment(90 - rightEndBevelAngle) * pThisWOF.GetMLProductWidth(MLnodeIter)
            VecE6.X = VecE6.X + GetAdjustment(90 - rightEndBevelAngle) * pThisWOF.GetMLProductWidth(MLnodeIter)
        End If

        ec = pThisWOF.GetLeftEndCutIterator(MLnodeIter)
        Dim leftEndCutAngle As Double
        Dim leftEndBevelAngle As Double
        leftEndCutAngle = pThisWOF.GetMLCutAngle(ec)
        leftEndBevelAngle = pThisWOF.GetMLBevelAngle(ec)

        If leftEndCutAngle = 0 Then leftEndCutAngle = 90
        If leftEndBevelAngle = 0 Then leftEndBevelAngle = 90

        ' Here the shift is subtracted, pulling the far-end corners toward X 0; at 120 degrees and
        ' depth 90, E4 and E8 end near the length minus 52.
        If leftEndCutAngle > 90 Then
            ' VecE3 and VecE7 get more positive
            ' VecE4 and VecE8 get more negative
            VecE4.X = VecE4.X - GetAdjustment(leftEndCutAngle - 90) * pThisWOF.GetMLProductDepth(MLnodeIter)
            VecE8.X = VecE8.X - GetAdjustment(leftEndCutAngle - 90) * pThisWOF.GetMLProductDepth(MLnodeIter)
        ElseIf leftEndCutAngle < 90 Then
            VecE3.X = VecE3.X - GetAdjustment(90 - leftEndCutAngle) * pThisWOF.GetMLProductDepth(MLnodeIter)
            VecE7.X = VecE7.X - GetAdjustment(90 - leftEndCutAngle) * pThisWOF.GetMLProductDepth(MLnodeIter)
        End If

        If leftEndBevelAngle > 90 Then
            ' VecE3 and VecE4 get more positive
            ' VecE7 and VecE8 get more negative
            VecE3.X = VecE3.X - GetAdjustment(leftEndBevelAngle - 90) * pThisWOF.GetMLProductWidth(MLnodeIter)
            VecE4.X = VecE4.X - GetAdjustment(leftEndBevelAngle - 90) * pThisWOF.GetMLProductWidth(MLnodeIter)
        ElseIf leftEndBevelAngle < 90 Then
            VecE7.X = VecE7.X - GetAdjustment(90 - leftEndBevelAngle) * pThisWOF.GetMLProductWidth(MLnodeIter)
            VecE8.X = VecE8.X - GetAdjustment(90 - leftEndBevelAngle) * pThisWOF.GetMLProductWidth(MLnodeIter)
        End If

        ' Insertion order fixes the Points indexes read in GetLabelRegions.
        pointsArray.Add(VecE1)
        pointsArray.Add(VecE2)
        pointsArray.Add(VecE3)
        pointsArray.Add(VecE4)
        pointsArray.Add(VecE5)
        pointsArray.Add(VecE6)
        pointsArray.Add(VecE7)
        pointsArray.Add(VecE8)

        _myPolygon = New Polygon(pointsArray)

    End Sub


    ''' <summary>
    ''' Each region's RegionRefX is the larger X of the two face corners at the X 0 end and its
    ''' Length runs to the smaller X of the two at the far end, so the region covers only where the
    ''' face is full length.
    ''' </summary>
    Public Overrides Function GetLabelRegions() As ArrayList
        Dim tmpArray As New ArrayList
        Dim AngleSlopAllowance As Double
        Dim BevelSlopAllowance As Double
        Dim _addtolen1 As Double
        Dim _pracstartoffset As Double

        Dim FreeBoardRegionTop As LabelRegion = Nothing
        Dim FreeBoardRegionBottom As LabelRegion = Nothing
        Dim FreeBoardRegionBack As LabelRegion = Nothing
        Dim FreeBoardRegionFront As LabelRegion = Nothing

        FreeBoardRegionTop = LabelRegion.GetInstance
        FreeBoardRegionBottom = LabelRegion.GetInstance
        FreeBoardRegionBack = LabelRegion.GetInstance
        FreeBoardRegionFront = LabelRegion.GetInstance

        ' Both allowances come from configuration and must convert to Double; a non-numeric value
        ' throws.
        AngleSlopAllowance = CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AngleSlopAllowance.Name).Value, Double)
        BevelSlopAllowance = CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BevelSlopAllowance.Name).Value, Double)
        ' Every region gets the same fixed height of 20 and start offset of 2.
        _addtolen1 = 20
        _pracstartoffset = 2

        FreeBoardRegionTop.Height = _addtolen1
        ' Top is the Z 0 face; if Points 0 and 1 sit at X 0 and 52, RefX becomes 52 minus the
        ' bevel allowance.
        FreeBoardRegionTop.RegionRefX = Math.Max(_myPolygon.Points(0).X, _myPolygon.Points(1).X)
        If _myPolygon.Points(0).X <> _myPolygon.Points(1).X Then
            FreeBoardRegionTop.RegionRefX = FreeBoardRegionTop.RegionRefX - BevelSlopAllowance
        End If
        FreeBoardRegionTop.RegionRefY = _pracstartoffset
        FreeBoardRegionTop.ReferenceSide = Constants.PartSides.Top
        ' With a square far end at X 1000 and that RefX, Length is 948 plus the allowance, and
        ' another allowance is added when the far end is also angled.
        FreeBoardRegionTop.Length = Math.Min(_myPolygon.Points(2).X, _myPolygon.Points(3).X) - FreeBoardRegionTop.RegionRefX
        If _myPolygon.Points(2).X <> _myPolygon.Points(3).X Then
            FreeBoardRegionTop.Length = FreeBoardRegionTop.Length + BevelSlopAllowance
        End If


        FreeBoardRegionBottom.Height = _addtolen1
        ' Bottom is the face at Y equal to depth, using E2, E6 and E3, E7 with the angle
        ' allowance.
        FreeBoardRegionBottom.RegionRefX = Math.Max(_myPolygon.Points(1).X, _myPolygon.Points(5).X)
        If _myPolygon.Points(1).X <> _myPolygon.Points(5).X Then
            FreeBoardRegionBottom.RegionRefX = FreeBoardRegionBottom.RegionRefX - AngleSlopAllowance
        End If
        FreeBoardRegionBottom.RegionRefY = _pracstartoffset
        FreeBoardRegionBottom.ReferenceSide = Constants.PartSides.Bottom
        FreeBoardRegionBottom.Length = Math.Min(_myPolygon.Points(2).X, _myPolygon.Points(6).X) - FreeBoardRegionBottom.RegionRefX
        If _myPolygon.Points(2).X <> _myPolygon.Points(6).X Then
            FreeBoardRegionBottom.Length = FreeBoardRegionBottom.Length + AngleSlopAllowance
        End If

        FreeBoardRegionBack.Height = _addtolen1
        ' Back is the face at Z equal to width, using E5, E6 and E7, E8.
        FreeBoardRegionBack.RegionRefX = Math.Max(_myPolygon.Points(4).X, _myPolygon.Points(5).X)
        If _myPolygon.Points(4).X <> _myPolygon.Points(5).X Then
            FreeBoardRegionBack.RegionRefX = FreeBoardRegionBack.RegionRefX - BevelSlopAllowance
        End If
        FreeBoardRegionBack.RegionRefY = _pracstartoffset
        FreeBoardRegionBack.ReferenceSide = Constants.PartSides.Back
        FreeBoardRegionBack.Length = Math.Min(_myPolygon.Points(6).X, _myPolygon.Points(7).X) - FreeBoardRegionBack.RegionRefX
        If _myPolygon.Points(6).X <> _myPolygon.Points(7).X Then
            FreeBoardRegionBack.Length = FreeBoardRegionBack.Length + BevelSlopAllowance
        End If

        FreeBoardRegionFront.Height = _addtolen1
        ' Front is the Y 0 face, using E1, E5 and E4, E8.
        FreeBoardRegionFront.RegionRefX = Math.Max(_myPolygon.Points(0).X, _myPolygon.Points(4).X)
        If _myPolygon.Points(0).X <> _myPolygon.Points(4).X Then
            FreeBoardRegionFront.RegionRefX = FreeBoardRegionFront.RegionRefX - AngleSlopAllowance
        End If
        FreeBoardRegionFront.RegionRefY = _pracstartoffset
        FreeBoardRegionFront.ReferenceSide = Constants.PartSides.Front
        FreeBoardRegionFront.Length = Math.Min(_myPolygon.Points(3).X, _myPolygon.Points(7).X) - FreeBoardRegionFront.RegionRefX
        If _myPolygon.Points(3).X <> _myPolygon.Points(7).X Then
            FreeBoardRegionFront.Length = FreeBoardRegionFront.Length + AngleSlopAllowance
        End If

        ' Returned in the order top, bottom, back, front.
        tmpArray.Add(FreeBoardRegionTop)
        tmpArray.Add(FreeBoardRegionBottom)
        tmpArray.Add(FreeBoardRegionBack)
        tmpArray.Add(FreeBoardRegionFront)

        Return tmpArray
    End Function

    ''' <summary>
    ''' Converts the angle to radians and returns its tangent: 45 gives 1, 0 gives 0, and values
    ''' near 90 grow without bound.
    ''' </summary>
    Private Function GetAdjustment(ByVal degrees As Double) As Double
        Return Math.Tan(UnitConversion.GetInstance.Convert(degrees, UOM.degrees.ToString, UOM.radians.ToString))
    End Function
End Class
