' Builds the inventory table through the base class and sets it up as the all-locations table. Its
' allocated column gets hidden mapping and the table is named SelectedLocations. Each GetInstance
' call returns a new instance.
Imports MimeRia.Infrastructure.Interface.Constants.Configs
Imports MimeRia.Infrastructure.Interface

'This table contains ALL items available at ALL locations. 
Public Class InventoryAtAllSelectedLocations
   Inherits InventoryTableBase
    Private Sub New()
        MyBase.New()
        CreateInventoryTable()
        With pDtInventory
            .Columns("allocated").ColumnMapping = MappingType.Hidden
            .TableName = "SelectedLocations"
        End With
    End Sub
    Public Shared Shadows Function GetInstance() As InventoryAtAllSelectedLocations
        Return New InventoryAtAllSelectedLocations()
    End Function
End Class
