Imports System
Imports MimeRia.Infrastructure.Library
Imports System.Text
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

''' <summary>
''' Builds a BVX dataset from the optimization results and the work order's material list, then
''' writes it to the output folder. GetInstance returns a new instance on each call, so the dataset
''' and the running quantity total start empty for each formatter. A second WriteFiles call on the
''' same instance adds to the same dataset and total.
''' </summary>
Public Class HundeggerBVXFormatter
    Inherits SawFileFormatterBase

#Region "Constructor Logic - Hundegger-specific Parameters for this Instance of the Class"

    ''' <summary>
    ''' Passed as the last argument of every unit conversion in ConvertToMillimeters.
    ''' </summary>
    Const BAD_DOUBLE As Double = -1
    Private _cvf As ConfigValueFacade
    Private _thisCollection As Collection
    Private _thisBVX As New BVXDataSet     ' BVX dataset used to hold the BVX data and ultimately write the BVX file to disk

    Private pThisWOF As WorkOrderFacade

    ' Material list-level properites needed to be accessed during a number of subroutine calls
    Private _totalQuantity As Integer = 0
    ''' <summary>
    ''' These per-part fields are overwritten for every material-list node. After SetBVXParts
    ''' finishes they hold the last part's values, and SetBVXBoards reuses them for every board.
    ''' </summary>
    Private _partWidth As Double
    Private _partHeight As Double
    Private _partLength As Double
    Private _quantity As Integer
    Private _partName As String
    Private _jobName As String
    Private _softwareNumber As String

    ' Milling tool parameters - scoped to the class for one-time table hit
    Private _millingDiameter As Double
    Private _millingSpeed As Double
    ''' <summary>
    ''' Decided per part in SetPartParms, so parts in one file can differ.
    ''' </summary>
    Private _useContourOps As Boolean
    Private _contourToolID As Integer

    '   Other parameters reused a number of times in the code
    Private _labelFontSize As String
    Private _sawKerf As Integer

    ''' <summary>
    ''' Protected; instances come from GetInstance.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
        Me.pThisWOF = WorkOrderFacade.GetInstance
        _cvf = ConfigValueFacade.GetInstance
        Try
            ' GetEntryAssembly returns Nothing when the process was not started from managed code.
            ' The call then throws, and the executing assembly's version is used instead.
            Me._softwareNumber = System.Reflection.Assembly.GetEntryAssembly.GetName.Version.ToString
        Catch ex As Exception
            Me._softwareNumber = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        End Try
    End Sub

    Public Shared Function GetInstance() As HundeggerBVXFormatter
        Return New HundeggerBVXFormatter
    End Function

#End Region

#Region "Public methods"

    Public Overrides Function WriteFiles(ByVal recipeResultsCollection As Microsoft.VisualBasic.Collection, _
                                        ByVal WOnodeIter As XPath.XPathNodeIterator) As String

        ' A missing or empty collection returns Nothing and writes no file. Otherwise the return
        ' value is the full path of the written file.
        If recipeResultsCollection Is Nothing Then
            Return Nothing
        End If

        If recipeResultsCollection.Count > 0 Then
            ' Tool parameters must be loaded before any part is processed, because the slot, oval
            ' and hole paths use the milling diameter and speed.
            Me.GetContourParms()
            ' Stored before the parts are built, because the stack checks in SetPartParms and
            ' SetBVXBoards read this collection.
            Me._thisCollection = recipeResultsCollection
            'This is where the format happens
            'Get an iterator to the normal cutting optimizations so you can easily run through the material list
            Dim MLnodeIter As XPath.XPathNodeIterator = Me.pThisWOF.GetMaterialListDetailIterator(WOnodeIter)

            'Create a new row in the JobRow, assign it reference to thisJobRow
            Dim thisJobRow As BVXDataSet.JobRow = Me.SetBVXHeader(WOnodeIter)

            'Create a new row in the AttDefs.  Which is a new child of thisAttDefs, assign it reference to thisAttDefRow
            Me.SetBVXAttDefs(thisJobRow)

            ' Set BVX segments based on information found in the material list
            Me.SetBVXParts(MLnodeIter, thisJobRow)
            ' Must follow SetBVXParts, which accumulates _totalQuantity.
            Me.SetPartQuantity(thisJobRow)
            ' Board width and length come from _partWidth and _partHeight. At this point those
            ' fields still hold the values of the last material-list part, so this call must stay
            ' after SetBVXParts.
            Me.SetBVXBoards(MLnodeIter, thisJobRow)

            'Save the dataset out to bvx file
            Return Me.WriteBVXFile(WOnodeIter)

        Else
            Return Nothing
        End If

    End Function

#End Region

