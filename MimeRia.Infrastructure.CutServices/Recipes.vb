' Defines a cheesecake recipe that passes work orders on only when there is enough inventory or
' configuration allows a shortfall. It also defines a CartSort subclass that carries a quantity
' and two pairs of index bounds. GetRecipeResultsCollection first runs the base recipe logic,
' totals product quantities on both sides, reads a commit flag and then decides which collection
' to return.
Imports MimeRia.Infrastructure.Interface.Constants.Configs
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

Public Class CheeseCake
Inherits RecipeBase

#Region "CheeseCake Constructor helpers "

' ============================================================================================================
Private Sub New()
pRecipeType = RecipeType.RecipeTypeCheeseCake
pRecipeResultsCollection = New Collection
End Sub
' --------------------------------------------------------------------------------------------------------
Public Shared Function GetInstance() As CheeseCake
Return New CheeseCake
End Function
' --------------------------------------------------------------------------------------------------------
Public Overrides Function Results() As String
Return "returning RecipeResultsCollection as WorkOrderCollection"
End Function
' ============================================================================================================
#End Region


''' <summary>
''' Totals ProductQty over inventory and over work orders. For example, inventory of 3+2=5 against
''' orders of 4 gives 5&gt;=4, so woCollection is returned; with 5 against 6 and the flag off, the
''' collection already held in pRecipeResultsCollection is returned instead.
''' </summary>
Public Overrides Function GetRecipeResultsCollection(ByVal invCollection As Collection, ByVal woCollection As Collection, ByVal prepullCollection As PrepulledPieceCollection) As Collection
MyBase.GetRecipeResultsCollection(invCollection, woCollection, prepullCollection)

Dim Commit As Boolean
Dim invCount As Integer = 0
Dim woCount As Integer = 0

Dim myInv As Product
For Each myInv In invCollection
invCount += myInv.ProductQty
Next

Dim myPullPiece As ProductMetadata
For Each myPullPiece In woCollection
woCount += myPullPiece.Product.ProductQty
Next

' If the setting is absent or cannot be converted to Boolean, the exception is swallowed and
' Commit keeps its default of False.
Try
Commit = CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CommitInsufficientNonCuts.Name).Value, Boolean)
Catch ex As Exception

End Try


If invCount >= woCount Or Commit = True Then

'recipeResultsCollection can be inventory or workOrder collection needed by next phase of processing
'Can prioritize WorkOrders by what can be made from the inventory
pRecipeResultsCollection = woCollection

End If

closeLogging()

Return pRecipeResultsCollection

End Function

End Class

''' <summary>
''' Instances can be obtained only through its own GetInstance, since its constructor is private. It
''' adds a quantity and four index fields, all of which start at zero.
''' </summary>
Public Class CartSortWork
Inherits CartSort

Public Qty As Integer
Public CurrentLowBoundsIx As Integer
Public CurrentHighBoundsIx As Integer
Public MoveLowBoundsIx As Integer
Public MoveHighBoundsIx As Integer

#Region "CartSortWork Constructor helper "

' ============================================================================================================
Private Sub New()
' force users to use factory method GetInstance 
End Sub
' --------------------------------------------------------------------------------------------------------
Public Shared Function GetInstance() As CartSortWork
Return New CartSortWork
End Function
' ============================================================================================================
#End Region


End Class
