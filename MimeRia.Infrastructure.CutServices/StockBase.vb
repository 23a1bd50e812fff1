Imports System.Collections.Generic
Imports System.Collections

Imports MimeRia.Infrastructure.CutServices.StockType

''' <summary>
''' Base for stock sources. StockCollection creates concrete stocks by reflection with no arguments,
''' so each subclass needs a public parameterless constructor and a class name equal to a StockType
''' ID in this namespace.
''' </summary>
Public MustInherit Class StockBase
    Implements IStock

#Region "Constructor(s)"
    ''' <summary>
    ''' Default constructor of the abstract class
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub
#End Region

#Region "Member Data"
    ''' <summary>
    ''' Each subclass constructor must set this; StockType returns Nothing otherwise.
    ''' </summary>
    Protected pStockType As String
#End Region

#Region "Properties"
#Region "Interface Property Implementation(s)"
    ''' <summary>
    ''' Returns the specific type of abstract concrete subclass
    ''' </summary>
    ''' <value></value>
    ''' <remarks>Concrete subclasses set the value returned by this property</remarks>
    Public ReadOnly Property StockType() As String Implements IStock.StockType
        Get
            Return pStockType
        End Get
    End Property
#End Region
#End Region

#Region "Method(s)"
#Region "Public Interface Method Implementation(s)"
    ''' <summary>
    ''' Adjusts corresponding products in this stock to reflect the changes indicated by input ArrayList
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub AdjustProduct(ByVal inventoryChanges As ArrayList) Implements IStock.AdjustProduct

    ''' <summary>
    ''' Returns list of products supplied by this product based on input productID
    ''' </summary>
    ''' <param name="productID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetProducts(ByVal productID As String, ByVal productSKUToMatch As String, Optional ByVal locations As ArrayList = Nothing) As Microsoft.VisualBasic.Collection Implements IStock.GetProducts

    ''' <summary>
    ''' Adds a location to this stock
    ''' </summary>
    ''' <param name="locationName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function AddLocation(ByVal locationName As String) As Boolean Implements IStock.AddLocation

    ''' <summary>
    ''' Removes a location from this stock
    ''' </summary>
    ''' <param name="locationName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function RemoveLocation(ByVal locationName As String) As Boolean Implements IStock.RemoveLocation

    ''' <summary>
    ''' Returns the inventory of this stock as a dataset
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetInventory() As System.Data.DataSet Implements IStock.GetInventory
#End Region
#End Region

End Class
