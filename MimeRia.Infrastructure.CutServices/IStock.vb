' Stock resource of a given type. It returns inventory as a DataSet, finds products by id and SKU,
' adjusts products from a list of changes, and adds or removes locations, each reporting a
' Boolean.
Imports System.Xml.XPath
Imports System.Data
Public Interface IStock
    Inherits IResource

    Sub AdjustProduct(ByVal inventoryChanges As ArrayList)
    ReadOnly Property StockType() As String
    Function GetInventory() As DataSet
    ''' <summary>
    ''' When locations is omitted it is Nothing.
    ''' </summary>
    Function GetProducts(ByVal productID As String, _
                         ByVal productSKUToMatch As String, _
                         Optional ByVal locations As ArrayList = Nothing) As Collection
    Function AddLocation(ByVal locationName As String) As Boolean
    Function RemoveLocation(ByVal locationName As String) As Boolean


End Interface
