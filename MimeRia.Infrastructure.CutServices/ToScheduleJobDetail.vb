''' <summary>
''' Serializable data holder for one job awaiting scheduling, with its identifiers, project, site,
''' outfeed optimization text and level in public fields. GetInstance returns a new empty instance.
''' </summary>
<Serializable()> _
Public Class ToScheduleJobDetail

#Region "Construction"

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As ToScheduleJobDetail
        Return New ToScheduleJobDetail
    End Function

#End Region
    Public JobID As Integer
    Public ProjectGroup As String
    Public ProjectName As String
    Public SiteName As String
    Public JobName As String
    Public OutfeedOptimization As String
    Public Level As String

End Class
