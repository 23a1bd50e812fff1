' Reconciles a collision for board marks. ExecuteStrategy first tries the label as given. A
' colliding double mark, one with a positive secondary X, is split by
' TryPartialDoubleMarkPlacement into single marks at its two positions plus a spacer between them.
' If that fails, the whole double mark is added with collisions ignored. A colliding single mark
' returns False.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

''' <summary>
''' CollisionReconciler that adds a single mark, or two single marks followed by a spacer if necessary
''' </summary>
''' <remarks></remarks>
Public Class MarkingStrategy : Inherits CollisionReconcilerBase

    '------------------------------------------------------
    '-
    '-   User Template Method
    '-
    '------------------------------------------------------

    ' default constructor
    Private Sub New()
    End Sub

    ' factory
    Public Shared Function GetInstance() As MarkingStrategy
        Return New MarkingStrategy
    End Function

    Public Overrides Function ExecuteStrategy(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean
        If labelRegion.AddLabel(newLabel) Then Return True

        If newLabel.LabelSecondaryRefX > 0 Then
            If TryPartialDoubleMarkPlacement(labelRegion, newLabel) Then
                Return True
            Else
                newLabel.IgnoreCollisions = True
                Return labelRegion.AddLabel(newLabel)
            End If
        End If
        Return False
    End Function

    'returns true if it can accomodate a partial doublemark
    Private Function TryPartialDoubleMarkPlacement(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean
        Dim OKtoaddleft As Boolean = True
        Dim OKtoaddright As Boolean = True
        Dim noCollision As Object = True
        Dim leftMark As ILabel = Nothing

        For Each l As ILabel In labelRegion.Labels
            ' Positions are compared to 0.1, so an existing label at 152.04 counts as sitting on a
            ' mark at 151.96; an end already occupied gets no new single mark.
            If Math.Round(l.LabelRefX, 1) = Math.Round(newLabel.LabelSecondaryRefX, 1) Then
                OKtoaddright = False
            End If
            If Math.Round(l.LabelSecondaryRefX, 1) = Math.Round(newLabel.LabelRefX, 1) Then
                OKtoaddleft = False
            End If
        Next

        If OKtoaddleft Then
            leftMark = BuildNewSingleMark(newLabel, True)
            noCollision = (labelRegion.AddLabel(leftMark))
        End If

        If OKtoaddright And noCollision Then
            noCollision = (labelRegion.AddLabel(BuildNewSingleMark(newLabel, False)))
            ' A right mark that does not fit takes the left mark back out, as the caller then
            ' places the whole double mark.
            If Not CBool(noCollision) Then labelRegion.Labels.Remove(leftMark)
        End If

        ' The spacer is added whenever the marks fit, including when both ends were already
        ' occupied and no mark was added, in which case True is still returned.
        If noCollision Then
            labelRegion.AddLabel(BuildSpacerLabel(newLabel))
        End If

        Return CBool(noCollision)

    End Function

    Private Function BuildNewSingleMark(ByRef labelToCopy As ILabel, ByVal isLeftMark As Boolean) As ILabel
        Dim theLabel As ILabel = BoardMark.GetInstance

        If isLeftMark Then
            theLabel.LabelRefX = labelToCopy.LabelRefX
        Else
            theLabel.LabelRefX = labelToCopy.LabelSecondaryRefX

        End If

        ' Copies font, direction, flex, collision flag and alignment so both halves behave like
        ' the double mark they replace; the right half sits at the secondary X.
        theLabel.Build("SingleMark", SawFontTypes.MatchStr(labelToCopy.LabelFont), labelToCopy.TextDirection, LabelTypes.SingleMark)
        theLabel.LabelFlex = labelToCopy.LabelFlex
        theLabel.IgnoreCollisions = labelToCopy.IgnoreCollisions
        theLabel.SetAlignment(labelToCopy.LabelAlignment)

        Return theLabel
    End Function

    Private Function BuildSpacerLabel(ByRef labelToCopy As ILabel) As ILabel
        Dim padding As Double = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPadding.Name).Value
        Dim theLabel As BoardSpacer = BoardSpacer.GetInstance

        ' Example: a double mark at 100 of length 50 with padding 2 gives a spacer at 102 of
        ' length 46, leaving one padding inside each end.
        theLabel.LabelRefX = labelToCopy.LabelRefX + padding
        theLabel.Build("DoubleMarkSpacer", labelToCopy.LabelHeight, labelToCopy.LabelLength - padding * 2, LabelTypes.BoardSpacer)
        theLabel.LabelFlex = labelToCopy.LabelFlex
        theLabel.IgnoreCollisions = True

        Return theLabel
    End Function
End Class
