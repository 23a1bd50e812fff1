Imports System.Xml
Imports System.IO

Partial Public Class BVXDataSet
    Inherits DataSet

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        Me.Reset
        Dim ds As DataSet = New DataSet()
        ds.ReadXml(reader)
        If (Not (ds.Tables("Job")) Is Nothing) Then
            Me.Tables.Add(New JobDataTable(ds.Tables("Job")))
        End If
        If (Not (ds.Tables("AttDefs")) Is Nothing) Then
            Me.Tables.Add(New AttDefsDataTable(ds.Tables("AttDefs")))
        End If
        If (Not (ds.Tables("AttDef")) Is Nothing) Then
            Me.Tables.Add(New AttDefDataTable(ds.Tables("AttDef")))
        End If
        If (Not (ds.Tables("Parts")) Is Nothing) Then
            Me.Tables.Add(New PartsDataTable(ds.Tables("Parts")))
        End If
        If (Not (ds.Tables("Part")) Is Nothing) Then
            Me.Tables.Add(New PartDataTable(ds.Tables("Part")))
        End If
        If (Not (ds.Tables("Operations")) Is Nothing) Then
            Me.Tables.Add(New OperationsDataTable(ds.Tables("Operations")))
        End If
        If (Not (ds.Tables("SawCut")) Is Nothing) Then
            Me.Tables.Add(New SawCutDataTable(ds.Tables("SawCut")))
        End If
        If (Not (ds.Tables("HipRidgeCut")) Is Nothing) Then
            Me.Tables.Add(New HipRidgeCutDataTable(ds.Tables("HipRidgeCut")))
        End If
        If (Not (ds.Tables("Drilling")) Is Nothing) Then
            Me.Tables.Add(New DrillingDataTable(ds.Tables("Drilling")))
        End If
        If (Not (ds.Tables("BirdsMouth")) Is Nothing) Then
            Me.Tables.Add(New BirdsMouthDataTable(ds.Tables("BirdsMouth")))
        End If
        If (Not (ds.Tables("BvnMacro")) Is Nothing) Then
            Me.Tables.Add(New BvnMacroDataTable(ds.Tables("BvnMacro")))
        End If
        If (Not (ds.Tables("ComplexProfile")) Is Nothing) Then
            Me.Tables.Add(New ComplexProfileDataTable(ds.Tables("ComplexProfile")))
        End If
        If (Not (ds.Tables("Marking")) Is Nothing) Then
            Me.Tables.Add(New MarkingDataTable(ds.Tables("Marking")))
        End If
        If (Not (ds.Tables("Mortise")) Is Nothing) Then
            Me.Tables.Add(New MortiseDataTable(ds.Tables("Mortise")))
        End If
        If (Not (ds.Tables("TextOutput")) Is Nothing) Then
            Me.Tables.Add(New TextOutputDataTable(ds.Tables("TextOutput")))
        End If
        If (Not (ds.Tables("AutoText")) Is Nothing) Then
            Me.Tables.Add(New AutoTextDataTable(ds.Tables("AutoText")))
        End If
        If (Not (ds.Tables("Lap")) Is Nothing) Then
            Me.Tables.Add(New LapDataTable(ds.Tables("Lap")))
        End If
        If (Not (ds.Tables("Housing")) Is Nothing) Then
            Me.Tables.Add(New HousingDataTable(ds.Tables("Housing")))
        End If
        If (Not (ds.Tables("Tenon")) Is Nothing) Then
            Me.Tables.Add(New TenonDataTable(ds.Tables("Tenon")))
        End If
        If (Not (ds.Tables("Contour")) Is Nothing) Then
            Me.Tables.Add(New ContourDataTable(ds.Tables("Contour")))
        End If
        If (Not (ds.Tables("ParameterWorkPlane")) Is Nothing) Then
            Me.Tables.Add(New ParameterWorkPlaneDataTable(ds.Tables("ParameterWorkPlane")))
        End If
        If (Not (ds.Tables("ContourPoint")) Is Nothing) Then
            Me.Tables.Add(New ContourPointDataTable(ds.Tables("ContourPoint")))
        End If
        If (Not (ds.Tables("ParameterSpeed")) Is Nothing) Then
            Me.Tables.Add(New ParameterSpeedDataTable(ds.Tables("ParameterSpeed")))
        End If
        If (Not (ds.Tables("ParameterRadiusCorrection")) Is Nothing) Then
            Me.Tables.Add(New ParameterRadiusCorrectionDataTable(ds.Tables("ParameterRadiusCorrection")))
        End If
        If (Not (ds.Tables("ParameterDepth")) Is Nothing) Then
            Me.Tables.Add(New ParameterDepthDataTable(ds.Tables("ParameterDepth")))
        End If
        If (Not (ds.Tables("ContourLine")) Is Nothing) Then
            Me.Tables.Add(New ContourLineDataTable(ds.Tables("ContourLine")))
        End If
        If (Not (ds.Tables("ContourArcEndPoint")) Is Nothing) Then
            Me.Tables.Add(New ContourArcEndPointDataTable(ds.Tables("ContourArcEndPoint")))
        End If
        If (Not (ds.Tables("ContourArcEndCenterPoint")) Is Nothing) Then
            Me.Tables.Add(New ContourArcEndCenterPointDataTable(ds.Tables("ContourArcEndCenterPoint")))
        End If
        If (Not (ds.Tables("ContourArcAngle")) Is Nothing) Then
            Me.Tables.Add(New ContourArcAngleDataTable(ds.Tables("ContourArcAngle")))
        End If
        If (Not (ds.Tables("ContourArcMidPoint")) Is Nothing) Then
            Me.Tables.Add(New ContourArcMidPointDataTable(ds.Tables("ContourArcMidPoint")))
        End If
        If (Not (ds.Tables("BeamEndContourMilling")) Is Nothing) Then
            Me.Tables.Add(New BeamEndContourMillingDataTable(ds.Tables("BeamEndContourMilling")))
        End If
        If (Not (ds.Tables("ArchCut")) Is Nothing) Then
            Me.Tables.Add(New ArchCutDataTable(ds.Tables("ArchCut")))
        End If
        If (Not (ds.Tables("LayoutLine")) Is Nothing) Then
            Me.Tables.Add(New LayoutLineDataTable(ds.Tables("LayoutLine")))
        End If
        If (Not (ds.Tables("ProfileContour")) Is Nothing) Then
            Me.Tables.Add(New ProfileContourDataTable(ds.Tables("ProfileContour")))
        End If
        If (Not (ds.Tables("RidgeLap")) Is Nothing) Then
            Me.Tables.Add(New RidgeLapDataTable(ds.Tables("RidgeLap")))
        End If
        If (Not (ds.Tables("RoofOverhang")) Is Nothing) Then
            Me.Tables.Add(New RoofOverhangDataTable(ds.Tables("RoofOverhang")))
        End If
        If (Not (ds.Tables("VCut")) Is Nothing) Then
            Me.Tables.Add(New VCutDataTable(ds.Tables("VCut")))
        End If
        If (Not (ds.Tables("DovetailTenon")) Is Nothing) Then
            Me.Tables.Add(New DovetailTenonDataTable(ds.Tables("DovetailTenon")))
        End If
        If (Not (ds.Tables("DovetailMortise")) Is Nothing) Then
            Me.Tables.Add(New DovetailMortiseDataTable(ds.Tables("DovetailMortise")))
        End If
        If (Not (ds.Tables("House")) Is Nothing) Then
            Me.Tables.Add(New HouseDataTable(ds.Tables("House")))
        End If
        If (Not (ds.Tables("SawDado")) Is Nothing) Then
            Me.Tables.Add(New SawDadoDataTable(ds.Tables("SawDado")))
        End If
        If (Not (ds.Tables("DimOffsetValues")) Is Nothing) Then
            Me.Tables.Add(New DimOffsetValuesDataTable(ds.Tables("DimOffsetValues")))
        End If
        If (Not (ds.Tables("DimOffsetReference")) Is Nothing) Then
            Me.Tables.Add(New DimOffsetReferenceDataTable(ds.Tables("DimOffsetReference")))
        End If
        If (Not (ds.Tables("UnknownOperation")) Is Nothing) Then
            Me.Tables.Add(New UnknownOperationDataTable(ds.Tables("UnknownOperation")))
        End If
        If (Not (ds.Tables("Boards")) Is Nothing) Then
            Me.Tables.Add(New BoardsDataTable(ds.Tables("Boards")))
        End If
        If (Not (ds.Tables("Board")) Is Nothing) Then
            Me.Tables.Add(New BoardDataTable(ds.Tables("Board")))
        End If
        If (Not (ds.Tables("BoardPart")) Is Nothing) Then
            Me.Tables.Add(New BoardPartDataTable(ds.Tables("BoardPart")))
        End If
        Me.DataSetName = ds.DataSetName
        Me.Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
        Me.InitVars
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As MemoryStream = New MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        Me.tableJob = CType(Me.Tables("Job"),JobDataTable)
        If (Not (Me.tableJob) Is Nothing) Then
            Me.tableJob.InitVars
        End If
        Me.tableAttDefs = CType(Me.Tables("AttDefs"),AttDefsDataTable)
        If (Not (Me.tableAttDefs) Is Nothing) Then
            Me.tableAttDefs.InitVars
        End If
        Me.tableAttDef = CType(Me.Tables("AttDef"),AttDefDataTable)
        If (Not (Me.tableAttDef) Is Nothing) Then
            Me.tableAttDef.InitVars
        End If
        Me.tableParts = CType(Me.Tables("Parts"),PartsDataTable)
        If (Not (Me.tableParts) Is Nothing) Then
            Me.tableParts.InitVars
        End If
        Me.tablePart = CType(Me.Tables("Part"),PartDataTable)
        If (Not (Me.tablePart) Is Nothing) Then
            Me.tablePart.InitVars
        End If
        Me.tableOperations = CType(Me.Tables("Operations"),OperationsDataTable)
        If (Not (Me.tableOperations) Is Nothing) Then
            Me.tableOperations.InitVars
        End If
        Me.tableSawCut = CType(Me.Tables("SawCut"),SawCutDataTable)
        If (Not (Me.tableSawCut) Is Nothing) Then
            Me.tableSawCut.InitVars
        End If
        Me.tableHipRidgeCut = CType(Me.Tables("HipRidgeCut"),HipRidgeCutDataTable)
        If (Not (Me.tableHipRidgeCut) Is Nothing) Then
            Me.tableHipRidgeCut.InitVars
        End If
        Me.tableDrilling = CType(Me.Tables("Drilling"),DrillingDataTable)
        If (Not (Me.tableDrilling) Is Nothing) Then
            Me.tableDrilling.InitVars
        End If
        Me.tableBirdsMouth = CType(Me.Tables("BirdsMouth"),BirdsMouthDataTable)
        If (Not (Me.tableBirdsMouth) Is Nothing) Then
            Me.tableBirdsMouth.InitVars
        End If
        Me.tableBvnMacro = CType(Me.Tables("BvnMacro"),BvnMacroDataTable)
        If (Not (Me.tableBvnMacro) Is Nothing) Then
            Me.tableBvnMacro.InitVars
        End If
        Me.tableComplexProfile = CType(Me.Tables("ComplexProfile"),ComplexProfileDataTable)
        If (Not (Me.tableComplexProfile) Is Nothing) Then
            Me.tableComplexProfile.InitVars
        End If
        Me.tableMarking = CType(Me.Tables("Marking"),MarkingDataTable)
        If (Not (Me.tableMarking) Is Nothing) Then
            Me.tableMarking.InitVars
        End If
        Me.tableMortise = CType(Me.Tables("Mortise"),MortiseDataTable)
        If (Not (Me.tableMortise) Is Nothing) Then
            Me.tableMortise.InitVars
        End If
        Me.tableTextOutput = CType(Me.Tables("TextOutput"),TextOutputDataTable)
        If (Not (Me.tableTextOutput) Is Nothing) Then
            Me.tableTextOutput.InitVars
        End If
        Me.tableAutoText = CType(Me.Tables("AutoText"),AutoTextDataTable)
        If (Not (Me.tableAutoText) Is Nothing) Then
            Me.tableAutoText.InitVars
        End If
        Me.tableLap = CType(Me.Tables("Lap"),LapDataTable)
        If (Not (Me.tableLap) Is Nothing) Then
            Me.tableLap.InitVars
        End If
        Me.tableHousing = CType(Me.Tables("Housing"),HousingDataTable)
        If (Not (Me.tableHousing) Is Nothing) Then
            Me.tableHousing.InitVars
        End If
        Me.tableTenon = CType(Me.Tables("Tenon"),TenonDataTable)
        If (Not (Me.tableTenon) Is Nothing) Then
            Me.tableTenon.InitVars
        End If
        Me.tableContour = CType(Me.Tables("Contour"),ContourDataTable)
        If (Not (Me.tableContour) Is Nothing) Then
            Me.tableContour.InitVars
        End If
        Me.tableParameterWorkPlane = CType(Me.Tables("ParameterWorkPlane"),ParameterWorkPlaneDataTable)
        If (Not (Me.tableParameterWorkPlane) Is Nothing) Then
            Me.tableParameterWorkPlane.InitVars
        End If
        Me.tableContourPoint = CType(Me.Tables("ContourPoint"),ContourPointDataTable)
        If (Not (Me.tableContourPoint) Is Nothing) Then
            Me.tableContourPoint.InitVars
        End If
        Me.tableParameterSpeed = CType(Me.Tables("ParameterSpeed"),ParameterSpeedDataTable)
        If (Not (Me.tableParameterSpeed) Is Nothing) Then
            Me.tableParameterSpeed.InitVars
        End If
        Me.tableParameterRadiusCorrection = CType(Me.Tables("ParameterRadiusCorrection"),ParameterRadiusCorrectionDataTable)
        If (Not (Me.tableParameterRadiusCorrection) Is Nothing) Then
            Me.tableParameterRadiusCorrection.InitVars
        End If
        Me.tableParameterDepth = CType(Me.Tables("ParameterDepth"),ParameterDepthDataTable)
        If (Not (Me.tableParameterDepth) Is Nothing) Then
            Me.tableParameterDepth.InitVars
        End If
        Me.tableContourLine = CType(Me.Tables("ContourLine"),ContourLineDataTable)
        If (Not (Me.tableContourLine) Is Nothing) Then
            Me.tableContourLine.InitVars
        End If
        Me.tableContourArcEndPoint = CType(Me.Tables("ContourArcEndPoint"),ContourArcEndPointDataTable)
        If (Not (Me.tableContourArcEndPoint) Is Nothing) Then
            Me.tableContourArcEndPoint.InitVars
        End If
        Me.tableContourArcEndCenterPoint = CType(Me.Tables("ContourArcEndCenterPoint"),ContourArcEndCenterPointDataTable)
        If (Not (Me.tableContourArcEndCenterPoint) Is Nothing) Then
            Me.tableContourArcEndCenterPoint.InitVars
        End If
        Me.tableContourArcAngle = CType(Me.Tables("ContourArcAngle"),ContourArcAngleDataTable)
        If (Not (Me.tableContourArcAngle) Is Nothing) Then
            Me.tableContourArcAngle.InitVars
        End If
        Me.tableContourArcMidPoint = CType(Me.Tables("ContourArcMidPoint"),ContourArcMidPointDataTable)
        If (Not (Me.tableContourArcMidPoint) Is Nothing) Then
            Me.tableContourArcMidPoint.InitVars
        End If
        Me.tableBeamEndContourMilling = CType(Me.Tables("BeamEndContourMilling"),BeamEndContourMillingDataTable)
        If (Not (Me.tableBeamEndContourMilling) Is Nothing) Then
            Me.tableBeamEndContourMilling.InitVars
        End If
        Me.tableArchCut = CType(Me.Tables("ArchCut"),ArchCutDataTable)
        If (Not (Me.tableArchCut) Is Nothing) Then
            Me.tableArchCut.InitVars
        End If
        Me.tableLayoutLine = CType(Me.Tables("LayoutLine"),LayoutLineDataTable)
        If (Not (Me.tableLayoutLine) Is Nothing) Then
            Me.tableLayoutLine.InitVars
        End If
        Me.tableProfileContour = CType(Me.Tables("ProfileContour"),ProfileContourDataTable)
        If (Not (Me.tableProfileContour) Is Nothing) Then
            Me.tableProfileContour.InitVars
        End If
        Me.tableRidgeLap = CType(Me.Tables("RidgeLap"),RidgeLapDataTable)
        If (Not (Me.tableRidgeLap) Is Nothing) Then
            Me.tableRidgeLap.InitVars
        End If
        Me.tableRoofOverhang = CType(Me.Tables("RoofOverhang"),RoofOverhangDataTable)
        If (Not (Me.tableRoofOverhang) Is Nothing) Then
            Me.tableRoofOverhang.InitVars
        End If
        Me.tableVCut = CType(Me.Tables("VCut"),VCutDataTable)
        If (Not (Me.tableVCut) Is Nothing) Then
            Me.tableVCut.InitVars
        End If
        Me.tableDovetailTenon = CType(Me.Tables("DovetailTenon"),DovetailTenonDataTable)
        If (Not (Me.tableDovetailTenon) Is Nothing) Then
            Me.tableDovetailTenon.InitVars
        End If
        Me.tableDovetailMortise = CType(Me.Tables("DovetailMortise"),DovetailMortiseDataTable)
        If (Not (Me.tableDovetailMortise) Is Nothing) Then
            Me.tableDovetailMortise.InitVars
        End If
        Me.tableHouse = CType(Me.Tables("House"),HouseDataTable)
        If (Not (Me.tableHouse) Is Nothing) Then
            Me.tableHouse.InitVars
        End If
        Me.tableSawDado = CType(Me.Tables("SawDado"),SawDadoDataTable)
        If (Not (Me.tableSawDado) Is Nothing) Then
            Me.tableSawDado.InitVars
        End If
        Me.tableDimOffsetValues = CType(Me.Tables("DimOffsetValues"),DimOffsetValuesDataTable)
        If (Not (Me.tableDimOffsetValues) Is Nothing) Then
            Me.tableDimOffsetValues.InitVars
        End If
        Me.tableDimOffsetReference = CType(Me.Tables("DimOffsetReference"),DimOffsetReferenceDataTable)
        If (Not (Me.tableDimOffsetReference) Is Nothing) Then
            Me.tableDimOffsetReference.InitVars
        End If
        Me.tableUnknownOperation = CType(Me.Tables("UnknownOperation"),UnknownOperationDataTable)
        If (Not (Me.tableUnknownOperation) Is Nothing) Then
            Me.tableUnknownOperation.InitVars
        End If
        Me.tableBoards = CType(Me.Tables("Boards"),BoardsDataTable)
        If (Not (Me.tableBoards) Is Nothing) Then
            Me.tableBoards.InitVars
        End If
        Me.tableBoard = CType(Me.Tables("Board"),BoardDataTable)
        If (Not (Me.tableBoard) Is Nothing) Then
            Me.tableBoard.InitVars
        End If
        Me.tableBoardPart = CType(Me.Tables("BoardPart"),BoardPartDataTable)
        If (Not (Me.tableBoardPart) Is Nothing) Then
            Me.tableBoardPart.InitVars
        End If
        Me.relationAttDefs_AttDef = Me.Relations("AttDefs_AttDef")
        Me.relationContour_ParameterWorkPlane = Me.Relations("Contour_ParameterWorkPlane")
        Me.relationContour_ContourPoint = Me.Relations("Contour_ContourPoint")
        Me.relationContour_ParameterSpeed = Me.Relations("Contour_ParameterSpeed")
        Me.relationContour_ParameterRadiusCorrection = Me.Relations("Contour_ParameterRadiusCorrection")
        Me.relationContour_ParameterDepth = Me.Relations("Contour_ParameterDepth")
        Me.relationContour_ContourLine = Me.Relations("Contour_ContourLine")
        Me.relationContour_ContourArcEndPoint = Me.Relations("Contour_ContourArcEndPoint")
        Me.relationContour_ContourArcEndCenterPoint = Me.Relations("Contour_ContourArcEndCenterPoint")
        Me.relationContour_ContourArcAngle = Me.Relations("Contour_ContourArcAngle")
        Me.relationContour_ContourArcMidPoint = Me.Relations("Contour_ContourArcMidPoint")
        Me.relationOperations_SawCut = Me.Relations("Operations_SawCut")
        Me.relationOperations_HipRidgeCut = Me.Relations("Operations_HipRidgeCut")
        Me.relationOperations_Drilling = Me.Relations("Operations_Drilling")
        Me.relationOperations_BirdsMouth = Me.Relations("Operations_BirdsMouth")
        Me.relationOperations_BvnMacro = Me.Relations("Operations_BvnMacro")
        Me.relationOperations_ComplexProfile = Me.Relations("Operations_ComplexProfile")
        Me.relationOperations_Marking = Me.Relations("Operations_Marking")
        Me.relationOperations_Mortise = Me.Relations("Operations_Mortise")
        Me.relationOperations_TextOutput = Me.Relations("Operations_TextOutput")
        Me.relationOperations_AutoText = Me.Relations("Operations_AutoText")
        Me.relationOperations_Lap = Me.Relations("Operations_Lap")
        Me.relationOperations_Housing = Me.Relations("Operations_Housing")
        Me.relationOperations_Tenon = Me.Relations("Operations_Tenon")
        Me.relationOperations_Contour = Me.Relations("Operations_Contour")
        Me.relationOperations_BeamEndContourMilling = Me.Relations("Operations_BeamEndContourMilling")
        Me.relationOperations_ArchCut = Me.Relations("Operations_ArchCut")
        Me.relationOperations_LayoutLine = Me.Relations("Operations_LayoutLine")
        Me.relationOperations_ProfileContour = Me.Relations("Operations_ProfileContour")
        Me.relationOperations_RidgeLap = Me.Relations("Operations_RidgeLap")
        Me.relationOperations_RoofOverhang = Me.Relations("Operations_RoofOverhang")
        Me.relationOperations_VCut = Me.Relations("Operations_VCut")
        Me.relationOperations_DovetailTenon = Me.Relations("Operations_DovetailTenon")
        Me.relationOperations_DovetailMortise = Me.Relations("Operations_DovetailMortise")
        Me.relationOperations_House = Me.Relations("Operations_House")
        Me.relationOperations_SawDado = Me.Relations("Operations_SawDado")
        Me.relationOperations_DimOffsetValues = Me.Relations("Operations_DimOffsetValues")
        Me.relationOperations_DimOffsetReference = Me.Relations("Operations_DimOffsetReference")
        Me.relationOperations_UnknownOperation = Me.Relations("Operations_UnknownOperation")
        Me.relationPart_Operations = Me.Relations("Part_Operations")
        Me.relationParts_Part = Me.Relations("Parts_Part")
        Me.relationBoard_BoardPart = Me.Relations("Board_BoardPart")
        Me.relationBoards_Board = Me.Relations("Boards_Board")
        Me.relationJob_AttDefs = Me.Relations("Job_AttDefs")
        Me.relationJob_Parts = Me.Relations("Job_Parts")
        Me.relationJob_Boards = Me.Relations("Job_Boards")
    End Sub

End Class