#Region "Workorder-Level Subroutine Calls to Set Individual Segments"

    Private Function SetBVXHeader(ByRef WOnodeIter As XPath.XPathNodeIterator) As BVXDataSet.JobRow
        Dim productionDate As String
        ' Two-digit day and month and a four-digit year, separated by dots.
        productionDate = Format(Me.pThisWOF.GetWOProductionDateTime(WOnodeIter), "dd.MM.yyyy")
        ' The job's required quantity is filled in later by SetPartQuantity, once all parts have
        ' been counted.
        Return Me._thisBVX.Job.AddJobRow(Me._cvf.GetConfigValue(Constants.Configs.Drafter.Name).Value, _
                                    productionDate, _
                                    Me._cvf.GetConfigValue(Constants.Configs.HundeggerBVXVersion.Name).Value, _
                                    0, 0, 0, 0, "False", 1, 0, 0, _
                                    Me._cvf.GetConfigValue(Constants.Configs.HundeggerMachineNumber.Name).Value, _
                                    Me._softwareNumber, 0, 0, 0, 0, 0)
    End Function

    Private Sub GetContourParms()
        ' Get the tool parameters (diameter and RPMs) for the milling tool used in this operation
        Me._contourToolID = Me._cvf.GetConfigValue(Constants.Configs.HundeggerToolID.Name).Value
        Me._millingDiameter = Me._cvf.GetConfigValue(Constants.Configs.HundeggerToolDiameter.Name).Value
        Me._millingSpeed = Me._cvf.GetConfigValue(Constants.Configs.HundeggerCutSpeed.Name).Value
        ' The kerf setting may hold a decimal. CDbl reads it and CInt rounds to the nearest
        ' integer, with halves going to the even number, so 2.5 becomes 2 and 3.5 becomes 4.
        Me._sawKerf = CInt(CDbl(Me._cvf.GetConfigValue(Constants.Configs.HundeggerSawKerf.Name).Value))
    End Sub

    Private Sub SetBVXAttDefs(ByRef thisJobRow As BVXDataSet.JobRow)
        Me._thisBVX.AttDefs.AddAttDefsRow(thisJobRow)
    End Sub

    Private Sub SetBVXParts(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisJobRow As BVXDataSet.JobRow)
        Dim partNum As Integer = 1
        Dim thisPartsRow As BVXDataSet.PartsRow = Me._thisBVX.Parts.AddPartsRow(thisJobRow)
        Dim thisOperationRow As BVXDataSet.OperationsRow

        ' The body runs before the first MoveNext, so the iterator must already be on the first
        ' material-list node. Part numbers start at 1 and rise by one per node.
        Do
            ' SetPartParms must run first. Every call below reads the part fields it sets, and it
            ' adds this part's quantity to the total.
            Me.SetPartParms(MLnodeIter, partNum)
            ' Each part gets one operations row, and every cut and marking for the part is
            ' attached to it.
            thisOperationRow = Me._thisBVX.Operations.AddOperationsRow( _
                                Me.SetBVXPart(MLnodeIter, thisPartsRow, partNum))
            ' The right end cut is added before the left one, so the saw cut rows follow that
            ' order.
            Me.SetBVXRightCut(MLnodeIter, thisOperationRow)
            Me.SetBVXLeftCut(MLnodeIter, thisOperationRow)
            Me.SetBVXRectangularCuts(MLnodeIter, thisOperationRow)
            Me.SetBVXOvalCuts(MLnodeIter, thisOperationRow)
            Me.SetBVXCircularCuts(MLnodeIter, thisOperationRow)
            Me.SetBVXMarkings(MLnodeIter, thisOperationRow)
            partNum = partNum + 1
        Loop While MLnodeIter.MoveNext
    End Sub

    Private Sub SetPartQuantity(ByRef thisJobRow As BVXDataSet.JobRow)
        thisJobRow.ReqQuantity = Me._totalQuantity
    End Sub

    Private Sub SetPartParms(ByRef MLnodeIter As XPath.XPathNodeIterator, ByVal MLPosition As Integer)

        Me._partWidth = Me.ConvertToMillimeters(Me.pThisWOF.GetMLProductWidth(MLnodeIter), Me.pThisWOF.GetMLUnitOfMeasurement(MLnodeIter))
        Me._partHeight = Me.ConvertToMillimeters(Me.pThisWOF.GetMLProductDepth(MLnodeIter), Me.pThisWOF.GetMLUnitOfMeasurement(MLnodeIter))
        ' ConvertToMillimeters rounds to one decimal and the test is exact equality. The
        ' configured maximum depth must therefore match the converted depth to that precision for
        ' the default depth to be used.
        If Me._partHeight = CDbl(Me._cvf.GetConfigValue(Constants.Configs.HundeggerMaxPartDepth.Name).Value) Then
            Me._partHeight = Me._cvf.GetConfigValue(Constants.Configs.HundeggerDefaultPartDepth.Name).Value
        End If

        Me._partLength = Me.ConvertToMillimeters(Me.pThisWOF.GetMLDecimalLength(MLnodeIter), Me.pThisWOF.GetMLUnitOfMeasurement(MLnodeIter))
        Me._quantity = Me.pThisWOF.GetMLProductQuantity(MLnodeIter)
        ' This running total across all parts becomes the job's required quantity.
        Me._totalQuantity = Me._totalQuantity + Me._quantity
        Me._partName = Me.pThisWOF.GetMLPlotLabel(MLnodeIter)
        Me._jobName = Me.pThisWOF.GetMLJobName(MLnodeIter)
        ' MLPosition is the 1-based part number, and it is matched against the product indices of
        ' the optimization results. Contour operations are turned off only for a stacked part when
        ' the override setting is on. Otherwise the configured default applies.
        If Me.CheckForStackedParts(MLPosition) AndAlso CBool(Me._cvf.GetConfigValue(Constants.Configs.OverrideContourOperations.Name).Value) Then
            Me._useContourOps = False
        Else
            Me._useContourOps = Me._cvf.GetConfigValue(Constants.Configs.HundeggerUseContourOperations.Name).Value
        End If

    End Sub

    Private Function SetBVXPart(ByRef MLnodeIter As XPath.XPathNodeIterator, _
                                ByRef thisPartsRow As BVXDataSet.PartsRow, _
                                ByVal partNumber As Integer) As BVXDataSet.PartRow

        ' Written into the part row as the string "True" or "False".
        Dim isElroTix As Boolean = Me.pThisWOF.GetMLIsElroTix(MLnodeIter)
        Dim thisLenghtGroup As String = Inventory.GetInstance.GetProductGroupingDimension(Me.pThisWOF.GetMLProductID(MLnodeIter).ToString)
        Return Me._thisBVX.Part.AddPartRow(partNumber, Me._partWidth, Me._partHeight, Me._partLength, _
                                           thisLenghtGroup, Me._quantity, 0, Me._partName, Me._jobName, 0, _
                                           Me._partLength, 0, 1, 0, 0, isElroTix.ToString, "", "", "", "", "", thisPartsRow)
    End Function

    Private Sub SetBVXLeftCut(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        ' end cut 1 - left end cut
        Dim LeftEndCutIter As XPath.XPathNodeIterator = Me.pThisWOF.GetLeftEndCutIterator(MLnodeIter)
        Dim cutAngle As Double = Me.pThisWOF.GetMLCutAngle(LeftEndCutIter)
        Dim bevelAngle As Double = Me.pThisWOF.GetMLBevelAngle(LeftEndCutIter)
        Dim thisPartHeight As Double = Me._partHeight
        Dim thisPartWidth As Double = Me._partWidth

        ' An angle of 0 is treated as unset and replaced by the configured default end-cut angle.
        If cutAngle = 0 Then
            cutAngle = Me._cvf.GetConfigValue(Constants.Configs.HundeggerCutDefaultAngle.Name).Value
        End If

        ' An angle of 90 or less zeroes the height reference, so only angles over 90 carry the
        ' part height. Likewise only bevels over 90 carry the part width.
        If cutAngle <= 90 Then
            thisPartHeight = 0
        End If

        If bevelAngle <= 90 Then
            thisPartWidth = 0
        End If

        ' The left end cut is positioned at the full part length.
        Me._thisBVX.SawCut.AddSawCutRow(Me._cvf.GetConfigValue(Constants.Configs.HundeggerCutRefSide.Name).Value, _
                                        "Left", cutAngle, bevelAngle, Me._partLength, _
                                        thisPartHeight, thisPartWidth, thisOperationRow)
    End Sub

    Private Sub SetBVXRightCut(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        ' end cut 2 - right end cut
        Dim RightEndCutIter As XPath.XPathNodeIterator = Me.pThisWOF.GetRightEndCutIterator(MLnodeIter)
        Dim cutAngle As Double = Me.pThisWOF.GetMLCutAngle(RightEndCutIter)
        Dim bevelAngle As Double = Me.pThisWOF.GetMLBevelAngle(RightEndCutIter)
        Dim thisPartHeight As Double = Me._partHeight
        Dim thisPartWidth As Double = Me._partWidth

        If cutAngle = 0 Then
            cutAngle = Me._cvf.GetConfigValue(Constants.Configs.HundeggerCutDefaultAngle.Name).Value
        End If

        If cutAngle <= 90 Then
            thisPartHeight = 0
        End If

        If bevelAngle <= 90 Then
            thisPartWidth = 0
        End If

        ' The right end cut is positioned at zero along the part, opposite the left cut at the
        ' part length.
        Me._thisBVX.SawCut.AddSawCutRow(Me._cvf.GetConfigValue(Constants.Configs.HundeggerCutRefSide.Name).Value, _
                                        "Right", cutAngle, bevelAngle, 0, _
                                        thisPartHeight, thisPartWidth, thisOperationRow)
    End Sub

    Private Sub SetBVXRectangularCuts(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim leftToRightDistance As Double
        Dim topToBottomDistance As Double
        Dim rectangularCutIter As XPath.XPathNodeIterator = Me.pThisWOF.GetRectangularCutIterator(MLnodeIter)
        Dim holeWidth As Double
        Dim holeLength As Double
        Dim cutDistance As Double
        ' Count guards the do-loop, whose body would otherwise run once before any MoveNext. The
        ' same guard appears in each cut, label and mark loop below.
        If rectangularCutIter.Count > 0 Then
            Do
                holeWidth = Me.ConvertToMillimeters(Me.pThisWOF.GetMLWidthOfHole(rectangularCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(rectangularCutIter))
                cutDistance = Me.ConvertToMillimeters(Me.pThisWOF.GetMLDistanceAlongTheJoist(rectangularCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(rectangularCutIter))
                leftToRightDistance = Me.ConvertToMillimeters(Me.pThisWOF.GetMLDistanceFromTopOfJoist(rectangularCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(rectangularCutIter))
                ' The housing spans the whole part width. Contours likewise use the part width as
                ' their cut depth.
                topToBottomDistance = Me._partWidth
                holeLength = Me.ConvertToMillimeters(Me.pThisWOF.GetMLLengthOfHole(rectangularCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(rectangularCutIter))
                If Me._useContourOps Then
                    ' The contour is referenced to the slot center, so the along-joist distance
                    ' moves forward by half the slot length. Every path point is relative to that
                    ' center and gives where the tool center travels. Each point is inset by the
                    ' tool radius so the cut edge falls on the slot outline.
                    Dim centerY As Double
                    Dim thisContourRow As BVXDataSet.ContourRow
                    Dim thisDrillRadius As Double
                    Dim millingXDistance As Double
                    Dim millingYDistance As Double

                    ' Center the inital drilling point
                    cutDistance = cutDistance + (holeLength / 2)

                    ' Create the contour operation row
                    thisContourRow = Me._thisBVX.Contour.AddContourRow(3, leftToRightDistance, 0, cutDistance, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillAngle.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillBevel.Name).Value, _
                        Me._contourToolID, "False", thisOperationRow)

                    ' Calculate the relative coordinates of the contoured slot
                    ' Start with the radius of the routing bit which represents 1/2 the kerf
                    thisDrillRadius = Me._millingDiameter / 2

                    ' Then compute the milling distance taking into account the path is following these exact instructions
                    ' and the center of the routing tool moves to the provided coordinates there-in...
                    ' Flat midpoint for the long sides
                    millingXDistance = (holeLength / 2) - thisDrillRadius
                    ' Flat midpoint for the short sides
                    millingYDistance = (holeWidth / 2) - thisDrillRadius
                    ' Used to flag the Z-coordinate - which in a Hundegger machine represents the top of the board as zero
                    centerY = 0


                    ' Since increases in X and Y for a Hundegger represent movement to the right and back respectively
                    ' And the coordinate system is like the fourth quadrant in a plot - with Y starting at zero and
                    ' increasing as it moves away from the edges, multiply both by negative one to move the starting point
                    ' of the center of the routing bit to the left (X) and forward (Y), respectively
                    millingXDistance = millingXDistance * -1
                    ' When the tool is wider than the slot, the half-width minus the radius is
                    ' negative, and the start corner lands on the opposite side.
                    millingYDistance = millingYDistance * -1

                    ' Create the Work Plane record and sub-record attached to the contour operation
                    Me._thisBVX.ParameterWorkPlane.AddParameterWorkPlaneRow(Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillAngle.Name).Value, _
                                Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillBevel.Name).Value, _
                                millingXDistance, millingYDistance, centerY, thisContourRow)

                    ' Create the rest of the required sub-records of the contour operation.
                    ' The contour point;
                    Me._thisBVX.ContourPoint.AddContourPointRow(millingXDistance, millingYDistance, centerY, thisContourRow)
                    ' The milling speed;
                    Me._thisBVX.ParameterSpeed.AddParameterSpeedRow(Me._millingSpeed, millingXDistance, millingYDistance, centerY, thisContourRow)
                    ' And the cut depth.
                    Me._thisBVX.ParameterDepth.AddParameterDepthRow(Me._partWidth, millingXDistance, millingYDistance, centerY, thisContourRow)

                    ' Then route the rest of the rectangular contour
                    For longSides As Integer = 1 To 2
                        ' Move to the next corner on the short side
                        millingYDistance = millingYDistance * -1
                        ' The two passes flip Y and then X, which visits the four corners and
                        ' closes the rectangle. Example: a 100 x 40 slot with a 20 mm tool gives X
                        ' = 50 - 10 = 40 and Y = 20 - 10 = 10. The path then runs (-40,-10),
                        ' (-40,10), (40,10), (40,-10) and back to (-40,-10).
                        Me._thisBVX.ContourLine.AddContourLineRow(millingXDistance, millingYDistance, centerY, thisContourRow)

                        ' Move to the next corner on the long side
                        millingXDistance = millingXDistance * -1
                        Me._thisBVX.ContourLine.AddContourLineRow(millingXDistance, millingYDistance, centerY, thisContourRow)
                    Next
                Else
                    ' Old school housing and/or boring based on the size of the opening
                    ' Create the record - attachments are auto-generated
                    Me._thisBVX.Housing.AddHousingRow( _
                        holeWidth, Me._cvf.GetConfigValue(Constants.Configs.HundeggerHousingWidthOrient.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerHousingRefSide.Name).Value, cutDistance, _
                        topToBottomDistance, leftToRightDistance, holeLength, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerHousingLengthOrient.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerHousingAngle.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerHousingBevel.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerHousingRotation.Name).Value, _
                        "False", thisOperationRow)
                End If

            Loop While rectangularCutIter.MoveNext
        End If

    End Sub

    Private Sub SetBVXOvalCuts(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim topToBottomDistance As Double
        Dim leftToRightDistance As Double
        Dim ovalCutIter As XPath.XPathNodeIterator = Me.pThisWOF.GetOvalCutIterator(MLnodeIter)
        Dim ovalHeight As Double
        Dim ovalLength As Double
        Dim cutDistance As Double
        Dim thisArcPoint As Double
        If ovalCutIter.Count > 0 Then

            Do
                ovalHeight = Me.ConvertToMillimeters(Me.pThisWOF.GetMLWidth(ovalCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(ovalCutIter))
                cutDistance = Me.ConvertToMillimeters(Me.pThisWOF.GetMLx(ovalCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(ovalCutIter))
                leftToRightDistance = Me.ConvertToMillimeters(Me.pThisWOF.GetMLy(ovalCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(ovalCutIter))
                topToBottomDistance = Me._partWidth
                ovalLength = Me.ConvertToMillimeters(Me.pThisWOF.GetMLLength(ovalCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(ovalCutIter))
                ' With contour operations off, oval holes produce no machine operation at all.
                If Me._useContourOps Then
                    Dim thisContourRow As BVXDataSet.ContourRow
                    Dim millingXRadius As Double
                    Dim millingXDistance As Double
                    Dim millingYDistance As Double
                    Dim millingRadius As Double
                    Dim thisDrillRadius As Double
                    Dim thisFlatPoint As Double
                    Dim centerY As Double

                    ' Center the inital drilling point
                    cutDistance = cutDistance + (ovalLength / 2)

                    ' Create the contour operation row
                    thisContourRow = Me._thisBVX.Contour.AddContourRow(3, leftToRightDistance, 0, cutDistance, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillAngle.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillBevel.Name).Value, _
                        Me._contourToolID, "False", thisOperationRow)

                    ' Radius used for the flat portions of the contour
                    millingRadius = Me._cvf.GetConfigValue(Constants.Configs.HundeggerContourFlatRadius.Name).Value

                    ' Calculate the relative coordinates of the contoured slot
                    ' Start with the radius of the routing bit which represents 1/2 the kerf
                    thisDrillRadius = Me._millingDiameter / 2
                    millingXDistance = (ovalLength / 2) - thisDrillRadius
                    millingYDistance = (ovalHeight / 2) - thisDrillRadius
                    centerY = 0

                    ' Shorten the longer side by the radius of the end cap circles and set the arc and flat points
                    If ovalHeight < ovalLength Then
                        ' The end caps are half circles across the shorter dimension, so the
                        ' longer flat run is cut back by the cap radius. Example: a 120 x 40 oval
                        ' with a 20 mm tool gives Y = 20 - 10 = 10 and a cap radius of 10. X then
                        ' becomes 60 - 10 - 10 = 40.
                        millingXRadius = (ovalHeight / 2) - thisDrillRadius
                        millingXDistance = millingXDistance - millingXRadius
                        thisArcPoint = millingXRadius
                        ' When the oval is longer than it is high, the Y moves are the caps and
                        ' the X moves are the flats. The else branch swaps these roles.
                        thisFlatPoint = millingRadius
                    Else
                        millingXRadius = (ovalLength / 2) - thisDrillRadius
                        millingYDistance = millingYDistance - millingXRadius
                        thisArcPoint = millingRadius
                        thisFlatPoint = millingXRadius
                    End If

                    ' Since increases in X and Y for a Hundegger represent movement to the right and back respectively
                    ' And the coordinate system is like the fourth quadrant in a plot - with Y starting at zero and
                    ' increasing as it moves away from the edges, multiply both by negative one to move the starting point
                    ' of the center of the routing bit to the left (X) and forward (Y), respectively
                    millingXDistance = millingXDistance * -1
                    millingYDistance = millingYDistance * -1


                    ' Create the Work Plane record and sub-record attached to the contour operation
                    Me._thisBVX.ParameterWorkPlane.AddParameterWorkPlaneRow(Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillAngle.Name).Value, _
                                Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillBevel.Name).Value, _
                                millingXDistance, millingYDistance, centerY, thisContourRow)

                    ' Create the rest of the required sub-records of the contour operation.
                    ' The milling speed;
                    Me._thisBVX.ParameterSpeed.AddParameterSpeedRow(Me._millingSpeed, millingXDistance, millingYDistance, centerY, thisContourRow)
                    ' The cut depth;
                    Me._thisBVX.ParameterDepth.AddParameterDepthRow(Me._partWidth, millingXDistance, millingYDistance, centerY, thisContourRow)
                    ' And the starting point of the contour;
                    Me._thisBVX.ContourPoint.AddContourPointRow(millingXDistance, millingYDistance, centerY, thisContourRow)


                    ' Then route the rest of the oval contour
                    For arcHalf As Integer = 1 To 2
                        ' Move across the short side to the end of the arc
                        millingYDistance = millingYDistance * -1
                        ' Each pass writes one arc across the short side and one along the long
                        ' side. The flat side is also written as an arc, using the configured flat
                        ' radius. For the 120 x 40 example the points are (-40,10) at radius 10,
                        ' then (40,10) at the flat radius, then (40,-10) at radius 10, then back
                        ' to (-40,-10).
                        Me._thisBVX.ContourArcEndPoint.AddContourArcEndPointRow(thisArcPoint, millingXDistance, millingYDistance, centerY, "rotCW", thisContourRow)
                        ' Now move to the next flat point
                        millingXDistance = millingXDistance * -1
                        Me._thisBVX.ContourArcEndPoint.AddContourArcEndPointRow(thisFlatPoint, millingXDistance, millingYDistance, centerY, "rotCW", thisContourRow)
                    Next

                Else
                    ' Nothing... and that's OK.
                End If

            Loop While ovalCutIter.MoveNext
        End If

    End Sub

    Private Sub SetBVXCircularCuts(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim topToBottomDistance As Double
        Dim fromSide As Double
        Dim roundCutIter As XPath.XPathNodeIterator = Me.pThisWOF.GetRoundCutIterator(MLnodeIter)
        Dim holeDiameter As Double
        Dim cutDistance As Double
        Dim millingRadius As Double
        If roundCutIter.Count > 0 Then
            Do
                holeDiameter = Me.ConvertToMillimeters(Me.pThisWOF.GetMLHoleDiameter(roundCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(roundCutIter))
                cutDistance = Me.ConvertToMillimeters(Me.pThisWOF.GetMLDistanceAlongTheJoist(roundCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(roundCutIter))
                fromSide = Me.ConvertToMillimeters(Me.pThisWOF.GetMLDistanceFromTopOfJoist(roundCutIter), Me.pThisWOF.GetMLUnitOfMeasurement(roundCutIter))
                topToBottomDistance = Me._partWidth
                ' A round hole becomes a single drilling of the hole diameter when it is no wider
                ' than the tool, or whenever contour operations are off. Only larger holes are
                ' milled as a contour.
                If holeDiameter <= Me._millingDiameter Or (Not Me._useContourOps) Then
                    Me._thisBVX.Drilling.AddDrillingRow(3, holeDiameter, holeDiameter, _
                                               Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillAngle.Name).Value, _
                                                Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillBevel.Name).Value, _
                                                cutDistance, fromSide, 0, Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillDepth.Name).Value, _
                                                Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillCSDepth.Name).Value, _
                                               "False", thisOperationRow)
                Else
                    ' Radius of the hole
                    millingRadius = holeDiameter / 2

                    Dim thisContourRow As BVXDataSet.ContourRow
                    Dim thisDrillRadius As Double
                    Dim millingXDistance As Double
                    Dim millingYDistance As Double
                    Dim centerY As Double

                    ' Create the contour operation row
                    thisContourRow = Me._thisBVX.Contour.AddContourRow(3, fromSide, 0, cutDistance, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillAngle.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillBevel.Name).Value, _
                        Me._contourToolID, "False", thisOperationRow)

                    ' Calculate the relative coordinates of the contoured hole
                    ' Start with the radius of the routing bit which represents 1/2 the kerf
                    thisDrillRadius = Me._millingDiameter / 2
                    ' The path starts straight ahead of the hole center, on the circle the tool
                    ' center follows. Example: a 60 mm hole with a 20 mm tool starts at (0, 20),
                    ' and the full 0 to 360 degree arc keeps radius 20.
                    millingXDistance = 0
                    ' The starting point lies on the circle that the center of the routing bit follows
                    millingYDistance = millingRadius - thisDrillRadius
                    centerY = 0

                    ' Create the Work Plane record and sub-record attached to the contour operation
                    Me._thisBVX.ParameterWorkPlane.AddParameterWorkPlaneRow(Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillAngle.Name).Value, _
                                Me._cvf.GetConfigValue(Constants.Configs.HundeggerDrillBevel.Name).Value, _
                                millingXDistance, millingYDistance, centerY, thisContourRow)

                    ' Then the sub-record for the contour point
                    Me._thisBVX.ContourPoint.AddContourPointRow(millingXDistance, millingYDistance, centerY, thisContourRow)

                    ' Then the sub-record for the milling speed
                    Me._thisBVX.ParameterSpeed.AddParameterSpeedRow(Me._millingSpeed, millingXDistance, millingYDistance, centerY, thisContourRow)

                    ' Then the sub-record for the depth
                    Me._thisBVX.ParameterDepth.AddParameterDepthRow(Me._partWidth, millingXDistance, millingYDistance, centerY, thisContourRow)

                    ' And finally work through the rest of the contour which, in this case, is a circle...
                    Me._thisBVX.ContourArcAngle.AddContourArcAngleRow(millingRadius - thisDrillRadius, 0, 360, "rotCW", thisContourRow)

                End If

            Loop While roundCutIter.MoveNext
        End If

    End Sub

    Private Sub SetBVXMarkings(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim markOpIter As XPath.XPathNodeIterator = Me.pThisWOF.GetMarkingOperationsIterator(MLnodeIter)
        If markOpIter.Count > 0 Then

            Do
                ' Set carting label information
                Me.SetBVXCartingLabels(markOpIter, thisOperationRow)

                ' Set plot member label information
                Me.SetBVXPlotMemberLabels(markOpIter, thisOperationRow)

                ' Set user-defined member label information
                Me.SetBVXUserMemberLabels(markOpIter, thisOperationRow)

                ' Set single mark lines
                Me.SetBVXSingleMarks(markOpIter, thisOperationRow)

                ' Set double mark lines
                Me.SetBVXDoubleMarks(markOpIter, thisOperationRow)

                ' Set intersect label information
                Me.SetBVXIntersectLabels(markOpIter, thisOperationRow)

                ' Set hole label information
                Me.SetBVXHoleLabels(markOpIter, thisOperationRow)

                ' Set accessory label information
                Me.SetBVXAccessoryLabels(markOpIter, thisOperationRow)

            Loop While markOpIter.MoveNext
        End If

    End Sub

    Private Sub SetBVXAccessoryLabels(ByRef markOpIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisLabelIter As XPath.XPathNodeIterator = Me.pThisWOF.GetAccessoryLabelIterator(markOpIter)
        If thisLabelIter.Count > 0 Then
            Do
                Me.SetBVXGenericLabel(thisLabelIter, _
                                      Me._cvf.GetConfigValue(Constants.Configs.HundeggerOffsetAccLabel.Name).Value, _
                                        thisOperationRow)
            Loop While thisLabelIter.MoveNext
        End If
    End Sub

    Private Sub SetBVXCartingLabels(ByRef markOpIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisLabelIter As XPath.XPathNodeIterator = Me.pThisWOF.GetCartingLabelIterator(markOpIter)
        If thisLabelIter.Count > 0 Then
            Do
                Me.SetBVXGenericLabel(thisLabelIter, _
                                      Me._cvf.GetConfigValue(Constants.Configs.HundeggerOffsetCartingLabel.Name).Value, _
                                        thisOperationRow)
            Loop While thisLabelIter.MoveNext
        End If
    End Sub

    Private Sub SetBVXHoleLabels(ByRef markOpIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisLabelIter As XPath.XPathNodeIterator = Me.pThisWOF.GetHoleLabelIterator(markOpIter)
        If thisLabelIter.Count > 0 Then
            Do
                Me.SetBVXGenericLabel(thisLabelIter, _
                                      Me._cvf.GetConfigValue(Constants.Configs.HundeggerOffsetHoleLabel.Name).Value, _
                                        thisOperationRow)
            Loop While thisLabelIter.MoveNext
        End If
    End Sub

    Private Sub SetBVXIntersectLabels(ByRef markOpIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisLabelIter As XPath.XPathNodeIterator = Me.pThisWOF.GetIntersectLabelIterator(markOpIter)
        If thisLabelIter.Count > 0 Then
            Do
                Me.SetBVXGenericLabel(thisLabelIter, _
                                      Me._cvf.GetConfigValue(Constants.Configs.HundeggerOffsetIntersectLabel.Name).Value, _
                                        thisOperationRow)
            Loop While thisLabelIter.MoveNext
        End If
    End Sub

    Private Sub SetBVXPlotMemberLabels(ByRef markOpIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisLabelIter As XPath.XPathNodeIterator = Me.pThisWOF.GetPlotMemberLabelIterator(markOpIter)
        If thisLabelIter.Count > 0 Then
            Do
                Me.SetBVXGenericLabel(thisLabelIter, _
                                      Me._cvf.GetConfigValue(Constants.Configs.HundeggerOffsetMemberLabel.Name).Value, _
                                        thisOperationRow)
            Loop While thisLabelIter.MoveNext
        End If
    End Sub

    Private Sub SetBVXUserMemberLabels(ByRef markOpIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisLabelIter As XPath.XPathNodeIterator = Me.pThisWOF.GetUserMemberLabelIterator(markOpIter)
        If thisLabelIter.Count > 0 Then
            Do
                ' User member labels use the same offset setting as plot member labels.
                Me.SetBVXGenericLabel(thisLabelIter, _
                                      Me._cvf.GetConfigValue(Constants.Configs.HundeggerOffsetMemberLabel.Name).Value, _
                                        thisOperationRow)
            Loop While thisLabelIter.MoveNext
        End If
    End Sub

    Private Sub SetBVXGenericLabel(ByRef thisLabelIter As XPath.XPathNodeIterator, _
                                   ByVal labelOffset As Double, _
                                    ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim labelText As String = Me.pThisWOF.GetMLTextForLabel(thisLabelIter)
        Dim labelAlign As String = Me.pThisWOF.GetMLJustification(thisLabelIter)
        Dim labelSide As Integer = Me.pThisWOF.GetMLReferenceSide(thisLabelIter)
        Dim textDirection As String = Me.pThisWOF.GetMLTextDirection(thisLabelIter)
        Dim fontName As String = Me.pThisWOF.GetMLFont(thisLabelIter)
        ' The offset is added after conversion, so it is in millimeters. Example: a mark at 12
        ' inches is 304.8 mm, and with an offset of 50 the label sits at 354.8 mm.
        Dim alongJoistDist As Double = Me.ConvertToMillimeters(Me.pThisWOF.GetMLLengthToMark(thisLabelIter), Me.pThisWOF.GetMLUnitOfMeasurement(thisLabelIter)) + labelOffset
        ' Labels and marks are always placed at zero from the top.
        Dim fromTopDist As Double = 0
        ' An empty justification falls back to the configured label alignment.
        If labelAlign.Length = 0 Then
            labelAlign = Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMLabelAlignment.Name).Value
        End If

        ' Fix alignment to be OO.BVX compliant
        If labelAlign.Equals("left") Then
            labelAlign = "Left"
        End If

        If labelAlign.Equals("centered") Then
            labelAlign = "Center"
        End If


        If labelAlign.Equals("right") Then
            labelAlign = "Right"
        End If

        ' Truncate the label if it exceeds the maximum allowed length
        If labelText.Length > CInt(Me._cvf.GetConfigValue(Constants.Configs.LabelMaxLength.Name).Value) Then
            labelText = labelText.Substring(0, Me._cvf.GetConfigValue(Constants.Configs.LabelMaxLength.Name).Value)
        End If
        ' Add the TextOutput record - attachments are auto-generated
        Me._thisBVX.TextOutput.AddTextOutputRow( _
            labelText, labelSide, fromTopDist, alongJoistDist, textDirection, labelAlign, _
            Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMLabelHeight.Name).Value, _
            Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMLabelPlacement.Name).Value, _
            Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMLabelAngle.Name).Value, _
            fontName, "False", thisOperationRow)
    End Sub

    Private Sub SetBVXSingleMarks(ByRef markOpIter As XPath.XPathNodeIterator, ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisMarkIter As XPath.XPathNodeIterator = Me.pThisWOF.GetSingleMarkIterator(markOpIter)
        If thisMarkIter.Count > 0 Then

            Do
                Me.SetBVXGenericMark(thisMarkIter, thisOperationRow)
            Loop While thisMarkIter.MoveNext
        End If

    End Sub

    Private Sub SetBVXDoubleMarks(ByRef markOpIter As XPath.XPathNodeIterator, _
                                  ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim thisMarkIter As XPath.XPathNodeIterator = Me.pThisWOF.GetDoubleMarkIterator(markOpIter)
        If thisMarkIter.Count > 0 Then
            Do
                Me.SetBVXGenericMark(thisMarkIter, thisOperationRow)
            Loop While thisMarkIter.MoveNext
        End If

    End Sub

    ''' <summary>
    ''' Shared by single and double marks. With the marking pencil on, one Marking row carries both
    ''' positions. With it off, the first position always becomes a blank text output, and the
    ''' second does only when it is above zero.
    ''' </summary>
    Private Sub SetBVXGenericMark(ByRef markIter As XPath.XPathNodeIterator, _
                                  ByRef thisOperationRow As BVXDataSet.OperationsRow)
        Dim fromTopDist As Double = 0
        Dim secondAlongJoistDist As Double = 0
        Dim firstAlongJoistDist As Double
        Dim markSide As Integer
        ' Mark alignment comes only from configuration, not from the marking node.
        Dim labelAlign As String = Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkAlignment.Name).Value

        markSide = Me.pThisWOF.GetMLReferenceSide(markIter)
        ' Fix alignment to be OO.BVX compliant
        If labelAlign.Equals("left") Then
            labelAlign = "Left"
        End If

        If labelAlign.Equals("centered") Then
            labelAlign = "Center"
        End If


        If labelAlign.Equals("right") Then
            labelAlign = "Right"
        End If

        ' Set the "mark" values after automatic conversion to mm
        If Me.pThisWOF.GetMLLengthToMark1(markIter).Length > 0 Then
            firstAlongJoistDist = Me.ConvertToMillimeters(Me.pThisWOF.GetMLLengthToMark1(markIter), Me.pThisWOF.GetMLUnitOfMeasurement(markIter))
            ' The second mark is measured from the first. Example: a first mark at 24 inches
            ' (609.6 mm) plus a second distance of 1.5 inches (38.1 mm) puts the second mark at
            ' 647.7 mm.
            secondAlongJoistDist = firstAlongJoistDist + Me.ConvertToMillimeters(Me.pThisWOF.GetMLLengthToMark2(markIter), Me.pThisWOF.GetMLUnitOfMeasurement(markIter))
        Else
            ' When there is no first-mark value, only one position is used. The second stays 0,
            ' which below means no second mark.
            firstAlongJoistDist = Me.ConvertToMillimeters(Me.pThisWOF.GetMLLengthToMark(markIter), Me.pThisWOF.GetMLUnitOfMeasurement(markIter))
        End If
        ' Check if the marking pencil option is on
        If Not CBool(Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMUseMarkingPencil.Name).Value) Then
            ' No marking pencil - just record text info and let the operator use his/her intuition/craftsman skills...

            ' Add the TextOutput record - attachments are auto-generated
            Me._thisBVX.TextOutput.AddTextOutputRow( _
                        " ", markSide, fromTopDist, firstAlongJoistDist, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkDirection.Name).Value, labelAlign, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkHeight.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkPlacement.Name).Value, 0, Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkFontSize.Name).Value, _
                        System.Boolean.TrueString, thisOperationRow)
            ' Need to account for the conditions when there are two wall layers in one optimization... as will happen
            ' when a "double" is cut by only marking it - and then there will be two pieces of tape or string to hold
            ' on the board is the optmimization includes two layers.
            ' Most scenarios will have 1 or 2 walls/floors requiring requiring called out layers and will be adequately
            ' covered by the dual tape or tape and string camera.
            If secondAlongJoistDist > 0 Then
                ' Add the second mark at the other offset
                Me._thisBVX.TextOutput.AddTextOutputRow( _
                        " ", markSide, fromTopDist, secondAlongJoistDist, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkDirection.Name).Value, labelAlign, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkHeight.Name).Value, _
                        Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkPlacement.Name).Value, 0, Me._cvf.GetConfigValue(Constants.Configs.HundeggerLAMMarkFontSize.Name).Value, _
                        System.Boolean.TrueString, thisOperationRow)
            End If

        Else
            ' Pencil on - Add the Marking record - attachments are auto-generated
            Me._thisBVX.Marking.AddMarkingRow(markSide, fromTopDist, firstAlongJoistDist, 0, secondAlongJoistDist, thisOperationRow)
        End If


    End Sub

    Private Sub SetBVXBoards(ByRef MLnodeIter As XPath.XPathNodeIterator, ByRef thisJobRow As BVXDataSet.JobRow)

        ' Fill in the height and width information for the board information - same as the pieces.
        Dim boardHeight As Double
        Dim boardWidth As Double = Me._partWidth
        ' boardLength carries the part height and boardWidth the part width. The board's height
        ' field gets the optimized product length below.
        Dim boardLength As Double = Me._partHeight
        Dim boardIndex As Integer
        Dim initialOffcut As Double
        Dim partIndex As Integer
        Dim quantity As Integer
        ' Holds the stack IDs already written, so a stack with several results yields one board
        ' row.
        Dim doneStacks As New ArrayList
        Dim thisBoardRow As BVXDataSet.BoardRow

        Dim thisBoardsRow As BVXDataSet.BoardsRow = Me._thisBVX.Boards.AddBoardsRow(thisJobRow)

        ' The board index is the result's position in the collection. Indices therefore skip
        ' numbers where stacks repeat or results are not optimized.
        For boardIndex = 1 To Me._thisCollection.Count

            ' Prepulled pieces are not RecipeResults and have no board.
            If Me._thisCollection.Item(boardIndex).GetType Is GetType(PrepulledPieceCollection.PrepulledPiece) Then
                Continue For
            End If
            Dim thisOptimization As RecipeResults = CType(Me._thisCollection.Item(boardIndex), RecipeResults)
            Dim pieceArray() As Integer

            ' Don't add to board info if rest wood
            If thisOptimization.Optimized And Not doneStacks.Contains(thisOptimization.StackID) Then
                ' Set the general board value
                boardHeight = UnitConversion.GetInstance.Convert(CDbl(thisOptimization.ProdLen), RecipeBase.RECIPE_UOM, UOM.millimeter.Name.ToString)
                initialOffcut = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.InitialOffcut.Name).Value
                quantity = FindStackCount(thisOptimization.StackID)
                thisBoardRow = Me._thisBVX.Board.AddBoardRow(boardIndex, boardWidth, boardLength, boardHeight, "External", initialOffcut, quantity, thisBoardsRow)

                ' Add detail for each piece on the board
                For partIndex = 0 To thisOptimization.ProdCnt - 1
                    ' ProdCnt must not exceed the length of the array GetProdIx returns.
                    pieceArray = thisOptimization.GetProdIx
                    Me._thisBVX.BoardPart.AddBoardPartRow( _
                            Me._cvf.GetConfigValue(Constants.Configs.HundeggerBoardRotation.Name).Value, _
                            0, System.Boolean.FalseString, pieceArray(partIndex), thisBoardRow)
                Next

                ' Mark this stack as done.
                doneStacks.Add(thisOptimization.StackID)
            End If

        Next
    End Sub

    Private Function WriteBVXFile(ByRef WOnodeIter As XPath.XPathNodeIterator) As String
        Dim outputFileName As StringBuilder
        Dim workOrderName As String = Me.pThisWOF.GetWOName(WOnodeIter)
        outputFileName = New StringBuilder

        ' Nothing is inserted between the directory and the file name, so FinalDirectory must end
        ' with a path separator.
        outputFileName.Append(OutputDirectory.GetInstance.FinalDirectory)
        ' Special characters are replaced in the work order name only, not in the directory or
        ' extension.
        outputFileName.Append(OutputDirectory.GetInstance.ReplaceSpecialChars(workOrderName))
        outputFileName.Append(".")
        outputFileName.Append(Me._cvf.GetConfigValue(Constants.Configs.HundeggerBVXExtension.Name).Value)
        BVXDataSetToBVXfileAdapter.GetInstance.Adapt(Me._thisBVX, outputFileName.ToString)
        Return outputFileName.ToString
    End Function
#End Region

#Region "Helper Routines"

    'Converts and formats the measurement
    Private Function ConvertToMillimeters(ByVal strMeasure As String, _
                                         ByVal thisUOM As String) As Double

        ' Formatting with "00.0" and parsing back rounds to one decimal place. Example: 0.3 inches
        ' is 7.62 mm, formatted as "07.6" and returned as 7.6. Format and CDbl both use the
        ' current culture, so the decimal separator round-trips.
        Return CDbl(Format(UnitConversion.GetInstance.Convert(strMeasure, _
                                                            thisUOM, _
                                                            UOM.millimeter.Name.ToString, _
                                                            CType(BAD_DOUBLE, Double)), _
                          "00.0"))
    End Function

    ''' <summary>
    ''' prodIx arrives as a boxed Integer. Array.BinarySearch compares it with the Integer elements
    ''' through IComparable.
    ''' </summary>
    Private Function CheckForStackedParts(ByVal prodIx As Object) As Boolean
        For Each resultRecord As Object In Me._thisCollection
            ' Prepulled pieces are not RecipeResults and would fail the cast below.
            If resultRecord.GetType Is GetType(PrepulledPieceCollection.PrepulledPiece) Then
                Continue For
            End If
            Dim thisResult As RecipeResults = CType(resultRecord, RecipeResults)

            Dim thisPieceArray() As Integer = thisResult.GetProdIx
            ' BinarySearch needs a sorted array, so each result's indices are sorted before
            ' searching.
            Array.Sort(thisPieceArray)
            ' The piece belongs to a stack if it is found in a result whose stack holds more than one board
            If Array.BinarySearch(thisPieceArray, prodIx) >= 0 And FindStackCount(thisResult.StackID) > 1 Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Counts the collection entries that share the stack ID, so three results in one stack give 3.
    ''' Prepulled pieces are never counted.
    ''' </summary>
    Private Function FindStackCount(ByVal stackID As Integer) As Integer

        Dim finishedCount As Integer = 0

        'each rr in the collection
        For Each resultRecord As Object In Me._thisCollection
            ' Prepulled pieces are not RecipeResults and would fail the cast below.
            If Not resultRecord.GetType Is GetType(PrepulledPieceCollection.PrepulledPiece) Then
                Dim thisRR As RecipeResults = CType(resultRecord, RecipeResults)
                If thisRR.StackID = stackID Then
                    finishedCount = finishedCount + 1
                End If
            End If
        Next
        Return finishedCount
    End Function

#End Region

End Class
