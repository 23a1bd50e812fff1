' Places double marks on a part, either as one label spanning both mark positions or as two
' separate single-mark labels, chosen by the AllowLabelsInDoubleMarks setting. AddLabels feeds the
' double-mark nodes to the base IterateLabels. The region step is overridden here, so
' BuildDoubleMark creates the labels and each label passes through a fixed reconciler chain of
' MarkingStrategy followed by NullLabelStrategy. Placement flex is zero for every mark this
' labeler builds.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports System.Xml.XPath

Public Class DoubleMarkingLabeler : Inherits BoardLabelerBase
    Private Sub New()
        MyBase.pPlacementFlex = 0
        MyBase.pCollisionReconciler = MimeRia.Infrastructure.CutServices.MarkingStrategy.GetInstance()
        MyBase.pCollisionReconciler.NextReconciler = MimeRia.Infrastructure.CutServices.NullLabelStrategy.GetInstance()
        MyBase.pRootConfigKey = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintDoubleMarks.Name)
        MyBase.pLabelerType = LabelerTypes.DoubleMarkingLabeler
        MyBase.pLabelType = LabelTypes.DoubleMark
    End Sub

    '--------------------------Shared Methods--------------------------------------------------------------------------
    Public Shared Function GetInstance() As DoubleMarkingLabeler
        GetInstance = New DoubleMarkingLabeler()
    End Function

    '---------------------------Class Methods---------------------------------------------------------------------------

    Public Overrides Sub AddLabels(ByRef partModel As IPartModel, ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator)
        IterateLabels(WorkOrderFacade.GetInstance.GetDoubleMarkIterator(MLnodeIter), partModel, LabelTypes.DoubleMark)
    End Sub


    Protected Overrides Sub InsertLabelsInRegion(ByRef thisRegion As LabelRegion, ByRef thisLabelIter As System.Xml.XPath.XPathNodeIterator, _
                                        ByVal refSide As Integer, ByVal regionOffset As Double, ByVal sawFont As ISawFont, _
                                        ByVal labelType As LabelTypes, ByVal orientation As TextDirections)
        Dim myLabels As ArrayList
        Dim myLabel As ILabel

        ' The region's RegionRefX is passed as the offset, so mark positions become relative to
        ' the region; the Reconcile result is not checked.
        myLabels = BuildDoubleMark(thisLabelIter, refSide, thisRegion.RegionRefX, sawFont, labelType, orientation)
        For Each myLabel In myLabels
            pCollisionReconciler.Reconcile(thisRegion, myLabel)
        Next
    End Sub

    Protected Function BuildDoubleMark(ByRef thisLabelIter As XPathNodeIterator, ByVal refSide As Integer, ByVal regionOffset As Double, ByVal sawFont As ISawFont, _
                                      ByVal labelType As LabelTypes, ByVal orientation As TextDirections) As ArrayList

        Dim myLabels As ArrayList
        Dim myLabel, secondLabel As ILabel
        Dim secondMarkRefX As Double

        Dim secondMarkOffset As Double
        Dim markOverlap As Boolean
        Dim myLabelLength As Double

        myLabels = New ArrayList()
        ' True gives two single-mark labels; False gives one double-mark label covering both
        ' positions.
        markOverlap = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AllowLabelsInDoubleMarks.Name).Value

        myLabel = BoardMark.GetInstance()
        With myLabel
            ' Mark 1 position in millimetres relative to the region: a mark at 500 mm in a region
            ' starting at 100 mm gives 400.
            .LabelRefX = ConvertToMillimeters(MyBase.pThisWOF.GetMLLengthToMark1(thisLabelIter), MyBase.pThisWOF.GetMLUnitOfMeasurement(thisLabelIter)) - regionOffset

            ' Mark 2 is an offset from mark 1 and may be negative.
            secondMarkOffset = ConvertToMillimeters(MyBase.pThisWOF.GetMLLengthToMark2(thisLabelIter), MyBase.pThisWOF.GetMLUnitOfMeasurement(thisLabelIter))

            If markOverlap Then
                ' Each separate mark is one mark glyph plus spacing long, and both marks are built
                ' as SingleMark labels.
                myLabelLength = sawFont.MarkFontWidth + sawFont.FontSpacing
                labelType = LabelTypes.SingleMark

            Else
                'if m= neg number then secondmarkoffset is to left of mark
                If secondMarkOffset < 0 Then
                    ' LabelRefX always ends on the leftmost mark. With mark 1 at 400 and an offset
                    ' of -30, the label starts at 370 and its secondary position is 400, while an
                    ' offset of +30 gives 400 and 430.
                    .LabelSecondaryRefX = .LabelRefX
                    .LabelRefX = .LabelSecondaryRefX + secondMarkOffset
                Else
                    .LabelSecondaryRefX = .LabelRefX + secondMarkOffset
                End If


                ' The span is the distance between the marks plus one glyph and its spacing, so an
                ' offset of either +30 or -30 gives 30 + width + spacing.
                myLabelLength = Math.Abs(secondMarkOffset) + sawFont.MarkFontWidth + sawFont.FontSpacing

                secondMarkRefX = .LabelSecondaryRefX
            End If
            myLabel.Build("DoubleMark", SawFontTypes.MatchStr(sawFont.FontName), orientation, labelType)
            .LabelFlex = pPlacementFlex
            .IgnoreCollisions = pIgnoreCollisions
            .LabelLength = myLabelLength 'label length is set after Build, the other order caused the length to be doubled
            myLabel.SetAlignment(pThisWOF.GetMLJustification(thisLabelIter))

        End With

        myLabels.Add(myLabel)

        If markOverlap Then
            'Create Second Mark
            secondLabel = BoardMark.GetInstance()
            With secondLabel
                ' The first label's LabelRefX is already region-relative, so adding the converted
                ' mark 2 offset places the second mark, for example 400 + 30 = 430.
                .LabelRefX = myLabel.LabelRefX + ConvertToMillimeters(MyBase.pThisWOF.GetMLLengthToMark2(thisLabelIter), MyBase.pThisWOF.GetMLUnitOfMeasurement(thisLabelIter))
                .Build("DoubleMark", SawFontTypes.MatchStr(sawFont.FontName), orientation, labelType)
                .LabelFlex = pPlacementFlex
                .LabelLength = myLabel.LabelLength
                .SetAlignment(pThisWOF.GetMLJustification(thisLabelIter))
                .IgnoreCollisions = pIgnoreCollisions
                myLabels.Add(secondLabel)

                ' In this mode secondMarkRefX is kept only for the log line below.
                secondMarkRefX = .LabelRefX
            End With
        End If
        LogMsg("BLIP: Placing Double Mark at " & myLabel.LabelRefX & " and " & secondMarkRefX, 2)


        Return myLabels

    End Function
End Class
