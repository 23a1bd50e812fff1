Imports System.Collections

Public Class UnlimitedProxy
    Inherits StockBase

#Region "Constructors for this Class"
    ''' <summary>
    ''' Defines default constructor for UnlimitedProxy
    ''' Hides base constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        MyBase.pStockType = "UnlimitedProxy"
        _thisCollection = New Collection
    End Sub

#End Region

#Region "Shared Method(s)"
    Public Shared Function GetInstance() As UnlimitedProxy
        Return New UnlimitedProxy
    End Function
#End Region

#Region "Method(s)"
#Region "Public Method Overrides"
    ''' <summary>
    ''' Adjusts corresponding products in this stock to reflect the changes indicated by input ArrayList
    ''' Since it is infinite, no change is allowed
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub AdjustProduct(ByVal inventoryChanges As ArrayList)
    End Sub

    ''' <summary>
    ''' Replaces thisProduct with a product built for the first UserDefinedInvItemType whose
    ''' description appears in the SKU, checked in construction order. E.g. for "X Rim Board", "TJI"
    ''' is absent and "Rim" is found at 2, so the Rim type goes to the factory.
    ''' </summary>
    Public Sub ConvertProduct(ByRef thisProduct As Product, ByVal SKUToMatch As String)
        ' Create the correct product
        Dim udi As Product = Nothing
        Dim ueiType As System.Collections.IEnumerator = UserDefinedInvItemType.Elements()

        ' Test if this has just been entered manually.
        While ueiType.MoveNext()
            Dim uei As UserDefinedInvItemType = CType(ueiType.Current, UserDefinedInvItemType)
            If SKUToMatch.IndexOf(uei.Description) >= 0 Then
                udi = UserDefinedInvItemFactory.GetInstance.Build(uei)
                Exit While
            End If
        End While

        ' check for an unknown type
        If udi Is Nothing Then
            ' No description matched, or Build returned Nothing.
            udi = UserDefinedInvItemTypeUnknown.GetInstance
        End If

        udi.ProductSKU = SKUToMatch
        udi.ProductDescription = SKUToMatch
        thisProduct = udi
    End Sub

    Public Overrides Function GetProducts(ByVal productID As String, ByVal productSKUToMatch As String, Optional ByVal locations As ArrayList = Nothing) As Microsoft.VisualBasic.Collection
        ' This Product is discarded; ConvertProduct replaces it.
        Dim p As Product = Product.GetInstance

        ' Ensure this is a valid product and convert
        ConvertProduct(p, productSKUToMatch)

        ' Starts a fresh collection for each call, so only the requested product is returned.
        Me._thisCollection = New Collection
        Me._thisCollection.Add(p, Nothing, Nothing, Nothing)
        Return Me._thisCollection
    End Function

    ''' <summary>
    ''' Adds a location to this Stock
    ''' Since it is infinite, no location is needed
    ''' </summary>
    ''' <param name="locationName"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Overloads Overrides Function AddLocation(ByVal locationName As String) As Boolean
        ' Nothing converts to False for a Boolean return.
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes a location from this Stock
    ''' Since it is infinite, no location is needed
    ''' </summary>
    ''' <param name="locationName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Overrides Function RemoveLocation(ByVal locationName As String) As Boolean
        Return Nothing
    End Function

    ''' <summary>
    ''' Retrieve a dataset representing current inventory
    ''' Since this is infinite, no inventory load needed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Overrides Function GetInventory() As System.Data.DataSet
        Return Nothing
    End Function
#End Region
#End Region

#Region "Member Data for this Class"
    Private _thisCollection As Collection
#End Region

End Class
