' Runs the produce phase: ProdRunFactory creates the run type named by
' ProdRunTypes.ProduceProdRun, and it is executed at CutStation.
Imports System
Public Class Producer
	Public Const WorkStation As String = "CutStation"

	Public Shared Sub Produce(ByVal thisProdRun As String)
		Dim prodRun As IProdRun = ProdRunFactory.GetInstance.GetProdRun(ProdRunTypes.ProduceProdRun.Name)
           prodRun.Execute(WorkStation, thisProdRun)
       End Sub
   End Class
