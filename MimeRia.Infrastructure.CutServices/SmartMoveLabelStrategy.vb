Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

''' <summary>
''' A collision reconciler that moves a label by the minimum distance required to place a label.
''' </summary>
''' <remarks></remarks>
Public Class SmartMoveLabelStrategy : Inherits CollisionReconcilerBase

    '------------------------------------------------------
    '-
    '-   Template Method
    '-
    '------------------------------------------------------

    ' constructor
    Protected Sub New()
    End Sub

    ' factory
    Public Shared Function GetInstance() As SmartMoveLabelStrategy
        Return New SmartMoveLabelStrategy
    End Function

    ' Collision Reconciler
    Public Overrides Function ExecuteStrategy(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean
        Dim lm As LabelMover = LabelMover.GetInstance
        Dim originalPosition As Double = newLabel.LabelRefX
        Dim currentPosition As Double = newLabel.LabelRefX
        Dim maxX As Double
        Dim minX As Double
        Dim targetBestPosition As Double

        Dim addLabel As Boolean = False

        ' For example, position 1000 with flex 50 allows 950 to 1050, before clipping to the
        ' region.
        maxX = originalPosition + newLabel.LabelFlex
        minX = originalPosition - newLabel.LabelFlex

        If labelRegion.AddLabel(newLabel) Then
            If Not pIsNested Then Me.LogMsg("Label Required No Action, Placed at " & currentPosition & ".", 3)
            Return True
        Else
            LogMsg("BLIP: SmartMoveLabelStrategy -> Failed at " & currentPosition & ", Try To Smart Move", 2)

            'move to the best position
            targetBestPosition = System.Math.Round(Me.GetBestPlacement(labelRegion, newLabel.LabelLength, currentPosition, minX, maxX) - currentPosition, 1)

            If targetBestPosition <> 0 Then
                lm.Move(newLabel, targetBestPosition)
                currentPosition = newLabel.LabelRefX ' reset currentPosition with label refX
                addLabel = labelRegion.AddLabel(newLabel)

            End If
        End If

        'write log
        If addLabel And Not pIsNested Then
            Me.LogMsg("Label Placed By Moving From " & originalPosition & " to " & currentPosition & ".", 3)

        ElseIf Not addLabel And targetBestPosition <> 0 Then
            If Not pIsNested Then Me.LogMsg("Label Could Not Be Moved From " & originalPosition & " to " & currentPosition & ", Will Try Next Reconciler.", 3)
            lm.Move(newLabel, targetBestPosition * -1)


        ElseIf Not pIsNested Then
            Me.LogMsg("Label Could Not Be Placed On Part, Will Try Next Reconciler.", 3)
        End If

        Return addLabel

    End Function

    ' Find the best place for a label to be placed - return new refX for the label
    Protected Function GetBestPlacement(ByRef labelRegion As LabelRegion, ByVal size As Double, ByVal targetX As Double, ByVal minX As Double, ByVal maxX As Double) As Double

        Dim padding As Double = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPadding.Name).Value
        Dim bestPos As Double = -1
        Dim proposedPos As Double
        Dim dif As Double
        Dim closestDif As Double
        Dim adjPos As Double
        Dim prevLabelEnd As Double

        ' check to make sure minX and maxX are within the bounds of the labelRegion.  Adjust them if not.
        If minX < 0.0 Then minX = 0.0
        If maxX > labelRegion.Length Then maxX = labelRegion.Length

        closestDif = maxX + 1

        prevLabelEnd = minX

        ' make sure collection is sorted, then find target position place based on TargetX
        labelRegion.Labels.Sort(LabelPositionComparer.GetInstance)
        For Each l As ILabel In labelRegion.Labels
            adjPos = l.LabelRefX + l.LabelLength
            If (Not (((l.LabelRefX + padding) <= minX) And ((adjPos + padding) <= minX))) Or _
                ((l.LabelRefX >= (maxX + padding + l.LabelLength)) And (adjPos >= (maxX + padding + l.LabelLength))) Then
                'labels is between minX and maxX 
                If l.LabelRefX > prevLabelEnd Then   ' if it begins before the end of the prev label
                    ' is there space between prevlabel and current label?
                    If (l.LabelRefX - prevLabelEnd - (2 * padding)) >= size Then
                        ' yes, is the current label the closest to the targetX
                        If (l.LabelRefX - targetX) <= size Then
                            ' Sits flush before the next label. For example, prev end 400,
                            ' next start 520, padding 5, size 100 and target 450 give 415.
                            proposedPos = (l.LabelRefX - size - padding)
                        Else
                            proposedPos = (prevLabelEnd + padding)
                        End If
                        ' found a spot before current label
                        If proposedPos <= maxX Then
                            dif = System.Math.Abs(proposedPos - targetX)
                            ' The strict comparison lets the earlier gap win a tie.
                            If dif < closestDif Then
                                closestDif = dif
                                bestPos = proposedPos
                            End If
                        End If
                    End If
                    ' no space between prev label and current
                End If
                prevLabelEnd = adjPos
            End If
            ' label spans region between minX and maxX (no space available for new label)
        Next

        ' was the region end the closest fit to the targetX
        If (prevLabelEnd < maxX) And ((labelRegion.Length - prevLabelEnd - (2 * padding)) >= size) Then
            ' End spot works place label at end of labels
            If (prevLabelEnd + padding) <= targetX Then
                proposedPos = System.Math.Min(targetX, labelRegion.Length - size - padding)
            Else
                proposedPos = (prevLabelEnd + padding)
            End If
            dif = System.Math.Abs(proposedPos - targetX)
            If dif < closestDif Then
                closestDif = dif
                bestPos = proposedPos
            End If
        End If

        ' return a proposed relative new position for the label
        If bestPos > -1 Then
            Return System.Math.Round(bestPos, 2)
        Else
            Return targetX
        End If

    End Function

End Class
