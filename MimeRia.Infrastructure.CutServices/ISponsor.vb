''' <summary>
''' Default sponsor. It rates every request Min_Rating and adds no resource of its own to the
''' collection it returns.
''' </summary>
Public Class SponsorBase
    Implements ISponsor

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Overrides only read the dictionary; none of them replace it.
    ''' </summary>
    Public Overridable Function GetRating(ByRef RatingParms As RatingsDictionary) As Rating.Val Implements ISponsor.GetRating

        ' Every request gets this baseline. Subclasses return Most_Suitable only when their own
        ' conditions hold, and this value otherwise.
        Return Rating.Val.Min_Rating
    End Function

    Public Overridable Function GetResource() As ResourceCollection Implements ISponsor.GetResource
        Dim tempCol As ResourceCollection

        ' Nothing is added, so the base returns whatever ResourceCollection.GetInstance gives.
        tempCol = ResourceCollection.GetInstance
        Return tempCol
    End Function
End Class

''' <summary>
''' Rates Most_Suitable for IStock requests where either the source or the destination inventory
''' is Inventory.
''' </summary>
Public Class InventorySponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Each call creates a new sponsor; no instance is shared. The other sponsors' GetInstance
    ''' methods work the same way.
    ''' </summary>
    Public Shared Function GetInstance() As InventorySponsor

        Return New InventorySponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        ' And and Or evaluate every operand, so both inventory keys are looked up for every
        ' request, even when the sponsor type is not IStock.
        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' Either inventory side matching is enough, but the sponsor type must still be IStock.
        If ((RatingParm(RatingParameter.SponsorType.ToString) = SponsorType.IStock.ToString) And _
            ((RatingParm(RatingParameter.SourceInventory.ToString) = StockType.Inventory.ToString) _
            Or (RatingParm(RatingParameter.DestInventory.ToString) = StockType.Inventory.ToString))) Then

            R = Rating.Val.Most_Suitable
        End If
        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection

        Dim tempCol As ResourceCollection

        tempCol = ResourceCollection.GetInstance
        ' The one resource this sponsor adds is the Inventory instance.
        tempCol.Add(Inventory.GetInstance)
        Return tempCol
    End Function
End Class

''' <summary>
''' Most_Suitable only for IStock requests whose source inventory is UnlimitedProxy; the
''' destination is not consulted.
''' </summary>
Public Class UnlimitedProxySponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As UnlimitedProxySponsor

        Return New UnlimitedProxySponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating
        ' Rating does not make sponsors exclusive. For an IStock request with SourceInventory
        ' UnlimitedProxy and DestInventory Inventory, both this sponsor and InventorySponsor
        ' return Most_Suitable.
        If (RatingParm(RatingParameter.SponsorType.ToString) = SponsorType.IStock.ToString) And _
           (RatingParm(RatingParameter.SourceInventory.ToString) = StockType.UnlimitedProxy.ToString) Then
            R = Rating.Val.Most_Suitable
        End If
        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection

        Dim tempCol As ResourceCollection
        tempCol = ResourceCollection.GetInstance
        ' This sponsor adds the UnlimitedProxy instance, paired with the source-inventory check in
        ' GetRating.
        tempCol.Add(UnlimitedProxy.GetInstance)
        Return tempCol
    End Function
End Class

''' <summary>
''' Most_Suitable for cuttable recipe requests.
''' </summary>
Public Class PeachCobblerSponser
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As PeachCobblerSponser

        Return New PeachCobblerSponser
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' AndAlso means isCuttable is read only when the sponsor type is IRecipe.
        If (RatingParm(RatingParameter.SponsorType.ToString) = SponsorType.IRecipe.ToString) AndAlso (RatingParm(RatingParameter.isCuttable.ToString)) Then
            ' The isCuttable entry is used directly as the Boolean condition.
            R = Rating.Val.Most_Suitable
        End If

        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection

        Dim tempCol As ResourceCollection
        tempCol = ResourceCollection.GetInstance
        tempCol.Add(PeachCobbler.GetInstance)
        Return tempCol
    End Function
End Class

