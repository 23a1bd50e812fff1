Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

''' <summary>
''' A collision reconciler that resorts to label truncation in order to find a place for a label. Truncation increments are defined in the App.config.
''' Is allowed to try Smart moves on the adjusted labelsizes.  Will continue to shorten the label beyond the point where it can be moved.  (This is tailored for cases where a label is being generated
''' that is flexed out into its own region or some such...)
''' </summary>
''' <remarks></remarks>
Public Class SmartTruncateLabelStrategy : Inherits SmartMoveLabelStrategy


    '------------------------------------------------------
    '-
    '-   User Template Method (Smart Move)
    '-
    '------------------------------------------------------

    ' constructor
    Protected Sub New()
    End Sub

    ' factory
    Public Shared Function GetInstance() As SmartTruncateLabelStrategy
        Return New SmartTruncateLabelStrategy
    End Function

    ''' <summary>
    ''' Alternates smart moves and truncation by TruncateLabelStep characters until the label
    ''' fits or its text is empty. An empty text makes no attempt, and a step of zero or less
    ''' allows one attempt.
    ''' </summary>
    Public Overrides Function ExecuteStrategy(ByRef labelRegion As LabelRegion, ByRef newLabel As ILabel) As Boolean
        Dim truncStep As Integer = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.TruncateLabelStep.Name).Value
        Dim ls As LabelSubstituter = LabelSubstituter.GetInstance
        Dim addLabel As Boolean = False
        Dim originalText As String = newLabel.LabelValue

        ' Also makes the base method keep a failed move instead of undoing it.
        pIsNested = True ' Prevent logging of this "nested" action...

        Do While ((newLabel.LabelValue.Length > 0) And (Not addLabel))

            If MyBase.ExecuteStrategy(labelRegion, newLabel) Then
                addLabel = True

            Else
                If truncStep > 0 Then
                    ' truncate the label and try again
                    newLabel = ls.Truncate(newLabel, truncStep)
                Else
                    ' if the label cannot be truncated, quit trying
                    Exit Do
                End If
            End If

        Loop

        If addLabel Then
            If newLabel.LabelValue.Equals(originalText) Then
                Me.LogMsg("Label Required No Action, Placed at " & newLabel.LabelRefX, 3)
            Else
                Me.LogMsg("Label Required Truncation To " & newLabel.LabelValue & " and was placed at " & newLabel.LabelRefX & ".", 3)
            End If
        Else
            Me.LogMsg("Label " & newLabel.LabelValue & " Could Not Be Placed With Truncation, Will Try Next Reconciler.", 3)
        End If

        Return addLabel

    End Function

End Class
