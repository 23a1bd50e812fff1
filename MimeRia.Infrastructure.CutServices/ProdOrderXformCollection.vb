' Gathers ProdOrderXform results in an ArrayList, along with source inventory, destination
' inventory and phase strings that describe the whole batch. AddRecipeResult appends results in
' call order, either as a prebuilt record or assembled from its parts. The Collection setter can
' replace the list, and setting it to Nothing makes later adds throw.
Imports System.Collections

<Serializable()> Public Class ProdOrderXformCollection
    ''' <summary>
    ''' Created with the instance, so AddRecipeResult works without the Collection setter being
    ''' called first.
    ''' </summary>
    Private _myCollection As New ArrayList
    Private _mySourceInv As String
    Private _myDestInv As String
    Private _myPhase As String

    Public Property Collection() As ArrayList
        Get
            Return _myCollection
        End Get
        Set(ByVal Value As ArrayList)
            _myCollection = Value
        End Set
    End Property

    Public Property SourceInventory() As String
        Get
            Return _mySourceInv
        End Get
        Set(ByVal Value As String)
            _mySourceInv = Value
        End Set
    End Property

    Public Property DestInventory() As String
        Get
            Return _myDestInv
        End Get
        Set(ByVal Value As String)
            _myDestInv = Value
        End Set
    End Property

    Public Property Phase() As String
        Get
            Return _myPhase
        End Get
        Set(ByVal Value As String)
            _myPhase = Value
        End Set
    End Property
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As ProdOrderXformCollection
        Return New ProdOrderXformCollection
    End Function

    Public Sub AddRecipeResult(ByVal result As ProdOrderXform)
        _myCollection.Add(result)
    End Sub

    ''' <summary>
    ''' Wraps the parts in a new ProdOrderXform and hands it to the other overload, so both paths
    ''' append the same way; the result list is kept by reference, not copied.
    ''' </summary>
    Public Sub AddRecipeResult(ByVal result As ArrayList, ByVal WorkOrder As String, ByVal ProductionRun As String, ByVal Product As String)
        Dim rec As ProdOrderXform = ProdOrderXform.GetInstance
        rec.ProductionRun = ProductionRun
        rec.InventoryChanges = result
        rec.WorkOrder = WorkOrder
        rec.ProductID = Product
        Me.AddRecipeResult(rec)
    End Sub

End Class
