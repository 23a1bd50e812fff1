Public Class WOQtyComparer
    Implements IComparer

    Private Sub New()
        'no instances allowed
    End Sub

    Public Shared Function GetInstance() As WOQtyComparer
        Return New WOQtyComparer
    End Function

    'Compare function for two ProductMetadata objects
    'Sorting by Product Quantity (descending)
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Arguments are swapped to sort descending. Equal quantities return 0, so an unstable sort
        ' such as Array.Sort may reorder them.
        Return CType(y, ProductMetadata).Product.ProductQty.CompareTo _
            (CType(x, ProductMetadata).Product.ProductQty)
    End Function

End Class
