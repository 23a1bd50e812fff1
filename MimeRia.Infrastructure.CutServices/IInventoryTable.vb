' Exposes inventory as a read-only ADO.NET DataTable.
Imports System.Data
Public Interface IInventoryTable

    ReadOnly Property InventoryTable() As DataTable

End Interface
