' Base for the phase strategies: it turns each order's inventory changes into EmissaryCommand
' objects and sends them to an IStock in one AdjustProduct call. Callers set pThisIStock, process
' each order, then call SendChanges, add or remove a location, and call ClearChanges; sending does
' not empty the list.
Imports MimeRia.Infrastructure.Library

Public MustInherit Class EmissaryStrategy

    Public Const SCHED_LOC_PREFIX As String = "Schedule"
    ''' <summary>
    ''' Commands build up here across every order processed until ClearChanges runs.
    ''' </summary>
    Private _invChanges As ArrayList
    ''' <summary>
    ''' Each ProcessSchedule or ProcessProduction call sets this to the run plus the prefix; for
    ''' example, run R7 gives R7Schedule.
    ''' </summary>
    Protected pTempLocation As String
    ''' <summary>
    ''' Must be assigned before SendChanges, AddLocation or RemoveLocation is called.
    ''' </summary>
    Protected pThisIStock As IStock

    Public MustOverride Function Dispatch(ByVal thisCollection As ProdOrderXformCollection) As Boolean

    Public Sub New()
        _invChanges = New ArrayList
    End Sub

    Protected Sub SendChanges()
        pThisIStock.AdjustProduct(_invChanges)
    End Sub

    ''' <summary>
    ''' Negates the allocation quantity once for a stock-length entry and again for an undo, so both
    ''' together leave it unchanged: a summed -4 becomes 4, or stays -4 when undone. StockQuantity
    ''' is never changed here.
    ''' </summary>
    Private Sub AddChange(ByVal thisCommand As EmissaryCommand, ByVal isStockLen As Boolean, ByVal isUndo As Boolean)

        If (isStockLen) Then
            thisCommand.AllocQuantity *= -1
        End If
        If (isUndo) Then
            thisCommand.AllocQuantity *= -1
        End If
        _invChanges.Add(thisCommand)
    End Sub

    Protected Sub ClearChanges()
        _invChanges.Clear()
    End Sub

    Protected Sub AddLocation(ByVal location As String)
        pThisIStock.AddLocation(location)
    End Sub

    Protected Sub RemoveLocation(ByVal location As String)
        pThisIStock.RemoveLocation(location)
    End Sub

    ''' <summary>
    ''' Sorts the changes in place so entries the comparer treats as equal are adjacent, then sums
    ''' each run of them into one allocation command, taking length, location and UOM from the run's
    ''' last entry. Positive totals go to the schedule location, zero or negative ones to the
    ''' source. For example, +2 and +3 then -4 give 5 and 4.
    ''' </summary>
    Protected Sub ProcessSchedule(ByVal thisProduct As ProdOrderXform, ByVal undo As Boolean)
        Dim i As Integer
        Dim isStockLen As Boolean
        Dim thisCommand As EmissaryCommand
        Dim comparer As InvXformComparer = New InvXformComparer

        thisProduct.InventoryChanges.Sort(comparer)
        pTempLocation = thisProduct.ProductionRun & SCHED_LOC_PREFIX
        thisCommand = EmissaryCommand.GetInstance

        For i = 0 To thisProduct.InventoryChanges.Count - 1
            thisCommand.Length = CType(thisProduct.InventoryChanges.Item(i), InvXform).Length
            thisCommand.AllocQuantity += CType(thisProduct.InventoryChanges.Item(i), InvXform).Quantity
            If (CType(thisProduct.InventoryChanges.Item(i), InvXform).Quantity > 0) Then
                thisCommand.Location = pTempLocation
                isStockLen = False
            Else
                thisCommand.Location = CType(thisProduct.InventoryChanges.Item(i), InvXform).SourceLocation
                isStockLen = True
            End If
            thisCommand.productID = thisProduct.ProductID
            thisCommand.UOM = CType(thisProduct.InventoryChanges.Item(i), InvXform).UOM

            ' A command is emitted at the list end or when the next entry compares differently,
            ' and a fresh command starts the next run.
            If (i + 1 = thisProduct.InventoryChanges.Count) Then
                AddChange(thisCommand, isStockLen, undo)
                thisCommand = EmissaryCommand.GetInstance
            ElseIf (comparer.Compare(thisProduct.InventoryChanges.Item(i), thisProduct.InventoryChanges.Item(i + 1)) <> 0) Then
                AddChange(thisCommand, isStockLen, undo)
                thisCommand = EmissaryCommand.GetInstance
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Uses the same grouping as ProcessSchedule, but sums into StockQuantity and sends positive
    ''' entries to their destination location, so AddChange's negation never alters the stock
    ''' quantity.
    ''' </summary>
    Protected Sub ProcessProduction(ByVal thisProduct As ProdOrderXform, ByVal undo As Boolean)
        Dim i As Integer
        Dim isStockLen As Boolean
        Dim thisCommand As EmissaryCommand
        Dim comparer As InvXformComparer = New InvXformComparer

        thisProduct.InventoryChanges.Sort(comparer)
        pTempLocation = thisProduct.ProductionRun & SCHED_LOC_PREFIX
        thisCommand = EmissaryCommand.GetInstance

        For i = 0 To thisProduct.InventoryChanges.Count - 1
            thisCommand.Length = CType(thisProduct.InventoryChanges.Item(i), InvXform).Length
            thisCommand.StockQuantity += CType(thisProduct.InventoryChanges.Item(i), InvXform).Quantity
            If (CType(thisProduct.InventoryChanges.Item(i), InvXform).Quantity > 0) Then
                thisCommand.Location = CType(thisProduct.InventoryChanges.Item(i), InvXform).DestLocation
                isStockLen = False
            Else
                thisCommand.Location = CType(thisProduct.InventoryChanges.Item(i), InvXform).SourceLocation
                isStockLen = True
            End If
            thisCommand.productID = thisProduct.ProductID
            thisCommand.UOM = CType(thisProduct.InventoryChanges.Item(i), InvXform).UOM

            If (i + 1 = thisProduct.InventoryChanges.Count) Then
                AddChange(thisCommand, isStockLen, undo)
                thisCommand = EmissaryCommand.GetInstance
            ElseIf (comparer.Compare(thisProduct.InventoryChanges.Item(i), thisProduct.InventoryChanges.Item(i + 1)) <> 0) Then
                AddChange(thisCommand, isStockLen, undo)
                thisCommand = EmissaryCommand.GetInstance
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Reverses every order's schedule allocations without posting production, then removes the
    ''' last order's schedule location; nothing happens when no IStock matches.
    ''' </summary>
    Public Function UndoChanges(ByVal thisCollection As ProdOrderXformCollection, ByVal thisProdRun As String) As Boolean
        Dim i As Integer
        Dim RatingParm As RatingsDictionary = RatingsDictionary.GetInstance

        RatingParm.Add(RatingParameter.DestInventory.ToString, thisCollection.DestInventory.ToString)
        RatingParm.Add(RatingParameter.SponsorType.ToString, SponsorType.IStock.ToString)

        Dim ISSel As StockSelector = StockSelector.GetInstance
        Dim ISresource As ResourceCollection = ISSel.GetResource(RatingParm)
        If (ISresource.Count > 0) Then
            pThisIStock = CType(ISresource.Item(0), IStock)

            For i = 0 To thisCollection.Collection.Count - 1
                ProcessSchedule(CType(thisCollection.Collection.Item(i), ProdOrderXform), True)
            Next i

            SendChanges()
            RemoveLocation(pTempLocation)
            ClearChanges()

        End If

    End Function

End Class
