' Carries out the schedule phase. It finds the IStock for the destination inventory and turns each
' order's inventory changes into allocation commands. It then adds the run's schedule location to
' the IStock, sends the batch and clears it. No stock quantities are posted here.
Imports MimeRia.Infrastructure.Library

Public Class EmissaryScheduleStrategy
    Inherits EmissaryStrategy

    Private Sub New()

    End Sub

    Shared Function GetInstance() As EmissaryScheduleStrategy
        Return New EmissaryScheduleStrategy
    End Function

    Overrides Function Dispatch(ByVal thisCollection As ProdOrderXformCollection) As Boolean
        Dim i As Integer
        Dim RatingParm As RatingsDictionary = RatingsDictionary.GetInstance

        RatingParm.Add(RatingParameter.DestInventory.ToString, thisCollection.DestInventory.ToString)
        RatingParm.Add(RatingParameter.SponsorType.ToString, SponsorType.IStock.ToString)

        Dim ISSel As StockSelector = StockSelector.GetInstance
        Dim ISresource As ResourceCollection
        ISresource = ISSel.GetResource(RatingParm)
        If (ISresource.Count > 0) Then
            pThisIStock = CType(ISresource.Item(0), IStock)

            For i = 0 To thisCollection.Collection.Count - 1
                ProcessSchedule(CType(thisCollection.Collection.Item(i), ProdOrderXform), False)
            Next i

            ' Each ProcessSchedule call overwrites pTempLocation, so only the last order's
            ' location is added.
            AddLocation(pTempLocation)
            SendChanges()
            ClearChanges()

        End If

    End Function

End Class
