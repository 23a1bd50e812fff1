''' <summary>
''' Orders ProductMetadata objects for sorting: longer Product.DecimalLength comes first, equal
''' lengths are ordered by Cart's own CompareTo, and equal carts by SortOrder. Two integer
''' SortOrders compare numerically, so "9" comes before "10"; an integer comes before any
''' non-integer text, and two non-integers compare ordinally. Any exception on the outer path, such
''' as a non-ProductMetadata argument, is rethrown as an ArgumentException. An exception during the
''' SortOrder step makes the pair compare equal.
''' </summary>
Public Class WOLengthComparer
	Implements IComparer

#Region " Singleton Implementation "

    Private Sub New()
        MyBase.New()
    End Sub

    Public Shared Function GetInstance() As WOLengthComparer
        Return New WOLengthComparer

    End Function

#End Region

#Region " IComparer Implementation "

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        Try

            Dim WOx, WOy As ProductMetadata
            WOx = CType(x, ProductMetadata)
            WOy = CType(y, ProductMetadata)

            If WOy.Product.DecimalLength = WOx.Product.DecimalLength Then
                If WOy.Cart.Equals(WOx.Cart) Then
                    Try
                        Dim xNum, yNum As Integer
                        Dim xIsNum As Boolean = Integer.TryParse(WOx.SortOrder, xNum)
                        Dim yIsNum As Boolean = Integer.TryParse(WOy.SortOrder, yNum)
                        If xIsNum AndAlso yIsNum Then
                            Return xNum.CompareTo(yNum)
                        ElseIf xIsNum Then
                            Return -1
                        ElseIf yIsNum Then
                            Return 1
                        Else
                            Return String.CompareOrdinal(WOx.SortOrder, WOy.SortOrder)
                        End If
                    Catch ex As Exception
                        Return 0
                    End Try
                Else
                    Return WOx.Cart.CompareTo(WOy.Cart)
                End If
            Else
                Return WOy.Product.DecimalLength.CompareTo(WOx.Product.DecimalLength)
            End If

        Catch sw_ex As Exception
            Throw New System.ArgumentException("Compare parameter must be of type 'ProductMetadata'")
        End Try

    End Function

#End Region

End Class
