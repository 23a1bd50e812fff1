Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Public Partial Class BVXDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableJob As JobDataTable
    
    Private tableAttDefs As AttDefsDataTable
    
    Private tableAttDef As AttDefDataTable
    
    Private tableParts As PartsDataTable
    
    Private tablePart As PartDataTable
    
    Private tableOperations As OperationsDataTable
    
    Private tableSawCut As SawCutDataTable
    
    Private tableHipRidgeCut As HipRidgeCutDataTable
    
    Private tableDrilling As DrillingDataTable
    
    Private tableBirdsMouth As BirdsMouthDataTable
    
    Private tableBvnMacro As BvnMacroDataTable
    
    Private tableComplexProfile As ComplexProfileDataTable
    
    Private tableMarking As MarkingDataTable
    
    Private tableMortise As MortiseDataTable
    
    Private tableTextOutput As TextOutputDataTable
    
    Private tableAutoText As AutoTextDataTable
    
    Private tableLap As LapDataTable
    
    Private tableHousing As HousingDataTable
    
    Private tableTenon As TenonDataTable
    
    Private tableContour As ContourDataTable
    
    Private tableParameterWorkPlane As ParameterWorkPlaneDataTable
    
    Private tableContourPoint As ContourPointDataTable
    
    Private tableParameterSpeed As ParameterSpeedDataTable
    
    Private tableParameterRadiusCorrection As ParameterRadiusCorrectionDataTable
    
    Private tableParameterDepth As ParameterDepthDataTable
    
    Private tableContourLine As ContourLineDataTable
    
    Private tableContourArcEndPoint As ContourArcEndPointDataTable
    
    Private tableContourArcEndCenterPoint As ContourArcEndCenterPointDataTable
    
    Private tableContourArcAngle As ContourArcAngleDataTable
    
    Private tableContourArcMidPoint As ContourArcMidPointDataTable
    
    Private tableBeamEndContourMilling As BeamEndContourMillingDataTable
    
    Private tableArchCut As ArchCutDataTable
    
    Private tableLayoutLine As LayoutLineDataTable
    
    Private tableProfileContour As ProfileContourDataTable
    
    Private tableRidgeLap As RidgeLapDataTable
    
    Private tableRoofOverhang As RoofOverhangDataTable
    
    Private tableVCut As VCutDataTable
    
    Private tableDovetailTenon As DovetailTenonDataTable
    
    Private tableDovetailMortise As DovetailMortiseDataTable
    
    Private tableHouse As HouseDataTable
    
    Private tableSawDado As SawDadoDataTable
    
    Private tableDimOffsetValues As DimOffsetValuesDataTable
    
    Private tableDimOffsetReference As DimOffsetReferenceDataTable
    
    Private tableUnknownOperation As UnknownOperationDataTable
    
    Private tableBoards As BoardsDataTable
    
    Private tableBoard As BoardDataTable
    
    Private tableBoardPart As BoardPartDataTable
    
    Private relationAttDefs_AttDef As Global.System.Data.DataRelation
    
    Private relationContour_ParameterWorkPlane As Global.System.Data.DataRelation
    
    Private relationContour_ContourPoint As Global.System.Data.DataRelation
    
    Private relationContour_ParameterSpeed As Global.System.Data.DataRelation
    
    Private relationContour_ParameterRadiusCorrection As Global.System.Data.DataRelation
    
    Private relationContour_ParameterDepth As Global.System.Data.DataRelation
    
    Private relationContour_ContourLine As Global.System.Data.DataRelation
    
    Private relationContour_ContourArcEndPoint As Global.System.Data.DataRelation
    
    Private relationContour_ContourArcEndCenterPoint As Global.System.Data.DataRelation
    
    Private relationContour_ContourArcAngle As Global.System.Data.DataRelation
    
    Private relationContour_ContourArcMidPoint As Global.System.Data.DataRelation
    
    Private relationOperations_SawCut As Global.System.Data.DataRelation
    
    Private relationOperations_HipRidgeCut As Global.System.Data.DataRelation
    
    Private relationOperations_Drilling As Global.System.Data.DataRelation
    
    Private relationOperations_BirdsMouth As Global.System.Data.DataRelation
    
    Private relationOperations_BvnMacro As Global.System.Data.DataRelation
    
    Private relationOperations_ComplexProfile As Global.System.Data.DataRelation
    
    Private relationOperations_Marking As Global.System.Data.DataRelation
    
    Private relationOperations_Mortise As Global.System.Data.DataRelation
    
    Private relationOperations_TextOutput As Global.System.Data.DataRelation
    
    Private relationOperations_AutoText As Global.System.Data.DataRelation
    
    Private relationOperations_Lap As Global.System.Data.DataRelation
    
    Private relationOperations_Housing As Global.System.Data.DataRelation
    
    Private relationOperations_Tenon As Global.System.Data.DataRelation
    
    Private relationOperations_Contour As Global.System.Data.DataRelation
    
    Private relationOperations_BeamEndContourMilling As Global.System.Data.DataRelation
    
    Private relationOperations_ArchCut As Global.System.Data.DataRelation
    
    Private relationOperations_LayoutLine As Global.System.Data.DataRelation
    
    Private relationOperations_ProfileContour As Global.System.Data.DataRelation
    
    Private relationOperations_RidgeLap As Global.System.Data.DataRelation
    
    Private relationOperations_RoofOverhang As Global.System.Data.DataRelation
    
    Private relationOperations_VCut As Global.System.Data.DataRelation
    
    Private relationOperations_DovetailTenon As Global.System.Data.DataRelation
    
    Private relationOperations_DovetailMortise As Global.System.Data.DataRelation
    
    Private relationOperations_House As Global.System.Data.DataRelation
    
    Private relationOperations_SawDado As Global.System.Data.DataRelation
    
    Private relationOperations_DimOffsetValues As Global.System.Data.DataRelation
    
    Private relationOperations_DimOffsetReference As Global.System.Data.DataRelation
    
    Private relationOperations_UnknownOperation As Global.System.Data.DataRelation
    
    Private relationPart_Operations As Global.System.Data.DataRelation
    
    Private relationParts_Part As Global.System.Data.DataRelation
    
    Private relationBoard_BoardPart As Global.System.Data.DataRelation
    
    Private relationBoards_Board As Global.System.Data.DataRelation
    
    Private relationJob_AttDefs As Global.System.Data.DataRelation
    
    Private relationJob_Parts As Global.System.Data.DataRelation
    
    Private relationJob_Boards As Global.System.Data.DataRelation
    
    Public Sub New()
        MyBase.New
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Not (strSchema) Is Nothing) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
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
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.InitClass
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Job() As JobDataTable
        Get
            Return Me.tableJob
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AttDefs() As AttDefsDataTable
        Get
            Return Me.tableAttDefs
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AttDef() As AttDefDataTable
        Get
            Return Me.tableAttDef
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Parts() As PartsDataTable
        Get
            Return Me.tableParts
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Part() As PartDataTable
        Get
            Return Me.tablePart
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Operations() As OperationsDataTable
        Get
            Return Me.tableOperations
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SawCut() As SawCutDataTable
        Get
            Return Me.tableSawCut
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property HipRidgeCut() As HipRidgeCutDataTable
        Get
            Return Me.tableHipRidgeCut
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Drilling() As DrillingDataTable
        Get
            Return Me.tableDrilling
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BirdsMouth() As BirdsMouthDataTable
        Get
            Return Me.tableBirdsMouth
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BvnMacro() As BvnMacroDataTable
        Get
            Return Me.tableBvnMacro
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ComplexProfile() As ComplexProfileDataTable
        Get
            Return Me.tableComplexProfile
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Marking() As MarkingDataTable
        Get
            Return Me.tableMarking
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Mortise() As MortiseDataTable
        Get
            Return Me.tableMortise
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TextOutput() As TextOutputDataTable
        Get
            Return Me.tableTextOutput
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AutoText() As AutoTextDataTable
        Get
            Return Me.tableAutoText
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Lap() As LapDataTable
        Get
            Return Me.tableLap
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Housing() As HousingDataTable
        Get
            Return Me.tableHousing
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Tenon() As TenonDataTable
        Get
            Return Me.tableTenon
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Contour() As ContourDataTable
        Get
            Return Me.tableContour
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ParameterWorkPlane() As ParameterWorkPlaneDataTable
        Get
            Return Me.tableParameterWorkPlane
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContourPoint() As ContourPointDataTable
        Get
            Return Me.tableContourPoint
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ParameterSpeed() As ParameterSpeedDataTable
        Get
            Return Me.tableParameterSpeed
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ParameterRadiusCorrection() As ParameterRadiusCorrectionDataTable
        Get
            Return Me.tableParameterRadiusCorrection
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ParameterDepth() As ParameterDepthDataTable
        Get
            Return Me.tableParameterDepth
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContourLine() As ContourLineDataTable
        Get
            Return Me.tableContourLine
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContourArcEndPoint() As ContourArcEndPointDataTable
        Get
            Return Me.tableContourArcEndPoint
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContourArcEndCenterPoint() As ContourArcEndCenterPointDataTable
        Get
            Return Me.tableContourArcEndCenterPoint
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContourArcAngle() As ContourArcAngleDataTable
        Get
            Return Me.tableContourArcAngle
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ContourArcMidPoint() As ContourArcMidPointDataTable
        Get
            Return Me.tableContourArcMidPoint
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BeamEndContourMilling() As BeamEndContourMillingDataTable
        Get
            Return Me.tableBeamEndContourMilling
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ArchCut() As ArchCutDataTable
        Get
            Return Me.tableArchCut
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LayoutLine() As LayoutLineDataTable
        Get
            Return Me.tableLayoutLine
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProfileContour() As ProfileContourDataTable
        Get
            Return Me.tableProfileContour
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RidgeLap() As RidgeLapDataTable
        Get
            Return Me.tableRidgeLap
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RoofOverhang() As RoofOverhangDataTable
        Get
            Return Me.tableRoofOverhang
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property VCut() As VCutDataTable
        Get
            Return Me.tableVCut
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DovetailTenon() As DovetailTenonDataTable
        Get
            Return Me.tableDovetailTenon
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DovetailMortise() As DovetailMortiseDataTable
        Get
            Return Me.tableDovetailMortise
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property House() As HouseDataTable
        Get
            Return Me.tableHouse
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SawDado() As SawDadoDataTable
        Get
            Return Me.tableSawDado
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DimOffsetValues() As DimOffsetValuesDataTable
        Get
            Return Me.tableDimOffsetValues
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DimOffsetReference() As DimOffsetReferenceDataTable
        Get
            Return Me.tableDimOffsetReference
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property UnknownOperation() As UnknownOperationDataTable
        Get
            Return Me.tableUnknownOperation
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Boards() As BoardsDataTable
        Get
            Return Me.tableBoards
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Board() As BoardDataTable
        Get
            Return Me.tableBoard
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BoardPart() As BoardPartDataTable
        Get
            Return Me.tableBoardPart
        End Get
    End Property
    
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As BVXDataSet = CType(MyBase.Clone,BVXDataSet)
        cln.InitVars
        Return cln
    End Function
    
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
End Class
