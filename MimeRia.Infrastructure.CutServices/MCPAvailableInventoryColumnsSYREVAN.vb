''' <summary>
''' Name value pairs of data table columns containing display strings and column name and width attributes
''' </summary>
<CLSCompliant(false)> _
Public Class MCPAvailableInventoryColumnsSYREVAN
   Inherits bribeLioSharedServices.SYREVAN.SYREVANFacadeBase

   ' mCP - uses one shared object across all instances
   Protected Shared pSYREVANSharedSupport As _
      bribeLioSharedServices.SYREVAN.SYREVANSharedSupport = New bribeLioSharedServices.SYREVAN.SYREVANSharedSupport(GetType(MCPAvailableInventoryColumnsSYREVAN))

   ''' <summary>
   ''' Shared initializers run in textual order, so pSYREVANSharedSupport must stay declared above these
   ''' prototypes. Each ColumnAttributes MappingName must equal a DataTable column name.
   ''' </summary>
   Public Shared colProductObj As _
      bribeLioSharedServices.SYREVAN.SYREVANPrototype = New bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, _
          "Product Object", New ColumnAttributes("prodObj", 0))
   Public Shared colDecimalLength As _
      bribeLioSharedServices.SYREVAN.SYREVANPrototype = New bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, _
          "Decimal Length", New ColumnAttributes("decimallength", 0))
   Public Shared colQuantity As _
      bribeLioSharedServices.SYREVAN.SYREVANPrototype = New bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, _
          "Quantity", New ColumnAttributes("quantity", 0))
   Public Shared colRemaining As _
      bribeLioSharedServices.SYREVAN.SYREVANPrototype = New bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, _
          "Remaining", New ColumnAttributes("quantityCalculated", 80))
   Public Shared colLength As _
      bribeLioSharedServices.SYREVAN.SYREVANPrototype = New bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, _
          "Length", New ColumnAttributes("length", 80))
   Public Shared colLocation As _
      bribeLioSharedServices.SYREVAN.SYREVANPrototype = New bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, _
          "Location", New ColumnAttributes("location", 90))


#Region " Enum "
   ''' <summary>
   ''' The order here differs from the prototype order, and colProductObject differs from the field
   ''' name colProductObj.
   ''' </summary>
   Public Enum Names
      colProductObject
      colLocation
      colLength
      colRemaining
      colDecimalLength
      colQuantity
   End Enum
#End Region

#Region " Nested Type "
   Public Structure ColumnAttributes
      Public MappingName As String
      Public Width As Integer
      Public Sub New(ByVal mapName As String, ByVal inWidth As Integer)
         MappingName = mapName
         Width = inWidth
      End Sub
   End Structure
#End Region

   Public Overrides ReadOnly Property FirstItem() As bribeLioSharedServices.SYREVAN.ISFT
      Get
         Return pSYREVANSharedSupport.FirstItem()
      End Get
   End Property
   ''' <summary>
   ''' Protected, so instances come from GetInstance or subclasses.
   ''' </summary>
   Protected Sub New()
   End Sub

   ''' <summary>
   ''' Returns a new object on each call. All instances share pSYREVANSharedSupport.
   ''' </summary>
   Public Shared Function GetInstance() As MCPAvailableInventoryColumnsSYREVAN
      Return New MCPAvailableInventoryColumnsSYREVAN
   End Function

   Public Function EnumName([string] As String) As Names
      ' Parsing is case-sensitive. An unknown name throws ArgumentException and Nothing throws
      ' ArgumentNullException. A numeric string also parses, e.g. "2" gives colLength.
      Return CType(System.Enum.Parse(GetType(Names), [string]), Names)
   End Function

End Class
