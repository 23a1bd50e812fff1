' Carries out the produce phase. It finds the IStock for the collection's destination inventory,
' then for each production order undoes that order's scheduled allocations and records its actual
' stock quantities. Commands from every order build up in one change list and go to the IStock in
' a single batch, after which the schedule location is removed and the list cleared.
Imports MimeRia.Infrastructure.Library


Public Class EmissaryProduceStrategy
    Inherits EmissaryStrategy

    Private Sub New()

    End Sub

    Shared Function GetInstance() As EmissaryProduceStrategy
        Return New EmissaryProduceStrategy
    End Function

    Overrides Function Dispatch(ByVal thisCollection As ProdOrderXformCollection) As Boolean
        'When items are produced, then a schedule location for it is not required.
        'The adjustments and allocations should be sent at the same time to the
        '   iStock

        Dim i As Integer
        Dim ProdRunStr As String = Nothing
        Dim RatingParm As RatingsDictionary = RatingsDictionary.GetInstance

        RatingParm.Add(RatingParameter.DestInventory.ToString, thisCollection.DestInventory.ToString)
        RatingParm.Add(RatingParameter.SponsorType.ToString, SponsorType.IStock.ToString)

        Dim ISSel As StockSelector = StockSelector.GetInstance
        Dim ISresource As ResourceCollection
        ISresource = ISSel.GetResource(RatingParm)
        ' Nothing is sent or removed when no IStock matches the rating parameters.
        If (ISresource.Count > 0) Then
            pThisIStock = CType(ISresource.Item(0), IStock)

            For i = 0 To thisCollection.Collection.Count - 1
                ProdRunStr = CType(thisCollection.Collection.Item(i), ProdOrderXform).ProductionRun
                ProcessSchedule(CType(thisCollection.Collection.Item(i), ProdOrderXform), True)
                ProcessProduction(CType(thisCollection.Collection.Item(i), ProdOrderXform), False)
            Next i

            SendChanges()
            ' pTempLocation holds the schedule location built from the last order processed.
            RemoveLocation(pTempLocation)
            ClearChanges()

        End If

    End Function

End Class
