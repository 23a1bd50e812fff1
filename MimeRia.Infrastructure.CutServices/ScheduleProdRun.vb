' Schedule phase of a run. Execute and GetResultsCollection drive ProdOrderIterator with the real
' builder and persist under _Schedule through SchedXform. DryRun drives the iterator with the
' virtual builder, takes its run number from the product run sequence and persists nothing. Undo
' reloads what was stored under the run's _Schedule key and asks the emissary for the Schedule
' phase to reverse it.
Imports System
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports System.Data.SqlClient
Imports System.Math
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

#Region "ProductionRunType"

Public Class ScheduleProdRun
	Inherits ProdRunBase

	Private _thisBuilderType As SYREVANPrototype
	Private _thisWindowLabel As String
	Private _myWorkstationStep As String

#Region "Overrides"
	''//-----------------------------------------------------
	''//Execute
	''//  Description: passes MODE - to allow proper
	''//  reporting messages.
	''//-----------------------------------------------------
	Public Overrides Function Execute(ByVal workstation As String, ByVal prodRun As String) As Boolean
		' Recorded before the base template runs, and DryRun records its own step instead.
		_myWorkstationStep = WorkstationStepTypes.Execute.Description
		Return MyBase.Execute(workstation, prodRun)

	End Function

	''//-----------------------------------------------------
	''//Undo
	''//  Description: un-does a schedule!
	''//-----------------------------------------------------
	Public Overrides Function Undo(ByVal prodRun As String) As Boolean

		Return UndoSchedule(prodRun)

	End Function

	''//-----------------------------------------------------
	''//DryRun
	''//  Description: 
	''//-----------------------------------------------------
	Public Overrides Function DryRun(ByVal workstation As String, ByVal prodRun As String) As Boolean
		_myWorkstationStep = WorkstationStepTypes.DryRun.Description
		' The run number comes from GetProdRunID rather than the prodRun argument, and no results
		' are stored.
		Call SetProductionRun(CStr(GetProdRunID()))
		Call GetWhatIfResults(workstation)
		Call SetProductionPhase()
		Return True

	End Function

	''//-----------------------------------------------------
	''//GetXform
	''//  Description: 
	''//-----------------------------------------------------
	Protected Overrides Function GetXform() As IInvXformCmd
		Return SchedXform.GetInstance
	End Function
#End Region

#Region "Protected"
	''//-----------------------------------------------------
	''//GetResultsCollection
	''//  Description: gets the results for schedule.
	''//-----------------------------------------------------
	Protected Overrides Sub GetResultsCollection(ByVal workStation As String)
		' RunIterator reads these two fields, so they must be set before it is called.
		_thisBuilderType = ProdOrderBuilderTypes.ProdOrderBuilderReal
		_thisWindowLabel = "Commiting Selected Scenarios"

		Call RunIterator(workStation)
	End Sub

	'/*
	'* Set the production phase to schedule
	'*/
	Protected Overrides Sub SetProductionPhase()
		pTotalResults.Phase = ProductionPhaseTypes.Schedule.ToString
	End Sub

	Protected Overrides Function GetPersistPrefix() As String
		Return SchedulePrefix
	End Function

#End Region

#Region "Private"

	Private Sub New()
	End Sub

	Private Sub GetWhatIfResults(ByVal workStation As String)
		_thisBuilderType = ProdOrderBuilderTypes.ProdOrderBuilderVirtual
		_thisWindowLabel = "Building Scenario Defaults"

		Call RunIterator(workStation)
	End Sub

	''' <summary>
	''' Copies the iterator's results, file names and optimizer rejects into the base fields that
	''' the IProdRun properties expose.
	''' </summary>
	Private Sub RunIterator(ByVal workStation As String)
		Dim iter As ProdOrderIterator = ProdOrderIterator.GetInstance
		iter.BuilderType = _thisBuilderType
		iter.ProgressTitle = _thisWindowLabel
		iter.ProductionRun = CStr(pProdRunID)
		pTotalResults = iter.Construct(workStation)
		pFileNames = iter.FileNames
		pOptimizerRejects = iter.OptimizerRejects
	End Sub
	Private Function UndoSchedule(ByVal prodRun As String) As Boolean
		' Uses ProduceXform only for the inherited read, so 42 reads 42_Schedule, the key Execute
		' stored under.
		pTotalResults = CType(ProduceXform.GetInstance.GetSerialObject(prodRun + SchedulePrefix), ProdOrderXformCollection)
		Call SetProductionPhase()

		' Nothing is undone when the stored collection is empty, and True is returned either way.
		If pTotalResults.Collection.Count > 0 Then
			EmissaryFactory.GetInstance.GetEmissary(pTotalResults.Phase).UndoChanges(pTotalResults, prodRun)
		End If
		Return True

	End Function

#End Region

	Private Function GetProdRunID() As Integer
		Return CInt(PersistServices.GetInstance.GetProductRunSequence)
	End Function

	Public Shared Shadows Function GetInstance() As ScheduleProdRun
		Return New ScheduleProdRun
	End Function


End Class
#End Region
