Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.Library
Imports OrmLib

''' <summary>
''' Carries the key of a scenario made in the manual cut pattern window; Nothing when making it
''' failed.
''' </summary>
Public Class ScenarioKeyEventArgs
    Inherits EventArgs

    Private _key As OptimizerOutputManager.OptimizerOutputKey

    Public Sub New(ByVal key As OptimizerOutputManager.OptimizerOutputKey)
        _key = key
    End Sub

    Public ReadOnly Property Key() As OptimizerOutputManager.OptimizerOutputKey
        Get
            Return _key
        End Get
    End Property
End Class

''' <summary>
''' Builds the manual cut pattern window for one scenario and shows it. The window edits a copy of
''' the scenario's results, so the scenario itself stays as it was; saving a new scenario in the
''' window calls the registered delegate with the copy and the product ID.
''' </summary>
Public Class DisplayScenarioFactory
    Private _saveScenario As [Delegate]
    Private _view As FrmRecipeResultsScenario

    Public Sub RegisterSaveScenarioDelegate(ByVal saveScenario As [Delegate])
        _saveScenario = saveScenario
    End Sub

    Public Sub Build(ByVal productID As String, ByVal productName As String, ByVal cuttingScenario As String)
        Dim results As ProductInventoryAndRecipeResults = DirectCast(OptimizerOutputManager.GetInstance.GetObject( _
            OptimizerOutputManager.OptimizerOutputKey.GetInstance(productID, cuttingScenario)), ProductInventoryAndRecipeResults)
        Dim model As MasterCutPatternModel = MasterCutPatternModel.GetInstance.Build(results.Clone())
        model.ProductID = productID
        model.ProductName = productName
        _view = New FrmRecipeResultsScenario
        Dim presenter As RecipeResultsManipulationPresenter = CType(_view.DefaultPresenter(), RecipeResultsManipulationPresenter)
        presenter.RegisterSaveScenarioDelegate(_saveScenario)
        presenter.ProductName = productName
        presenter.Title = productName & " - " & cuttingScenario
        presenter.DataModel = model
    End Sub

    Public Sub Display()
        _view.DefaultPresenter().ShowDialog()
    End Sub
End Class

''' <summary>
''' Commits a batch: runs the production run for real on the selected scenarios and, where jobs
''' close once their batch is optimized, closes the batch's jobs (Undo opens them again).
''' </summary>
Public Class UtilityCommitBatch
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As UtilityCommitBatch
        Return New UtilityCommitBatch
    End Function

    Public Sub CommitProdRun(ByVal prodRunID As Short, ByVal jobIDs As ArrayList)
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).Execute(CutServicesFacade.WorkStation, CStr(prodRunID))
        If jobIDs Is Nothing OrElse jobIDs.Count = 0 OrElse Not CStr(ConfigValueFacade.GetInstance.GetConfigValue( _
                Constants.Configs.AutomaticallyCloseJobs.Name).Value).Equals("AfterBatchOptimized") Then Return
        Dim manager As New DataManager(Config.Dsn)
        manager.QueryCriteria.Clear()
        manager.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobIDs, MatchType.InList)
        For Each jobMaterialList As MaterialList In manager.GetMaterialListCollection()
            jobMaterialList.Status = Helper.bribeLioUtility.GetEnumDescription([Enum].Parse(GetType(BusinessEntities.Constants.Status), "Closed"))
        Next
        manager.CommitAll()
    End Sub
End Class

''' <summary>
''' Sums up a scenario for the scenarios screen: boards used, pieces cut, and the drop, waste,
''' blocking panel and prepull lengths, each also as a share of the boards' total length (a
''' fraction, which the screen's percent columns show as a percent).
''' </summary>
Public Class UtilityCalculateScenarioSummaryStatistics
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As UtilityCalculateScenarioSummaryStatistics
        Return New UtilityCalculateScenarioSummaryStatistics
    End Function

    Public Function GetScenarioSummary(ByVal results As ProductInventoryAndRecipeResults) As ScenarioSummaryData
        Dim statsCollection As RecipeResultsStatsCollection = RecipeResultsStatsCollection.GetInstance
        If results.PrepullCollection IsNot Nothing Then statsCollection.AddPrepullData(results.PrepullCollection)
        statsCollection.CalcStats(results.RecipeResultsCollection, results.InvProductCollection)
        Dim stats As RecipeResultsStats = statsCollection.Stats

        Dim summary As New ScenarioSummaryData
        Dim cutLength As Double = 0
        If results.RecipeResultsCollection IsNot Nothing Then
            For Each obj As Object In results.RecipeResultsCollection
                Dim rr As RecipeResults = TryCast(obj, RecipeResults)
                If rr Is Nothing OrElse Not rr.Optimized Then Exit For
                ' The drop decorator makes the leftover of a board the piece with the highest product
                ' index of an Elrotix pattern; the statistics count it as offcut, not as a cut piece.
                Dim dropIx As Integer = -1
                If rr.Elrotix AndAlso rr.ComboLen > 0 Then
                    Dim prodIx() As Integer = rr.GetProdIx()
                    For i As Integer = 0 To prodIx.Length - 1
                        If dropIx < 0 OrElse prodIx(i) > prodIx(dropIx) Then dropIx = i
                    Next
                    If dropIx >= 0 Then summary.DropPieceCount += rr.StackCnt
                End If
                Dim lengths() As Double = rr.GetLengths()
                For i As Integer = 0 To lengths.Length - 1
                    If i <> dropIx Then cutLength += lengths(i) * rr.StackCnt
                Next
                If rr.WasteLen > 0 Then summary.WastePieceCount += rr.StackCnt
                summary.BPPieceCount += rr.BlockingPanelNumber * rr.StackCnt
            Next
        End If
        Dim total As Double = stats.InvLength
        summary.InventoryPieceCount = stats.InvCount
        summary.CutPieceCount = stats.WoProdCount - summary.DropPieceCount
        summary.TotalProductlength = total
        summary.TotalCutLength = cutLength
        summary.TotalCutPercent = Percent(cutLength, total)
        summary.TotalDropLength = stats.OffcutLength
        summary.TotalDropPercent = Percent(stats.OffcutLength, total)
        summary.TotalWasteLength = stats.WasteLength
        summary.TotalWastePercent = Percent(stats.WasteLength, total)
        summary.TotalBPLength = stats.BpLength
        summary.TotalBPPercent = Percent(stats.BpLength, total)
        summary.PrepullPieceCount = stats.PrepullCount
        summary.TotalPrepullLength = stats.PrepullLength
        summary.TotalPrepullPercent = Percent(stats.PrepullLength, total)
        Return summary
    End Function

    Private Shared Function Percent(ByVal part As Double, ByVal total As Double) As Double
        If total <= 0 Then Return 0
        Return part / total
    End Function
End Class

''' <summary>
''' The saws that saw files are written for.
''' </summary>
Public Enum SawTypes
    Hundegger
    Alpine
    Weinig
End Enum
