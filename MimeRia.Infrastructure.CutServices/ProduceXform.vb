' Inventory command for the produce phase. Its Execute stores nothing and returns an empty string,
' while reads use the inherited GetSerialObject.
Imports System

Public Class ProduceXform
	Inherits InvXformCmdBase
	Private Sub New()

	End Sub

	Public Shared Function GetInstance() As ProduceXform
		Return New ProduceXform()
	End Function

	Public Overrides Function Execute(ByVal collection As ProdOrderXformCollection, ByVal prodRun As String) As Object
		Dim fileName As String = String.Empty


		Return fileName
	End Function
End Class
