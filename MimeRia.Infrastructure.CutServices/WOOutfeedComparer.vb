''' <summary>
''' Orders by numeric SortOrder ascending, then by DecimalLength descending within one sort order.
''' Two items with order 2 and lengths 16 and 12 put 16 first.
''' </summary>
Public Class WOOutfeedComparer
    Implements IComparer

    Private Sub New()
        'no instances allowed
    End Sub

    Public Shared Function GetInstance() As WOOutfeedComparer
        Return New WOOutfeedComparer
    End Function

    'Compare function for two ProductMetadata objects
    'Sorting by Sort Order(integer)
    'Then by Decimal Length (descending)
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim sortOrder1 As Integer = Integer.MaxValue
        ' TryParse sets the result to 0 when parsing fails, so an empty or non-numeric SortOrder
        ' compares as 0.
        Integer.TryParse(CType(x, ProductMetadata).SortOrder, sortOrder1)

        Dim sortOrder2 As Integer = Integer.MaxValue
        Integer.TryParse(CType(y, ProductMetadata).SortOrder, sortOrder2)

        If sortOrder1 = sortOrder2 Then
            'we're equal so sort by decimal length
            'short sort order means long length
            Return CType(y, ProductMetadata).Product.DecimalLength.CompareTo _
                (CType(x, ProductMetadata).Product.DecimalLength)
        Else
            'not equal so sort by sort order
            Return sortOrder1.CompareTo(sortOrder2)
        End If
    End Function
End Class
