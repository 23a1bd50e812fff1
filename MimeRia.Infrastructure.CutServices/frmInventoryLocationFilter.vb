''' <summary>
''' Hosts the location checklist and buttons that InventoryLocationFilterMediator handles.
''' </summary>
Public Class frmInventoryLocationFilter
    Inherits Infrastructure.Library.ViewWin

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
