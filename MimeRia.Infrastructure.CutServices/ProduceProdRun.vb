' Produce phase of a run. It reloads the collection stored under the run's _Schedule key and
' stamps it Produce. The base then persists it through ProduceXform under _Produce and dispatches
' it.
Option Strict Off
Option Explicit On 
Imports System
Public Class ProduceProdRun
	Inherits ProdRunBase

	Private Sub New()
	End Sub

	Public Shared Function GetInstance() As ProduceProdRun
		Return New ProduceProdRun()
	End Function


	Public Overrides Function Undo(ByVal prodRun As String) As Boolean

	End Function

	''//----------------------------------------------------------
	''//GetXform
	''//  Description: 
	''//----------------------------------------------------------
	Protected Overrides Function GetXform() As IInvXformCmd
		Return ProduceXform.GetInstance
	End Function

	Protected Overrides Sub GetResultsCollection(ByVal workStation As String)
		' Reads the stored results of the schedule phase, so run 42 reads 42_Schedule, and with
		' nothing stored the base returns a new collection.
		pTotalResults = CType(ProduceXform.GetInstance.GetSerialObject(CStr(pProdRunID) + SchedulePrefix), ProdOrderXformCollection)

	End Sub

	'/*
	'* Set the production phase to produce
	'*/
	Protected Overrides Sub SetProductionPhase()
		pTotalResults.Phase = ProductionPhaseTypes.Produce.ToString
	End Sub

	Protected Overrides Function GetPersistPrefix() As String
		Return ProducePrefix
	End Function
End Class
