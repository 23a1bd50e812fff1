' Batch workflow facade. It optimizes a batch from its dates, its name and a map of string keys to
' product entity lists. It reads summary statistics for all default scenarios or for one scenario
' key, creates a scenario from the scenarios screen and returns its key, and opens the manual cut
' pattern window. It also returns available inventory, consider lists and scenario validity,
' commits the selected scenarios, and produces or undoes a batch by its Integer id.
Imports MimeRia.Infrastructure.JalriTo

Public Interface RenvoRaServicesFacade

    Sub OptimizeBatch(ByVal BatchSchduleDate As Date,
                       ByVal BatchName As String,
                       ByVal BatchCreationDate As Date,
                       ByVal JobIDProductEntity As Dictionary(Of String, List(Of ProductEntity)))


    Function GetScenarioSummaryStatisticsForAllDefaultScenarios() As Dictionary(Of OptimizerOutputManager.OptimizerOutputKey, ScenarioSummaryData)

    Function GetScenarioSummaryStatisticsForIndividualScenario(ByVal scenarioKey As OptimizerOutputManager.OptimizerOutputKey) As ScenarioSummaryData

    Sub CommitBatch(ByVal selectedScenarios As Collection)

    ''' <summary>
    ''' The returned key is the same OptimizerOutputKey type that the statistics, validity and
    ''' consider-list methods accept.
    ''' </summary>
    Function CreatNewScenarioViaScenariosScreen(ByVal productID As String,
                                                ByVal boardPreferenceSetting As Double,
                                                ByVal products As Collection) As OptimizerOutputManager.OptimizerOutputKey

    Sub LaunchManualCutPatternWindow(ByVal scenarioKey As OptimizerOutputManager.OptimizerOutputKey, ByVal productName As String) 'key, productName

    Function GetAvailableInventoryForProduct(ByVal productId As String) As Collection

    Function GetConsiderListForScenario(ByVal scenarioKey As OptimizerOutputManager.OptimizerOutputKey) As Collection

    Function IsScenarioValid(ByVal key As OptimizerOutputManager.OptimizerOutputKey) As Boolean

    Sub ProduceBatch(ByVal batchID As Integer)

    Sub UndoBatch(ByVal batchID As Integer)

    ''' <summary>
    ''' The product id is an Integer here, while GetAvailableInventoryForProduct and
    ''' CreatNewScenarioViaScenariosScreen take it as a String.
    ''' </summary>
    Function GetProductUnitSize(ByVal productID As Integer) As Integer

End Interface
