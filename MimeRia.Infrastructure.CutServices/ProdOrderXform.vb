' Serializable record that ties a list of inventory changes to a work order, a production run and
' a product ID. ProdOrderXformCollection builds these through GetInstance in its AddRecipeResult
' overload. The InventoryChanges ArrayList is stored by reference, so later edits the caller makes
' to that list show up here. Until it is set, that list is Nothing.
Imports System.Collections

<Serializable()> Public Class ProdOrderXform
    Private _myInventoryChanges As ArrayList
    Private _myWorkOrder As String
    Private _myProductionRun As String
    Private _myProduct As String

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As ProdOrderXform
        Return New ProdOrderXform
    End Function

    Public Property InventoryChanges() As ArrayList
        Get
            Return _myInventoryChanges
        End Get
        Set(ByVal Value As ArrayList)
            _myInventoryChanges = Value
        End Set
    End Property

    Public Property WorkOrder() As String
        Get
            Return _myWorkOrder
        End Get
        Set(ByVal Value As String)
            _myWorkOrder = Value
        End Set
    End Property

    Public Property ProductionRun() As String
        Get
            Return _myProductionRun
        End Get
        Set(ByVal Value As String)
            _myProductionRun = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _myProduct; the Product argument of AddRecipeResult lands here.
    ''' </summary>
    Public Property ProductID() As String
        Get
            Return _myProduct
        End Get
        Set(ByVal Value As String)
            _myProduct = Value
        End Set
    End Property
End Class
