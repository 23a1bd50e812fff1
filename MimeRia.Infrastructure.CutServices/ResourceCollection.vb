' Wraps CollectionBase to hold IResource items. Each insert or set goes through OnValidate, which
' uses reflection to look for the IResource interface by its full name and throws
' ArgumentException when the item lacks it. Because of that check, Add still ends up type-checked
' even though it accepts Object. Merge appends another collection's items in index order.
Imports System.Collections
Imports System.Reflection

Public Class ResourceCollection
    Inherits CollectionBase


#Region "Constructor(s)"
    Private Sub New()

    End Sub
#End Region

#Region "Internal Method(s)"
    ''' <summary>
    ''' Ensures that all new input items are of interface type IResource.
    ''' </summary>
    ''' <param name="value">Object</param>
    ''' <remarks></remarks>
    Protected Overloads Overrides Sub OnValidate(ByVal value As Object)
        ' Ensure value implements IResource
        Dim thisType As Type = value.GetType()
        ' InterfaceFilter compares each interface's full-name text with the string below, so the
        ' namespace must match exactly.
        Dim filter As System.Reflection.TypeFilter = New System.Reflection.TypeFilter(AddressOf InterfaceFilter.MyInterfaceFilter)
        Dim interfaceNames As String = "MimeRia.Infrastructure.CutServices.IResource"
        ' FindInterfaces also reports interfaces that come from base types; a Nothing value has
        ' already thrown at GetType.
        Dim interfaces() As Type = thisType.FindInterfaces(filter, interfaceNames)

        If interfaces.Length = 0 Then
            Throw New ArgumentException("value must be of type IResource.", "value")
        End If
    End Sub
#End Region

#Region "Shared Method(s)"
    Public Shared Function GetInstance() As ResourceCollection
        Return New ResourceCollection()
    End Function
#End Region

#Region "Public Property Method(s)"
    Default Public Overloads Property Item(ByVal index As Integer) As IResource
        Get
            ' This cast cannot fail for stored items, because OnValidate admitted only IResource
            ' implementers.
            Return CType(Me.List.Item(index), IResource)
        End Get
        Set(ByVal Value As IResource)
            Me.List.Item(index) = Value
        End Set
    End Property
#End Region


#Region "Public Method(s)"
    'Add Method
    Public Sub Add(ByVal item As Object)
        Me.List.Add(item)
    End Sub

    'Add items to this instance from the input collection
    Public Sub Merge(ByVal collection As ResourceCollection)
        Dim i As Integer = Nothing
        ' The upper bound is evaluated once, so Merge(Me) on 3 items appends indices 0 to 2 and
        ' stops at 6 items instead of looping.
        For i = 0 To collection.Count - 1
            Me.List.Add(collection(i))
        Next
    End Sub
#End Region

End Class
