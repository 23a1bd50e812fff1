Option Explicit On 
Imports MimeRia.Infrastructure.bribeLioSharedServices.Observer

''' <summary>
''' Provides display and updating of recipe results.
''' </summary>
''' <remarks></remarks>
<CLSCompliant(True)> Public Class RecipeResultsProgressPresenter
    Inherits RecipeResultsBasePresenter

#Region "GetInstance and init"
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As RecipeResultsProgressPresenter
        Return New RecipeResultsProgressPresenter
    End Function
#End Region

#Region "Implementation of IObserver"
    ''' <summary>
    ''' Return the <see cref="FrmRecipeResultsProgress">frmRecipeResultsProgress</see> view.
    ''' </summary>
    <CLSCompliant(False)> Public ReadOnly Property IObservable() As IObservable
        Get
            Return frmRecipeResultsProgress()
        End Get
    End Property

    ''' <summary>
    ''' Add data to the cut patterns to be rendered. 
    ''' <param>ObjectToRender</param> a collection of cutpatterns and prepull list.
    ''' </summary>
    Public Function UpdateRecipeResultsDisplay(ByRef ObjectToRender As Object) As Boolean
        frmRecipeResultsProgress.RenderCutPatterns(ObjectToRender)

        Dim stats As RecipeResultsStatsCollection = RecipeResultsStatsCollection.GetInstance
        Dim prepulls As PrepulledPieceCollection = Nothing

        Dim t As Int32 = 0
        For t = 0 To CType(ObjectToRender, ArrayList).Count - 1
            If TypeOf (CType(ObjectToRender, ArrayList)(t)) Is PrepulledPieceCollection Then
                prepulls = CType(CType(ObjectToRender, ArrayList)(t), PrepulledPieceCollection)
            End If
        Next

        If prepulls Is Nothing = False Then stats.AddPrepullData(prepulls)
        stats.CalcStats(CType(ObjectToRender, ArrayList).Item(0), CType(ObjectToRender, ArrayList).Item(1))
        ' The waste shown is the drop length, replacing whatever CalcStats set.
        stats.Stats.WasteLength = stats.Stats.DropLength
        frmRecipeResultsProgress.RenderStats(CType(stats, Object))
        Return True

    End Function

    ''' <summary>
    ''' Helper function for updating progress.
    ''' <param>msg</param> message to be displayed with the progress bar
    ''' </summary>
    Public Function UpdateProgressBar(ByVal msg As String) As Boolean
        Return frmRecipeResultsProgress.UpdateProgressBar(msg)
    End Function

#End Region
    ''' <summary>
    ''' Set the recipeResultsStatsRenderer (<see cref="RecipeResultsStatsRenderer">RecipeResultsManipulation</see>).
    ''' </summary>
    Protected Overrides Sub init()
        ' The base init runs before the stats renderer is assigned to the view.
        MyBase.init()

        With frmRecipeResultsBase()
            .StatsRenderer(RecipeResultsStatsRenderer.GetInstance)
        End With

    End Sub

    Private Function frmRecipeResultsProgress() As FrmRecipeResultsProgress
        ' The view must be a FrmRecipeResultsProgress, or the cast throws.
        Return CType(Me.IMVPView, FrmRecipeResultsProgress)
    End Function

    Public Event TerminateProgress()


End Class
