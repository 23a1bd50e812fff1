' Builds the inventory table through the base class and names it ConsideredLocations. It sets no
' column mapping of its own, and each GetInstance call returns a new instance.
Imports MimeRia.Infrastructure.Interface.Constants.Configs
Imports MimeRia.Infrastructure.Interface

'This table contains items available at the considered locations. 
Public Class InventoryAtConsideredLocations
   Inherits InventoryTableBase
    Private Sub New()
        MyBase.New()
        CreateInventoryTable()
        With pDtInventory
            .TableName = "ConsideredLocations"
        End With
    End Sub
    Public Shared Shadows Function GetInstance() As InventoryAtConsideredLocations
        Return New InventoryAtConsideredLocations()
    End Function
End Class
