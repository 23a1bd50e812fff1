' Template for a production run, in which Execute and DryRun fix the order of steps and subclasses
' supply the results, the phase, the inventory command and the persistence key. Both paths parse
' the run number, have the subclass fill pTotalResults, then stamp the phase on it. Only Execute
' goes on to persist and dispatch. SetProductionPhase writes into pTotalResults, so
' GetResultsCollection must leave it set before that call.
Imports System
Imports System.Collections
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports System.Data.SqlClient
Imports System.Math
Imports MimeRia.Infrastructure.JalriTo

Public MustInherit Class ProdRunBase
	Implements IProdRun
	Protected Const SchedulePrefix As String = "_Schedule"
	Protected Const ProducePrefix As String = "_Produce"
	''' <summary>
	''' ScheduleProdRun fills this and pOptimizerRejects from its iterator.
	''' </summary>
	Protected pFileNames As ArrayList
	Protected pOptimizerRejects As ArrayList
	Protected pTotalResults As ProdOrderXformCollection
       Protected pWorkStation As String
	Protected pProdRunID As Integer

	Public ReadOnly Property FileNames() As ArrayList Implements IProdRun.FileNames
		Get
			Return pFileNames
		End Get
	End Property

	Public ReadOnly Property OptimizerRejects() As ArrayList Implements IProdRun.OptimizerRejects
		Get
			Return pOptimizerRejects
		End Get
	End Property

	Public ReadOnly Property Results() As ProdOrderXformCollection Implements IProdRun.Results
		Get
			Return pTotalResults
		End Get
	End Property

	Public ReadOnly Property Workstation() As String Implements IProdRun.Workstation
		Get
			Return pWorkStation
		End Get
	End Property

       Public ReadOnly Property ProdRunID() as Integer Implements IProdRun.ProdRunID
           Get
               Return pProdRunID
           End Get
       End Property
       ''' <summary>
       ''' Returns True whenever RunStrategy finishes, so failures surface only as exceptions.
       ''' </summary>
       Public Overridable Function Execute(ByVal workstation As String, ByVal prodRun As String) As Boolean Implements IProdRun.Execute
           pWorkStation = workstation

           Call RunStrategy(workstation, prodRun)
           Return True
       End Function

       Public MustOverride Function Undo(ByVal prodRun As String) As Boolean Implements IProdRun.Undo

	Public Overridable Function DryRun(ByVal workstation As String, ByVal prodRun As String) As Boolean Implements IProdRun.DryRun
		pWorkStation = workstation

		Call SetProductionRun(prodRun)
		Call GetResultsCollection(workstation)
		Call SetProductionPhase()
	End Function

	''//-----------------------------------------------------------
	''//RunStrategy
	''//  Description: A virtual method that can be altered
	''//       to expand the strategy for Production Run type
	''//-----------------------------------------------------------
	Protected Overridable Sub RunStrategy(ByVal workStation As String, ByVal prodRun As String)
		' Order matters here. The run number must be set before results are gathered, because
		' subclasses build keys from pProdRunID, and the phase is stamped last on the collection
		' just built.
		Call SetProductionRun(prodRun)
		Call GetResultsCollection(workStation)
		Call SetProductionPhase()

		' resultset is a collection of Prodorder BOMExplosions/Somestock requirements
		' Persist the results if we have any.
		If pTotalResults.Collection.Count > 0 Then
			Call PersistResults(prodRun)
		End If
	End Sub

	'////-----------------------------------------------------
	'////PersistResults
	'////  Description: persists the results
	'////-----------------------------------------------------
	Protected Overridable Sub PersistResults(ByVal prodRun As String)
		' The key joins the run text and the subclass prefix, so 42 plus _Schedule gives
		' 42_Schedule. Storing happens before the emissary for the phase receives the same
		' collection.
		Call GetXform.Execute(pTotalResults, prodRun + GetPersistPrefix)
		EmissaryFactory.GetInstance.GetEmissary(pTotalResults.Phase).Dispatch(pTotalResults)
	End Sub

	''//-----------------------------------------------------
	''//SetProductionRun
	''//  Description: sets prodID
	''//-----------------------------------------------------
	Protected Sub SetProductionRun(ByVal prodRun As String)
		' CInt throws InvalidCastException for text that is not numeric.
		pProdRunID = CInt(prodRun)
	End Sub

	''//-----------------------------------------------------
	''//GetResultsCollection
	''//  Description: provides the results for the production run.
	''//-----------------------------------------------------
	Protected MustOverride Sub GetResultsCollection(ByVal workStation As String)

	Protected MustOverride Function GetXform() As IInvXformCmd

	Protected MustOverride Sub SetProductionPhase()

	Protected MustOverride Function GetPersistPrefix() As String
End Class
