Imports System.Collections.Generic
Imports System.Collections

Public Class StockCollection

#Region "Member Data"
    ''' <summary>
    ''' A 1-based Microsoft.VisualBasic.Collection; items are added without keys, so duplicates are
    ''' kept.
    ''' </summary>
    Private _stockCollection As New Collection
    Private _currentSKU As String
#End Region

#Region "Constructor(s)/Destructor"
    Private Sub New()

    End Sub
#End Region

#Region "Method(s)"
#Region "Private Method(s)"
    Private Sub AddToCollection(ByVal productCollection As Collection)
        Dim it As Integer
        For it = 1 To productCollection.Count
            _stockCollection.Add(productCollection.Item(it), Nothing, Nothing, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Given a StockType, attempts to locate an implementation for the stock
    ''' and returns the products it supplies.
    ''' </summary>
    ''' <param name="StockTypeVal"></param>
    ''' <param name="productID"></param>
    ''' <param name="productSKUToMatch"></param>
    ''' <param name="locations"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetProductFromStock(ByVal StockTypeVal As StockType, ByVal productID As String, ByVal productSKUToMatch As String, Optional ByVal locations As ArrayList = Nothing) As Microsoft.VisualBasic.Collection
        Dim class2Build As String
        Dim stockObjForThisStockType As IStock = Nothing
        Dim rtnProds As New Collection

        Try    ' Wrap in try/catch so that a failed build does not throw here
            ' Building is done using reflection
            class2Build = GetType(IStock).Namespace.ToString & "." & StockTypeVal.ToString
            ' The class name is the namespace plus the StockType ID, e.g.
            ' MimeRia.Infrastructure.CutServices.UnlimitedProxy. Type.GetType without an
            ' assembly name only looks in this assembly and mscorlib.
            Dim o As [Object] = CType(Activator.CreateInstance(Type.GetType(class2Build)), IStock)
            stockObjForThisStockType = DirectCast(o, IStock)
        Catch ex As Exception
            ' Don't do anything here.
        End Try

        If stockObjForThisStockType Is Nothing Then Return rtnProds
        rtnProds = stockObjForThisStockType.GetProducts(productID, productSKUToMatch, locations)
        Return rtnProds
    End Function
#End Region

#Region "Shared Method(s)"
    Public Shared Function GetInstance() As StockCollection
        Return New StockCollection
    End Function
#End Region

#Region "Public Method(s)"
    Public Sub Update(ByVal productCollection As StockCollection)

    End Sub

    Public Function GetProducts(ByVal productID As String, ByVal productSKUToMatch As String) As Collection
        Dim rtnProds As New Collection

        ' A repeat SKU returns the cached items without asking the stocks again. The returned
        ' object is the live internal collection, so a later Clear or fetch changes what callers
        ' hold.
        If _currentSKU IsNot Nothing AndAlso productSKUToMatch = _currentSKU Then
            ' THIS IS NOT HANDLING A SKU WITH THE SAME NAME BUT DIFFERING DATA
            ' THE CALLER SHOULD RUN CLEAR BEFORE CALLING THIS METHOD IF IT IS EXPECTING THAT
            Return _stockCollection
        Else
            Me.Clear()
            _currentSKU = productSKUToMatch
        End If

        ' Loop throught each StockType and return products based on input product
        Dim stockTypes As System.Collections.IEnumerator = StockType.Elements()
        While stockTypes.MoveNext()
            Dim st As StockType = CType(stockTypes.Current, StockType)
            AddToCollection(GetProductFromStock(st, productID, _currentSKU))
        End While
        Return _stockCollection
    End Function

    Public Function GetProducts(ByVal productID As String, ByVal productSKUToMatch As String, ByRef resources As ResourceCollection, Optional ByVal locations As ArrayList = Nothing) As Collection
        ' Always refetches, and Clear forgets _currentSKU, so a later call of the overload without
        ' resources fetches again. Every resource must implement IStock as well as IResource or the
        ' cast throws.
        Me.Clear()

        ' Loop throught the passed resources for input product
        Dim it As Integer
        For it = 0 To resources.Count - 1
            AddToCollection(CType(resources.Item(it), IStock).GetProducts(productID, productSKUToMatch, locations))
        Next
        Return _stockCollection
    End Function

    Public Function GetCollection() As Collection
        Return _stockCollection
    End Function

    Public Sub Clear()
        If _stockCollection.Count > 0 Then
            Dim it As Integer
            ' Count is read once, so removing item 1 that many times empties the collection.
            For it = 1 To _stockCollection.Count
                _stockCollection.Remove(1)
            Next
        End If
        ' The items of _currentSKU are gone, so a repeat of it must fetch them again.
        _currentSKU = Nothing
    End Sub
#End Region
#End Region

End Class
