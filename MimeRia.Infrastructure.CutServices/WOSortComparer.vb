''' <summary>
''' Orders ProductMetadata objects by job id, then by cart, then by sort order read as an integer,
''' using each key only when the earlier ones tie. When an argument cannot be cast to
''' ProductMetadata, the cast failure is caught and rethrown as an ArgumentException. The private
''' constructor leaves GetInstance as the only way to get a comparer, and it returns a new object on
''' each call.
''' </summary>
Public Class WOSortComparer
    Implements IComparer

    Private Sub New()
        'no instances allowed
    End Sub

    Public Shared Function GetInstance() As WOSortComparer
        Return New WOSortComparer
    End Function

    'Compare function for two ProductMetadata objects
    'Sorting by: Job Id, Cart Name, Sort Order (numeric)
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim productMetadataX As ProductMetadata
        Dim productMetadataY As ProductMetadata
        Dim sortResult As Integer

        Try
            productMetadataX = CType(x, ProductMetadata)
            productMetadataY = CType(y, ProductMetadata)
        Catch ex As Exception
            Throw New ArgumentException("Compare parameter must be of type 'ProductMetadata'")
        End Try

        sortResult = productMetadataX.JobID.CompareTo(productMetadataY.JobID)
        If sortResult <> 0 Then
            Return sortResult
        End If

        sortResult = productMetadataX.Cart.CompareTo(productMetadataY.Cart)
        If sortResult <> 0 Then
            Return sortResult
        End If

        Dim numericSortOrderX As Integer = Integer.MaxValue
        Integer.TryParse(productMetadataX.SortOrder, numericSortOrderX)

        Dim numericSortOrderY As Integer = Integer.MaxValue
        Integer.TryParse(productMetadataY.SortOrder, numericSortOrderY)

        Return numericSortOrderX.CompareTo(numericSortOrderY)

    End Function

End Class
