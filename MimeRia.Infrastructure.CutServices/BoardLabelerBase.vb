' Shared placement engine for the board labelers. A subclass constructor fills the protected
' configuration fields, and its AddLabels passes a label iterator to IterateLabels, which tries
' each of the four reference sides for every node. On each side whose PrintToThisSide setting is
' true, it builds a region-relative label from work-order data and hands it to the collision
' reconciler, which decides where it lands. Nothing is placed when the iterator is empty or no
' reconciler is set.
Imports MimeRia.Infrastructure.Library

Public MustInherit Class BoardLabelerBase
    Implements IBoardLabeler

    Protected Const BAD_DOUBLE As Double = -1.0
    ''' <summary>
    ''' Configuration keys are GetConfigString(side) plus one of these suffixes, passed through
    ''' ISFT.MatchString. With label-type string T and side 2, the lookups are TRef2PrintToThisSide,
    ''' TRef2Font and TRef2TextDirection.
    ''' </summary>
    Protected Const REFERENCE_SIDE_PREFIX As String = "Ref"
    Protected Const REFERENCE_SIDE_FLAG As String = "PrintToThisSide"
    Protected Const FONT_KEY As String = "Font"
    Protected Const TEXT_DIRECTION_KEY As String = "TextDirection"



    Protected pReferenceSide As Integer

    ' '' Various places provided for storage functionality
    Protected pTextDirection As String = "Normal"
    ''' <summary>
    ''' Copied onto every label that BuildLabel creates, as its LabelFlex.
    ''' </summary>
    Protected pPlacementFlex As Double
    Protected pThisWOF As WorkOrderFacade = WorkOrderFacade.GetInstance()
    ''' <summary>
    ''' When this is Nothing, IterateLabels skips every label.
    ''' </summary>
    Protected pCollisionReconciler As ICollisionReconciler
    <CLSCompliant(False)> _
    Protected pRootConfigKey As [Interface].BusinessEntities.ConfigValue
    Protected pLabelerType As LabelerTypes
    Protected pLabelType As LabelTypes
    Protected pIgnoreCollisions As Boolean = False

    Public MustOverride Sub AddLabels(ByRef partModel As IPartModel, ByRef MLnodeIter As Xml.XPath.XPathNodeIterator) Implements IBoardLabeler.AddLabels

    Public Sub New()
    End Sub


    Public ReadOnly Property LabelerType() As LabelerTypes Implements IBoardLabeler.LabelerType
        Get
            Return Me.pLabelerType
        End Get
    End Property


    Public Property IgnoreCollisions() As Boolean Implements IBoardLabeler.IgnoreCollisions
        Get
            Return Me.pIgnoreCollisions
        End Get
        Set(ByVal Value As Boolean)
            Me.pIgnoreCollisions = Value
        End Set
    End Property


    Public Property TextDirection() As String Implements IBoardLabeler.TextDirection
        Get
            Return Me.pTextDirection
        End Get

        Set(ByVal Value As String)
            Me.pTextDirection = Value
        End Set
    End Property


#Region "Labeling Code"

    Protected Overridable Sub IterateLabels(ByRef thisLabelIter As Xml.XPath.XPathNodeIterator, ByRef partModel As IPartModel, ByVal labelType As LabelTypes)

        If thisLabelIter.Count > 0 And Not pCollisionReconciler Is Nothing Then

            ' Do...Loop While handles the node that is current on entry before the first MoveNext,
            ' and stops once MoveNext returns False.
            Do
                Dim refSide As Integer
                For refSide = 1 To 4
                    Dim fontType As SawFontTypes = Me.GetFontType(refSide)
                    Dim orientation As TextDirections = Me.GetOrientation(refSide)
                    Dim font As ISawFont = SawFontFactory.GetInstance().GetSawFont(fontType, orientation)
                    ' Sides run from 1 to 4 in configuration keys, but the region list is
                    ' zero-based, so the part model needs at least four regions.
                    Dim thisRegion As LabelRegion = CType(partModel.Regions.Item(refSide - 1), LabelRegion)

                    ' Font, orientation and region are resolved for every side, but a label is
                    ' built only where this side's flag reads True, so one node can yield up to
                    ' four labels.
                    If CType(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.ISFT.MatchString(Me.GetConfigString(refSide) & REFERENCE_SIDE_FLAG).Name).Value, Boolean) = True Then
                        Me.InsertLabelsInRegion(thisRegion, thisLabelIter, refSide, thisRegion.RegionRefX, font, labelType, orientation)
                    End If

                Next
            Loop While thisLabelIter.MoveNext()

        End If
    End Sub

    Protected Overridable Sub InsertLabelsInRegion(ByRef thisRegion As LabelRegion, ByRef thisLabelIter As Xml.XPath.XPathNodeIterator, ByVal refSide As Integer, _
                                                   ByVal regionOffset As Double, ByVal sawFont As ISawFont, ByVal labelType As LabelTypes, ByVal orientation As TextDirections)

        ' The reconciler owns placement and its result is not checked here. The region's label map
        ' is logged whether or not the label fit.
        Me.pCollisionReconciler.Reconcile(thisRegion, Me.BuildLabel(thisLabelIter, refSide, thisRegion.RegionRefX, sawFont, labelType, orientation))
        WriteLabelMapToLog(thisRegion)

    End Sub

    Protected Overridable Function BuildLabel(ByRef thisLabelIter As Xml.XPath.XPathNodeIterator, ByVal refSide As Integer, ByVal regionOffset As Double, ByVal sawFont As ISawFont, _
                                              ByVal labelType As LabelTypes, ByVal orientation As TextDirections) As ILabel

        Dim newLabel As ILabel
        Dim newLabelText As String

        newLabel = BoardText.GetInstance()
        newLabelText = pThisWOF.GetMLTextForLabel(thisLabelIter)

        ' Converts the mark position to millimetres and subtracts the region's start so the
        ' position is region-relative: a mark at 250.0 mm on a region starting at 100.0 gives
        ' 150.0.
        newLabel.LabelRefX = Me.ConvertToMillimeters(pThisWOF.GetMLLengthToMark(thisLabelIter), pThisWOF.GetMLUnitOfMeasurement(thisLabelIter)) - regionOffset
        newLabel.LabelFont = sawFont.OutputName
        newLabel.Build(newLabelText, SawFontTypes.MatchStr(sawFont.FontName), orientation, labelType)
        newLabel.SetAlignment(pThisWOF.GetMLJustification(thisLabelIter))
        newLabel.LabelFlex = pPlacementFlex

        newLabel.TextDirection = orientation

        LogMsg("BLIP: Placing Label " & newLabel.LabelValue & " starting at " & newLabel.LabelRefX & " on Reference Side " & refSide, LogLevel.LogToDebugOnly)

        LogMsg("Attempting Placement of Label " & newLabel.LabelValue & ", With Starting Location of " & newLabel.LabelRefX & ".", LogLevel.LogToLogOnly)

        Return newLabel

    End Function

    ''' <summary>
    ''' Format with "00.0" rounds to one decimal and returns a string that is implicitly converted
    ''' back to Double. For example, 1234.56 becomes "1234.6", and 3.04 becomes "03.0", which is 3.
    ''' </summary>
    Protected Function ConvertToMillimeters(ByVal strMeasure As String, ByVal thisUOM As String) As Double
        Return Format(bribeLioSharedServices.UOM.UnitConversion.GetInstance().Convert(strMeasure, thisUOM, bribeLioSharedServices.UOM.UOM.millimeter.Name.ToString(), -1), "00.0")
    End Function

    ''' <summary>
    ''' Marking labelers always use the large font and ignore configuration; other labelers read the
    ''' side's Font key.
    ''' </summary>
    Protected Function GetFontType(ByVal refSide As Integer) As SawFontTypes

        If pLabelerType Is LabelerTypes.SingleMarkingLabeler Or pLabelerType Is LabelerTypes.DoubleMarkingLabeler Then
            Return SawFontTypes.Large
        Else
            Return SawFontTypes.MatchStr(CType(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.ISFT.MatchString(Me.GetConfigString(refSide) & FONT_KEY).Name).Value, String))
        End If
    End Function

    ''' <summary>
    ''' Same rule as GetFontType: marking labelers are always Normal, and others read the side's
    ''' TextDirection key.
    ''' </summary>
    Protected Function GetOrientation(ByVal refSide As Integer) As TextDirections

        If pLabelerType Is LabelerTypes.SingleMarkingLabeler Or pLabelerType Is LabelerTypes.DoubleMarkingLabeler Then
            Return TextDirections.Normal
        Else
            Return TextDirections.MatchStr(CType(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.ISFT.MatchString(Me.GetConfigString(refSide) & TEXT_DIRECTION_KEY).Name).Value, String))
        End If
    End Function

    Protected Function GetConfigString(ByVal refSide As Integer) As String
        Return pLabelType.ToString & REFERENCE_SIDE_PREFIX & refSide.ToString
    End Function

    ''' <summary>
    ''' Logs each label's start and its end (LabelRefX plus LabelLength) only when extended logging
    ''' is configured, and returns True in every case.
    ''' </summary>
    Protected Function WriteLabelMapToLog(ByRef thisRegion As LabelRegion)

        If CType(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.ExtendedBLIPLogging.Name).Value, Boolean) Then
            LogMsg("Begin Label Map", LogLevel.LogToLogOnly)
            Dim thisLabel As ILabel
            For Each thisLabel In thisRegion.Labels
                LogMsg("Label " & thisLabel.LabelValue & ": Start->" & thisLabel.LabelRefX.ToString & " End->" & (thisLabel.LabelRefX + thisLabel.LabelLength).ToString, LogLevel.LogToLogOnly)
            Next
        End If

        Return True
    End Function

    Protected Function LogMsg(ByVal msg As String, Optional ByVal logLevel As Integer = LogLevel.LogToDebugOnly) As Boolean
        BLIPLogging.GetInstance.Write(msg, logLevel)

    End Function

#End Region


End Class
