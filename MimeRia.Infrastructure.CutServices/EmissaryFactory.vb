''' <summary>
''' Maps a phase name to a dispatch strategy: only the Schedule phase's string gets the schedule
''' strategy, and any other string gets the produce strategy, each newly created.
''' </summary>
Public Class EmissaryFactory

    Private Sub New()

    End Sub

    Shared Function GetInstance() As EmissaryFactory
        Return New EmissaryFactory
    End Function

    Function GetEmissary(ByVal Phase As String) As EmissaryStrategy

        If (Phase = ProductionPhaseTypes.Schedule.ToString) Then
            GetEmissary = EmissaryScheduleStrategy.GetInstance
        Else
            GetEmissary = EmissaryProduceStrategy.GetInstance
        End If
    End Function

End Class
