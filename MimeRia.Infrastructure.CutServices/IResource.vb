''' <summary>
''' Marks what a sponsor hands out: stock, recipes and production orders.
''' </summary>
Public Interface IResource
End Interface
