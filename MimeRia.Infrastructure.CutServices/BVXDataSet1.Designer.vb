Option Strict Off
Option Explicit On

Partial Public Class BVXDataSet
    Inherits Global.System.Data.DataSet
    
    Private Sub InitClass()
        Me.DataSetName = "BVXDataSet"
        Me.Prefix = ""
        Me.Namespace = ""
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.CaseSensitive = false
        Me.EnforceConstraints = true
        
        Me.tableJob = New JobDataTable()
        Me.Tables.Add(Me.tableJob)
        Me.tableAttDefs = New AttDefsDataTable()
        Me.Tables.Add(Me.tableAttDefs)
        Me.tableAttDef = New AttDefDataTable()
        Me.Tables.Add(Me.tableAttDef)
        Me.tableParts = New PartsDataTable()
        Me.Tables.Add(Me.tableParts)
        Me.tablePart = New PartDataTable()
        Me.Tables.Add(Me.tablePart)
        Me.tableOperations = New OperationsDataTable()
        Me.Tables.Add(Me.tableOperations)
        Me.tableSawCut = New SawCutDataTable()
        Me.Tables.Add(Me.tableSawCut)
        Me.tableHipRidgeCut = New HipRidgeCutDataTable()
        Me.Tables.Add(Me.tableHipRidgeCut)
        Me.tableDrilling = New DrillingDataTable()
        Me.Tables.Add(Me.tableDrilling)
        Me.tableBirdsMouth = New BirdsMouthDataTable()
        Me.Tables.Add(Me.tableBirdsMouth)
        Me.tableBvnMacro = New BvnMacroDataTable()
        Me.Tables.Add(Me.tableBvnMacro)
        Me.tableComplexProfile = New ComplexProfileDataTable()
        Me.Tables.Add(Me.tableComplexProfile)
        Me.tableMarking = New MarkingDataTable()
        Me.Tables.Add(Me.tableMarking)
        Me.tableMortise = New MortiseDataTable()
        Me.Tables.Add(Me.tableMortise)
        Me.tableTextOutput = New TextOutputDataTable()
        Me.Tables.Add(Me.tableTextOutput)
        Me.tableAutoText = New AutoTextDataTable()
        Me.Tables.Add(Me.tableAutoText)
        Me.tableLap = New LapDataTable()
        Me.Tables.Add(Me.tableLap)
        Me.tableHousing = New HousingDataTable()
        Me.Tables.Add(Me.tableHousing)
        Me.tableTenon = New TenonDataTable()
        Me.Tables.Add(Me.tableTenon)
        Me.tableContour = New ContourDataTable()
        Me.Tables.Add(Me.tableContour)
        Me.tableParameterWorkPlane = New ParameterWorkPlaneDataTable()
        Me.Tables.Add(Me.tableParameterWorkPlane)
        Me.tableContourPoint = New ContourPointDataTable()
        Me.Tables.Add(Me.tableContourPoint)
        Me.tableParameterSpeed = New ParameterSpeedDataTable()
        Me.Tables.Add(Me.tableParameterSpeed)
        Me.tableParameterRadiusCorrection = New ParameterRadiusCorrectionDataTable()
        Me.Tables.Add(Me.tableParameterRadiusCorrection)
        Me.tableParameterDepth = New ParameterDepthDataTable()
        Me.Tables.Add(Me.tableParameterDepth)
        Me.tableContourLine = New ContourLineDataTable()
        Me.Tables.Add(Me.tableContourLine)
        Me.tableContourArcEndPoint = New ContourArcEndPointDataTable()
        Me.Tables.Add(Me.tableContourArcEndPoint)
        Me.tableContourArcEndCenterPoint = New ContourArcEndCenterPointDataTable()
        Me.Tables.Add(Me.tableContourArcEndCenterPoint)
        Me.tableContourArcAngle = New ContourArcAngleDataTable()
        Me.Tables.Add(Me.tableContourArcAngle)
        Me.tableContourArcMidPoint = New ContourArcMidPointDataTable()
        Me.Tables.Add(Me.tableContourArcMidPoint)
        Me.tableBeamEndContourMilling = New BeamEndContourMillingDataTable()
        Me.Tables.Add(Me.tableBeamEndContourMilling)
        Me.tableArchCut = New ArchCutDataTable()
        Me.Tables.Add(Me.tableArchCut)
        Me.tableLayoutLine = New LayoutLineDataTable()
        Me.Tables.Add(Me.tableLayoutLine)
        Me.tableProfileContour = New ProfileContourDataTable()
        Me.Tables.Add(Me.tableProfileContour)
        Me.tableRidgeLap = New RidgeLapDataTable()
        Me.Tables.Add(Me.tableRidgeLap)
        Me.tableRoofOverhang = New RoofOverhangDataTable()
        Me.Tables.Add(Me.tableRoofOverhang)
        Me.tableVCut = New VCutDataTable()
        Me.Tables.Add(Me.tableVCut)
        Me.tableDovetailTenon = New DovetailTenonDataTable()
        Me.Tables.Add(Me.tableDovetailTenon)
        Me.tableDovetailMortise = New DovetailMortiseDataTable()
        Me.Tables.Add(Me.tableDovetailMortise)
        Me.tableHouse = New HouseDataTable()
        Me.Tables.Add(Me.tableHouse)
        Me.tableSawDado = New SawDadoDataTable()
        Me.Tables.Add(Me.tableSawDado)
        Me.tableDimOffsetValues = New DimOffsetValuesDataTable()
        Me.Tables.Add(Me.tableDimOffsetValues)
        Me.tableDimOffsetReference = New DimOffsetReferenceDataTable()
        Me.Tables.Add(Me.tableDimOffsetReference)
        Me.tableUnknownOperation = New UnknownOperationDataTable()
        Me.Tables.Add(Me.tableUnknownOperation)
        Me.tableBoards = New BoardsDataTable()
        Me.Tables.Add(Me.tableBoards)
        Me.tableBoard = New BoardDataTable()
        Me.Tables.Add(Me.tableBoard)
        Me.tableBoardPart = New BoardPartDataTable()
        Me.Tables.Add(Me.tableBoardPart)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Job_AttDefs", New Global.System.Data.DataColumn() {Me.tableJob.Job_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAttDefs.Job_IdColumn})
        Me.tableAttDefs.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("AttDefs_AttDef", New Global.System.Data.DataColumn() {Me.tableAttDefs.AttDefs_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAttDef.AttDefs_IdColumn})
        Me.tableAttDef.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Job_Parts", New Global.System.Data.DataColumn() {Me.tableJob.Job_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParts.Job_IdColumn})
        Me.tableParts.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Parts_Part", New Global.System.Data.DataColumn() {Me.tableParts.Parts_IdColumn}, New Global.System.Data.DataColumn() {Me.tablePart.Parts_IdColumn})
        Me.tablePart.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Part_Operations", New Global.System.Data.DataColumn() {Me.tablePart.Part_IdColumn}, New Global.System.Data.DataColumn() {Me.tableOperations.Part_IdColumn})
        Me.tableOperations.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_SawCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableSawCut.Operations_IdColumn})
        Me.tableSawCut.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_HipRidgeCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableHipRidgeCut.Operations_IdColumn})
        Me.tableHipRidgeCut.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_Drilling", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDrilling.Operations_IdColumn})
        Me.tableDrilling.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_BirdsMouth", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBirdsMouth.Operations_IdColumn})
        Me.tableBirdsMouth.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_BvnMacro", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBvnMacro.Operations_IdColumn})
        Me.tableBvnMacro.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_ComplexProfile", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableComplexProfile.Operations_IdColumn})
        Me.tableComplexProfile.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_Marking", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableMarking.Operations_IdColumn})
        Me.tableMarking.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_Mortise", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableMortise.Operations_IdColumn})
        Me.tableMortise.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_TextOutput", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTextOutput.Operations_IdColumn})
        Me.tableTextOutput.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_AutoText", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAutoText.Operations_IdColumn})
        Me.tableAutoText.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_Lap", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLap.Operations_IdColumn})
        Me.tableLap.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_Housing", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableHousing.Operations_IdColumn})
        Me.tableHousing.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_Tenon", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTenon.Operations_IdColumn})
        Me.tableTenon.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_Contour", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContour.Operations_IdColumn})
        Me.tableContour.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ParameterWorkPlane", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterWorkPlane.Contour_IdColumn})
        Me.tableParameterWorkPlane.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ContourPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourPoint.Contour_IdColumn})
        Me.tableContourPoint.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ParameterSpeed", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterSpeed.Contour_IdColumn})
        Me.tableParameterSpeed.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ParameterRadiusCorrection", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterRadiusCorrection.Contour_IdColumn})
        Me.tableParameterRadiusCorrection.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ParameterDepth", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterDepth.Contour_IdColumn})
        Me.tableParameterDepth.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ContourLine", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourLine.Contour_IdColumn})
        Me.tableContourLine.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ContourArcEndPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcEndPoint.Contour_IdColumn})
        Me.tableContourArcEndPoint.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ContourArcEndCenterPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcEndCenterPoint.Contour_IdColumn})
        Me.tableContourArcEndCenterPoint.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ContourArcAngle", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcAngle.Contour_IdColumn})
        Me.tableContourArcAngle.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Contour_ContourArcMidPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcMidPoint.Contour_IdColumn})
        Me.tableContourArcMidPoint.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_BeamEndContourMilling", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBeamEndContourMilling.Operations_IdColumn})
        Me.tableBeamEndContourMilling.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_ArchCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableArchCut.Operations_IdColumn})
        Me.tableArchCut.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_LayoutLine", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLayoutLine.Operations_IdColumn})
        Me.tableLayoutLine.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_ProfileContour", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableProfileContour.Operations_IdColumn})
        Me.tableProfileContour.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_RidgeLap", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableRidgeLap.Operations_IdColumn})
        Me.tableRidgeLap.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_RoofOverhang", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableRoofOverhang.Operations_IdColumn})
        Me.tableRoofOverhang.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_VCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableVCut.Operations_IdColumn})
        Me.tableVCut.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_DovetailTenon", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDovetailTenon.Operations_IdColumn})
        Me.tableDovetailTenon.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_DovetailMortise", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDovetailMortise.Operations_IdColumn})
        Me.tableDovetailMortise.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_House", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableHouse.Operations_IdColumn})
        Me.tableHouse.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_SawDado", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableSawDado.Operations_IdColumn})
        Me.tableSawDado.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_DimOffsetValues", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDimOffsetValues.Operations_IdColumn})
        Me.tableDimOffsetValues.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_DimOffsetReference", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDimOffsetReference.Operations_IdColumn})
        Me.tableDimOffsetReference.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Operations_UnknownOperation", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableUnknownOperation.Operations_IdColumn})
        Me.tableUnknownOperation.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Job_Boards", New Global.System.Data.DataColumn() {Me.tableJob.Job_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBoards.Job_IdColumn})
        Me.tableBoards.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Boards_Board", New Global.System.Data.DataColumn() {Me.tableBoards.Boards_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBoard.Boards_IdColumn})
        Me.tableBoard.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        fkc = New Global.System.Data.ForeignKeyConstraint("Board_BoardPart", New Global.System.Data.DataColumn() {Me.tableBoard.Board_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBoardPart.Board_IdColumn})
        Me.tableBoardPart.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        Me.relationAttDefs_AttDef = New Global.System.Data.DataRelation("AttDefs_AttDef", New Global.System.Data.DataColumn() {Me.tableAttDefs.AttDefs_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAttDef.AttDefs_IdColumn}, false)
        Me.relationAttDefs_AttDef.Nested = true
        Me.Relations.Add(Me.relationAttDefs_AttDef)
        
        Me.relationContour_ParameterWorkPlane = New Global.System.Data.DataRelation("Contour_ParameterWorkPlane", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterWorkPlane.Contour_IdColumn}, false)
        Me.relationContour_ParameterWorkPlane.Nested = true
        Me.Relations.Add(Me.relationContour_ParameterWorkPlane)
        
        Me.relationContour_ContourPoint = New Global.System.Data.DataRelation("Contour_ContourPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourPoint.Contour_IdColumn}, false)
        Me.relationContour_ContourPoint.Nested = true
        Me.Relations.Add(Me.relationContour_ContourPoint)
        
        Me.relationContour_ParameterSpeed = New Global.System.Data.DataRelation("Contour_ParameterSpeed", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterSpeed.Contour_IdColumn}, false)
        Me.relationContour_ParameterSpeed.Nested = true
        Me.Relations.Add(Me.relationContour_ParameterSpeed)
        
        Me.relationContour_ParameterRadiusCorrection = New Global.System.Data.DataRelation("Contour_ParameterRadiusCorrection", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterRadiusCorrection.Contour_IdColumn}, false)
        Me.relationContour_ParameterRadiusCorrection.Nested = true
        Me.Relations.Add(Me.relationContour_ParameterRadiusCorrection)
        
        Me.relationContour_ParameterDepth = New Global.System.Data.DataRelation("Contour_ParameterDepth", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParameterDepth.Contour_IdColumn}, false)
        Me.relationContour_ParameterDepth.Nested = true
        Me.Relations.Add(Me.relationContour_ParameterDepth)
        
        Me.relationContour_ContourLine = New Global.System.Data.DataRelation("Contour_ContourLine", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourLine.Contour_IdColumn}, false)
        Me.relationContour_ContourLine.Nested = true
        Me.Relations.Add(Me.relationContour_ContourLine)
        
        Me.relationContour_ContourArcEndPoint = New Global.System.Data.DataRelation("Contour_ContourArcEndPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcEndPoint.Contour_IdColumn}, false)
        Me.relationContour_ContourArcEndPoint.Nested = true
        Me.Relations.Add(Me.relationContour_ContourArcEndPoint)
        
        Me.relationContour_ContourArcEndCenterPoint = New Global.System.Data.DataRelation("Contour_ContourArcEndCenterPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcEndCenterPoint.Contour_IdColumn}, false)
        Me.relationContour_ContourArcEndCenterPoint.Nested = true
        Me.Relations.Add(Me.relationContour_ContourArcEndCenterPoint)
        
        Me.relationContour_ContourArcAngle = New Global.System.Data.DataRelation("Contour_ContourArcAngle", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcAngle.Contour_IdColumn}, false)
        Me.relationContour_ContourArcAngle.Nested = true
        Me.Relations.Add(Me.relationContour_ContourArcAngle)
        
        Me.relationContour_ContourArcMidPoint = New Global.System.Data.DataRelation("Contour_ContourArcMidPoint", New Global.System.Data.DataColumn() {Me.tableContour.Contour_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContourArcMidPoint.Contour_IdColumn}, false)
        Me.relationContour_ContourArcMidPoint.Nested = true
        Me.Relations.Add(Me.relationContour_ContourArcMidPoint)
        
        Me.relationOperations_SawCut = New Global.System.Data.DataRelation("Operations_SawCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableSawCut.Operations_IdColumn}, false)
        Me.relationOperations_SawCut.Nested = true
        Me.Relations.Add(Me.relationOperations_SawCut)
        
        Me.relationOperations_HipRidgeCut = New Global.System.Data.DataRelation("Operations_HipRidgeCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableHipRidgeCut.Operations_IdColumn}, false)
        Me.relationOperations_HipRidgeCut.Nested = true
        Me.Relations.Add(Me.relationOperations_HipRidgeCut)
        
        Me.relationOperations_Drilling = New Global.System.Data.DataRelation("Operations_Drilling", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDrilling.Operations_IdColumn}, false)
        Me.relationOperations_Drilling.Nested = true
        Me.Relations.Add(Me.relationOperations_Drilling)
        
        Me.relationOperations_BirdsMouth = New Global.System.Data.DataRelation("Operations_BirdsMouth", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBirdsMouth.Operations_IdColumn}, false)
        Me.relationOperations_BirdsMouth.Nested = true
        Me.Relations.Add(Me.relationOperations_BirdsMouth)
        
        Me.relationOperations_BvnMacro = New Global.System.Data.DataRelation("Operations_BvnMacro", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBvnMacro.Operations_IdColumn}, false)
        Me.relationOperations_BvnMacro.Nested = true
        Me.Relations.Add(Me.relationOperations_BvnMacro)
        
        Me.relationOperations_ComplexProfile = New Global.System.Data.DataRelation("Operations_ComplexProfile", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableComplexProfile.Operations_IdColumn}, false)
        Me.relationOperations_ComplexProfile.Nested = true
        Me.Relations.Add(Me.relationOperations_ComplexProfile)
        
        Me.relationOperations_Marking = New Global.System.Data.DataRelation("Operations_Marking", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableMarking.Operations_IdColumn}, false)
        Me.relationOperations_Marking.Nested = true
        Me.Relations.Add(Me.relationOperations_Marking)
        
        Me.relationOperations_Mortise = New Global.System.Data.DataRelation("Operations_Mortise", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableMortise.Operations_IdColumn}, false)
        Me.relationOperations_Mortise.Nested = true
        Me.Relations.Add(Me.relationOperations_Mortise)
        
        Me.relationOperations_TextOutput = New Global.System.Data.DataRelation("Operations_TextOutput", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTextOutput.Operations_IdColumn}, false)
        Me.relationOperations_TextOutput.Nested = true
        Me.Relations.Add(Me.relationOperations_TextOutput)
        
        Me.relationOperations_AutoText = New Global.System.Data.DataRelation("Operations_AutoText", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAutoText.Operations_IdColumn}, false)
        Me.relationOperations_AutoText.Nested = true
        Me.Relations.Add(Me.relationOperations_AutoText)
        
        Me.relationOperations_Lap = New Global.System.Data.DataRelation("Operations_Lap", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLap.Operations_IdColumn}, false)
        Me.relationOperations_Lap.Nested = true
        Me.Relations.Add(Me.relationOperations_Lap)
        
        Me.relationOperations_Housing = New Global.System.Data.DataRelation("Operations_Housing", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableHousing.Operations_IdColumn}, false)
        Me.relationOperations_Housing.Nested = true
        Me.Relations.Add(Me.relationOperations_Housing)
        
        Me.relationOperations_Tenon = New Global.System.Data.DataRelation("Operations_Tenon", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTenon.Operations_IdColumn}, false)
        Me.relationOperations_Tenon.Nested = true
        Me.Relations.Add(Me.relationOperations_Tenon)
        
        Me.relationOperations_Contour = New Global.System.Data.DataRelation("Operations_Contour", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableContour.Operations_IdColumn}, false)
        Me.relationOperations_Contour.Nested = true
        Me.Relations.Add(Me.relationOperations_Contour)
        
        Me.relationOperations_BeamEndContourMilling = New Global.System.Data.DataRelation("Operations_BeamEndContourMilling", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBeamEndContourMilling.Operations_IdColumn}, false)
        Me.relationOperations_BeamEndContourMilling.Nested = true
        Me.Relations.Add(Me.relationOperations_BeamEndContourMilling)
        
        Me.relationOperations_ArchCut = New Global.System.Data.DataRelation("Operations_ArchCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableArchCut.Operations_IdColumn}, false)
        Me.relationOperations_ArchCut.Nested = true
        Me.Relations.Add(Me.relationOperations_ArchCut)
        
        Me.relationOperations_LayoutLine = New Global.System.Data.DataRelation("Operations_LayoutLine", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLayoutLine.Operations_IdColumn}, false)
        Me.relationOperations_LayoutLine.Nested = true
        Me.Relations.Add(Me.relationOperations_LayoutLine)
        
        Me.relationOperations_ProfileContour = New Global.System.Data.DataRelation("Operations_ProfileContour", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableProfileContour.Operations_IdColumn}, false)
        Me.relationOperations_ProfileContour.Nested = true
        Me.Relations.Add(Me.relationOperations_ProfileContour)
        
        Me.relationOperations_RidgeLap = New Global.System.Data.DataRelation("Operations_RidgeLap", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableRidgeLap.Operations_IdColumn}, false)
        Me.relationOperations_RidgeLap.Nested = true
        Me.Relations.Add(Me.relationOperations_RidgeLap)
        
        Me.relationOperations_RoofOverhang = New Global.System.Data.DataRelation("Operations_RoofOverhang", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableRoofOverhang.Operations_IdColumn}, false)
        Me.relationOperations_RoofOverhang.Nested = true
        Me.Relations.Add(Me.relationOperations_RoofOverhang)
        
        Me.relationOperations_VCut = New Global.System.Data.DataRelation("Operations_VCut", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableVCut.Operations_IdColumn}, false)
        Me.relationOperations_VCut.Nested = true
        Me.Relations.Add(Me.relationOperations_VCut)
        
        Me.relationOperations_DovetailTenon = New Global.System.Data.DataRelation("Operations_DovetailTenon", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDovetailTenon.Operations_IdColumn}, false)
        Me.relationOperations_DovetailTenon.Nested = true
        Me.Relations.Add(Me.relationOperations_DovetailTenon)
        
        Me.relationOperations_DovetailMortise = New Global.System.Data.DataRelation("Operations_DovetailMortise", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDovetailMortise.Operations_IdColumn}, false)
        Me.relationOperations_DovetailMortise.Nested = true
        Me.Relations.Add(Me.relationOperations_DovetailMortise)
        
        Me.relationOperations_House = New Global.System.Data.DataRelation("Operations_House", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableHouse.Operations_IdColumn}, false)
        Me.relationOperations_House.Nested = true
        Me.Relations.Add(Me.relationOperations_House)
        
        Me.relationOperations_SawDado = New Global.System.Data.DataRelation("Operations_SawDado", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableSawDado.Operations_IdColumn}, false)
        Me.relationOperations_SawDado.Nested = true
        Me.Relations.Add(Me.relationOperations_SawDado)
        
        Me.relationOperations_DimOffsetValues = New Global.System.Data.DataRelation("Operations_DimOffsetValues", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDimOffsetValues.Operations_IdColumn}, false)
        Me.relationOperations_DimOffsetValues.Nested = true
        Me.Relations.Add(Me.relationOperations_DimOffsetValues)
        
        Me.relationOperations_DimOffsetReference = New Global.System.Data.DataRelation("Operations_DimOffsetReference", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableDimOffsetReference.Operations_IdColumn}, false)
        Me.relationOperations_DimOffsetReference.Nested = true
        Me.Relations.Add(Me.relationOperations_DimOffsetReference)
        
        Me.relationOperations_UnknownOperation = New Global.System.Data.DataRelation("Operations_UnknownOperation", New Global.System.Data.DataColumn() {Me.tableOperations.Operations_IdColumn}, New Global.System.Data.DataColumn() {Me.tableUnknownOperation.Operations_IdColumn}, false)
        Me.relationOperations_UnknownOperation.Nested = true
        Me.Relations.Add(Me.relationOperations_UnknownOperation)
        
        Me.relationPart_Operations = New Global.System.Data.DataRelation("Part_Operations", New Global.System.Data.DataColumn() {Me.tablePart.Part_IdColumn}, New Global.System.Data.DataColumn() {Me.tableOperations.Part_IdColumn}, false)
        Me.relationPart_Operations.Nested = true
        Me.Relations.Add(Me.relationPart_Operations)
        
        Me.relationParts_Part = New Global.System.Data.DataRelation("Parts_Part", New Global.System.Data.DataColumn() {Me.tableParts.Parts_IdColumn}, New Global.System.Data.DataColumn() {Me.tablePart.Parts_IdColumn}, false)
        Me.relationParts_Part.Nested = true
        Me.Relations.Add(Me.relationParts_Part)
        
        Me.relationBoard_BoardPart = New Global.System.Data.DataRelation("Board_BoardPart", New Global.System.Data.DataColumn() {Me.tableBoard.Board_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBoardPart.Board_IdColumn}, false)
        Me.relationBoard_BoardPart.Nested = true
        Me.Relations.Add(Me.relationBoard_BoardPart)
        
        Me.relationBoards_Board = New Global.System.Data.DataRelation("Boards_Board", New Global.System.Data.DataColumn() {Me.tableBoards.Boards_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBoard.Boards_IdColumn}, false)
        Me.relationBoards_Board.Nested = true
        Me.Relations.Add(Me.relationBoards_Board)
        
        Me.relationJob_AttDefs = New Global.System.Data.DataRelation("Job_AttDefs", New Global.System.Data.DataColumn() {Me.tableJob.Job_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAttDefs.Job_IdColumn}, false)
        Me.relationJob_AttDefs.Nested = true
        Me.Relations.Add(Me.relationJob_AttDefs)
        
        Me.relationJob_Parts = New Global.System.Data.DataRelation("Job_Parts", New Global.System.Data.DataColumn() {Me.tableJob.Job_IdColumn}, New Global.System.Data.DataColumn() {Me.tableParts.Job_IdColumn}, false)
        Me.relationJob_Parts.Nested = true
        Me.Relations.Add(Me.relationJob_Parts)
        
        Me.relationJob_Boards = New Global.System.Data.DataRelation("Job_Boards", New Global.System.Data.DataColumn() {Me.tableJob.Job_IdColumn}, New Global.System.Data.DataColumn() {Me.tableBoards.Job_IdColumn}, false)
        Me.relationJob_Boards.Nested = true
        Me.Relations.Add(Me.relationJob_Boards)
    End Sub
    
End Class
