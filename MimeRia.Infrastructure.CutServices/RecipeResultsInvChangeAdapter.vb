' Turns a collection of cut results into inventory change records: InvXform entries with signed
' quantities and millimetre lengths, gathered in one list per adapter instance. Adapt sends each
' RecipeResults to AddRecipeResult and casts every other element to ProductMetadata for
' AddNonCutResult. Both methods read locations from the workstation prototype and from the
' inventory that Adapt stores in _invCollection. Each consumed item yields a negative record at a
' source location and positive records toward the first outfeed location, if there is one.
Imports MimeRia.Infrastructure.bribeLioSharedServices

Public Class RecipeResultsInvChangeAdapter
#Region "Member Variables"
    ''' <summary>
    ''' Shared by every Adapt call on this instance. Adapt returns this list itself, so repeated
    ''' calls append to and return the same list.
    ''' </summary>
    Private _thisChangeArray As ArrayList
    Private _invCollection As Collection
#End Region

#Region "Constructor"
    Private Sub New()
        _thisChangeArray = New ArrayList
    End Sub
#End Region

#Region "Get Instance"
    Public Shared Function GetInstance() As RecipeResultsInvChangeAdapter
        Return New RecipeResultsInvChangeAdapter
    End Function
#End Region

    Public Function Adapt(ByVal thisCollection As Collection, ByVal invCollection As Collection, _
    ByVal workStation As String, ByVal thisProduct As String) As ArrayList
        ' Stored before the Nothing check so both Add methods can read inventory locations; each
        ' call replaces it.
        _invCollection = invCollection
        If Not thisCollection Is Nothing Then
            ' An exception removes the records added in this call and is reported; the records of
            ' earlier calls are returned.
            Dim startCount As Integer = _thisChangeArray.Count
            Try
                If thisCollection.Count > 0 Then
                    Dim enumerator As IEnumerator = thisCollection.GetEnumerator
                    While enumerator.MoveNext
                        If enumerator.Current.GetType Is GetType(RecipeResults) Then
                            AddRecipeResult(CType(enumerator.Current, RecipeResults), workStation, thisProduct)
                        Else
                            ' Any element whose type is not exactly RecipeResults is cast to
                            ' ProductMetadata. Another type throws, and the catch undoes this
                            ' call's records.
                            AddNonCutResult(CType(enumerator.Current, ProductMetadata), workStation, thisProduct)
                        End If
                    End While
                End If
            Catch ex As Exception
                _thisChangeArray.RemoveRange(startCount, _thisChangeArray.Count - startCount)
                SYREVAN.ExceptionService.Notify(ex)
            End Try
        End If
        Return _thisChangeArray
    End Function

    Private Sub AddRecipeResult(ByVal thisResult As RecipeResults, ByVal workstation As String, ByVal thisProduct As String)
        Dim bpd As BlockingPanelOutputDecorator = BlockingPanelOutputDecorator.GetInstance
        Dim outfeedLocation As ArrayList = CType(ProtoManager.GetInstance.GetPrototype(ProtoTypes.WorkStation.ToString, workstation), IWorkStation).OutfeedLocations
        Dim AltoutfeedLocation As ArrayList = CType(ProtoManager.GetInstance.GetPrototype(ProtoTypes.WorkStation.ToString, workstation), IWorkStation).AltOutfeedLocations
        ' Unoptimized results add no records. An optimized result with StackCnt 4 and two cut
        ' lengths adds one record with quantity -4 and two with quantity 4, three in all.
        If thisResult.Optimized Then
            'Add stack inventory piece with negative quantity
            Dim thisInvXform0 As InvXform = InvXform.GetInstance
            thisInvXform0.Length = UOM.UnitConversion.GetInstance().Convert(CDbl(thisResult.ProdLen), RecipeBase.RECIPE_UOM, UOM.UOM.millimeter.Description.ToString)
            thisInvXform0.Quantity = (-1 * thisResult.StackCnt)
            thisInvXform0.UOM = UOM.UOM.millimeter.Description.ToString
            ' The source is the inventory item that InvIx selects, so InvIx must address an item
            ' of the inventory passed to Adapt.
            thisInvXform0.SourceLocation = _invCollection.Item(thisResult.InvIx).Location.ToString
            _thisChangeArray.Add(thisInvXform0)
            'Add all cutpieces with positive quantities
            For Each pLen As Double In CType(thisResult, RecipeResults).GetLengths
                Dim thisInvXform1 As InvXform = InvXform.GetInstance
                thisInvXform1.Length = UOM.UnitConversion.GetInstance().Convert(pLen, RecipeBase.RECIPE_UOM, UOM.UOM.millimeter.Description.ToString)
                thisInvXform1.Quantity = CType(thisResult, RecipeResults).StackCnt
                thisInvXform1.UOM = UOM.UOM.millimeter.Description.ToString
                ' Without an outfeed location the destination stays unset before the blocking
                ' panel decorator runs.
                If outfeedLocation.Count > 0 Then
                    thisInvXform1.DestLocation = CType(outfeedLocation(0), String)
                End If
                bpd.decorate(CType(thisResult, RecipeResults), thisInvXform1)
                _thisChangeArray.Add(thisInvXform1)
            Next
        End If
    End Sub

    Private Sub AddNonCutResult(ByVal thisResult As ProductMetadata, ByVal workstation As String, ByVal thisProduct As String)
        Dim outfeedLocation As ArrayList = CType(ProtoManager.GetInstance.GetPrototype(ProtoTypes.WorkStation.ToString, workstation), IWorkStation).OutfeedLocations
        Dim infeedLocation As ArrayList = CType(ProtoManager.GetInstance.GetPrototype(ProtoTypes.WorkStation.ToString, workstation), IWorkStation).InfeedLocations
        'Add stack inventory piece with negative quantity
        'Only one board is added to the invchange array.  This is sufficient because the aggregator function
        'only needs to see one product.
        Dim thisInvXform0 As InvXform = InvXform.GetInstance
        ' Non-cut products carry no length, so both records use 0 and differ in quantity sign and
        ' location.
        thisInvXform0.Length = 0
        thisInvXform0.Quantity = (thisResult.Product.ProductQty * -1)
        thisInvXform0.UOM = UOM.UOM.millimeter.Description.ToString
        ' With an empty inventory, the workstation's first infeed location is the source. If the
        ' workstation has none, Item(0) throws and Adapt's catch undoes this call's records.
        ' Otherwise the first inventory item, Collection index 1, is used.
        If _invCollection.Count = 0 Then
            thisInvXform0.SourceLocation = CType(infeedLocation.Item(0), String)
        Else
            thisInvXform0.SourceLocation = _invCollection(1).Location.ToString
        End If
        _thisChangeArray.Add(thisInvXform0)
        'Add all cutpieces with positive quantities
        Dim thisInvXform1 As InvXform = InvXform.GetInstance
        thisInvXform1.Length = 0
        ' The positive record mirrors the negative one so the pair nets to zero quantity for this
        ' product.
        thisInvXform1.Quantity = thisResult.Product.ProductQty
        thisInvXform1.UOM = UOM.UOM.millimeter.Description.ToString
        If outfeedLocation.Count > 0 Then
            thisInvXform1.DestLocation = CType(outfeedLocation.Item(0), String)
        End If
        _thisChangeArray.Add(thisInvXform1)
    End Sub

End Class
