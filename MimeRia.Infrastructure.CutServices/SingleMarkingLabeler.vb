' Places single marks from the work order onto a part model. The constructor fixes zero flex and
' chains MarkingStrategy to NullLabelStrategy. AddLabels passes the single-mark iterator to
' IterateLabels, and BuildLabel turns one single-mark node into a BoardMark.
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Public Class SingleMarkingLabeler
    Inherits BoardLabelerBase


    '------------------------------------------------------
    '-
    '-   Concrete Template Method
    '-
    '------------------------------------------------------

    ' constructor
    Private Sub New()
        ' Zero flex leaves a mark no room to move; the chain here holds only the marking and null
        ' strategies.
        pPlacementFlex = 0
        pCollisionReconciler = MarkingStrategy.GetInstance ' this should be naked
        pCollisionReconciler.NextReconciler = NullLabelStrategy.GetInstance
        pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintSingleMarks.Name)
        pLabelerType = LabelerTypes.SingleMarkingLabeler
        pLabelType = LabelTypes.SingleMark
    End Sub

    ' factory
    Public Shared Function GetInstance() As SingleMarkingLabeler
        Return New SingleMarkingLabeler
    End Function

    ' template method (MarkingStrategy)
    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLnodeIter As XPathNodeIterator)
        ' get Single Marking label iterator
        IterateLabels(WorkOrderFacade.GetInstance.GetSingleMarkIterator(MLnodeIter), partModel, LabelTypes.SingleMark)
    End Sub

    ' concrete label builder
    Protected Overrides Function BuildLabel(ByRef thisLabelIter As XPathNodeIterator, ByVal refSide As Integer, ByVal regionOffset As Double, _
                                            ByVal sawfont As ISawFont, ByVal labelType As LabelTypes, ByVal orientation As TextDirections) As ILabel

        'create a new Ilabel on the heap
        Dim newLabel As ILabel = BoardMark.GetInstance()
        Dim textForLabel As String = Nothing

        ' The length to mark is converted with the node's own unit of measurement, then made
        ' region-relative by subtracting the region offset, e.g. 500 mm on a region starting at
        ' 200 gives 300.
        newLabel.LabelRefX = ConvertToMillimeters(pThisWOF.GetMLLengthToMark(thisLabelIter), pThisWOF.GetMLUnitOfMeasurement(thisLabelIter)) - regionOffset
        newLabel.Build("SingleMark", SawFontTypes.MatchStr(sawfont.FontName), orientation, labelType)
        newLabel.LabelFlex = pPlacementFlex
        newLabel.IgnoreCollisions = pIgnoreCollisions ' will be true when "Ignore Part Label Collisions Is True
        ' Alignment comes from the node's justification.
        newLabel.SetAlignment(pThisWOF.GetMLJustification(thisLabelIter))

        LogMsg("BLIP: Placing Single Mark at " & newLabel.LabelRefX, 2)
        Return newLabel

    End Function
End Class