''' <summary>
''' Most_Suitable for cuttable production orders on an Alpine saw with CreateAlpineOpt set. When
''' CreateAlpineNonOpt is also true, AlpineAutoMarkSponsor rates the same.
''' </summary>
Public Class AlpineOptimizedSponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As AlpineOptimizedSponsor

        Return New AlpineOptimizedSponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' And evaluates all four operands, so CreateAlpineOpt is read even for Hundegger orders.
        ' Example: an IProdOrder on Alpine with isCuttable True, CreateAlpineOpt True and
        ' CreateAlpineNonOpt False gets Most_Suitable here and Min_Rating from
        ' AlpineAutoMarkSponsor.
        If ((RatingParm(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString) _
            And (RatingParm.Item(RatingParameter.SawType.ToString) = SawTypes.Alpine.ToString) _
            And (RatingParm.Item(RatingParameter.isCuttable.ToString)) _
            And (RatingParm.Item(RatingParameter.CreateAlpineOpt.ToString))) Then
            R = Rating.Val.Most_Suitable
        End If
        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection
        Dim tempCol As ResourceCollection

        tempCol = ResourceCollection.GetInstance
        tempCol.Add(AlpineOptimized.GetInstance)
        Return tempCol

    End Function
End Class

''' <summary>
''' Most_Suitable for cuttable production orders on a Hundegger saw with CreateHundeggerOpt set.
''' When CreateHundeggerNonOpt is also true, HundeggerBVNSponsor rates the same.
''' </summary>
Public Class HundeggerBVXSponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As HundeggerBVXSponsor

        Return New HundeggerBVXSponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' The condition matches AlpineOptimizedSponsor's but tests the Hundegger saw type and the
        ' CreateHundeggerOpt flag. Every key is still read for every request.
        If ((RatingParm.Item(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString) _
        And (RatingParm.Item(RatingParameter.SawType.ToString) = SawTypes.Hundegger.ToString) _
        And (RatingParm.Item(RatingParameter.isCuttable.ToString)) _
        And (RatingParm.Item(RatingParameter.CreateHundeggerOpt.ToString))) Then
            R = Rating.Val.Most_Suitable
        End If
        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection
        Dim tempCol As ResourceCollection

        tempCol = ResourceCollection.GetInstance
        tempCol.Add(HundeggerBVX.GetInstance)
        Return tempCol

    End Function
End Class

''' <summary>
''' Alpine counterpart of AlpineOptimizedSponsor, selected by CreateAlpineNonOpt instead of
''' CreateAlpineOpt.
''' </summary>
Public Class AlpineAutoMarkSponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As AlpineAutoMarkSponsor

        Return New AlpineAutoMarkSponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' This differs from AlpineOptimizedSponsor only in the last flag. The two flags are tested
        ' independently, so both sponsors can rate Most_Suitable for one order.
        If ((RatingParm(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString) _
            And (RatingParm.Item(RatingParameter.SawType.ToString) = SawTypes.Alpine.ToString) _
            And (RatingParm.Item(RatingParameter.isCuttable.ToString)) _
            And (RatingParm.Item(RatingParameter.CreateAlpineNonOpt.ToString))) Then
            R = Rating.Val.Most_Suitable
        End If
        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection
        Dim tempCol As ResourceCollection

        tempCol = ResourceCollection.GetInstance
        tempCol.Add(AlpineAutoMark.GetInstance)
        Return tempCol

    End Function
End Class

''' <summary>
''' Hundegger counterpart of HundeggerBVXSponsor, selected by CreateHundeggerNonOpt instead of
''' CreateHundeggerOpt.
''' </summary>
Public Class HundeggerBVNSponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As HundeggerBVNSponsor

        Return New HundeggerBVNSponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' The Hundegger flags are tested the same way, so setting both CreateHundeggerOpt and
        ' CreateHundeggerNonOpt makes both Hundegger sponsors Most_Suitable.
        If ((RatingParm.Item(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString) _
            And (RatingParm.Item(RatingParameter.SawType.ToString) = SawTypes.Hundegger.ToString) _
            And (RatingParm.Item(RatingParameter.isCuttable.ToString)) _
            And (RatingParm.Item(RatingParameter.CreateHundeggerNonOpt.ToString))) Then
            R = Rating.Val.Most_Suitable
        End If
        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection
        Dim tempCol As ResourceCollection
        tempCol = ResourceCollection.GetInstance
        tempCol.Add(HundeggerBVN.GetInstance)
        Return tempCol
    End Function
End Class

''' <summary>
''' Any production order that is not cuttable matches, whatever its saw type or option flags.
''' </summary>
Public Class NonCuttableSponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As NonCuttableSponsor

        Return New NonCuttableSponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' Only the sponsor type and isCuttable decide. For example, a non-cuttable IProdOrder on
        ' either saw gets Most_Suitable here, while all four saw sponsors give Min_Rating because
        ' they require isCuttable.
        If ((RatingParm(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString) And (Not (RatingParm.Item(RatingParameter.isCuttable.ToString)))) Then

            R = Rating.Val.Most_Suitable

        End If

        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection
        Dim tempCol As ResourceCollection
        tempCol = ResourceCollection.GetInstance
        tempCol.Add(NonCuttable.GetInstance)
        Return tempCol
    End Function
End Class

''' <summary>
''' Recipe counterpart of NonCuttableSponsor: Most_Suitable for recipe requests that are not
''' cuttable.
''' </summary>
Public Class CheeseCakeSponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As CheeseCakeSponsor

        Return New CheeseCakeSponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        Dim R As Rating.Val = Rating.Val.Min_Rating

        ' Comparing with False tests the same thing as Not. For an IRecipe request, exactly one of
        ' this sponsor and PeachCobblerSponser gives Most_Suitable, decided by isCuttable.
        If (RatingParm(RatingParameter.SponsorType.ToString) = SponsorType.IRecipe.ToString) And (RatingParm.Item(RatingParameter.isCuttable.ToString) = False) Then
            R = Rating.Val.Most_Suitable

        End If
        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection
        Dim tempCol As ResourceCollection
        tempCol = ResourceCollection.GetInstance
        tempCol.Add(CheeseCake.GetInstance)
        Return tempCol
    End Function
End Class

''' <summary>
''' Always rates Min_Rating, whatever the parameters.
''' </summary>
Public Class FruitCakeSponsor
    Inherits SponsorBase

    Public Sub New()

    End Sub

    Public Shared Function GetInstance() As FruitCakeSponsor

        Return New FruitCakeSponsor
    End Function

    Public Overrides Function GetRating(ByRef RatingParm As RatingsDictionary) As Rating.Val

        ' The dictionary is never read, so any contents give the same result.
        Dim R As Rating.Val = Rating.Val.Min_Rating

        Return R
    End Function

    Public Overrides Function GetResource() As ResourceCollection
        Dim tempCol As ResourceCollection
        tempCol = ResourceCollection.GetInstance
        ' This sponsor still supplies FruitCake, even though its rating never rises above
        ' Min_Rating.
        tempCol.Add(FruitCake.GetInstance)
        Return tempCol
    End Function
End Class
