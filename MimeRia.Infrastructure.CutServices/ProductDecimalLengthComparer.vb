' Orders ProductMetadata items by ascending DecimalLength of their Product, for non-generic sorts.
' Any other argument type is rejected with ArgumentException before the comparison is made.
Imports System.Collections

Public Class ProductDecimalLengthComparer
    Implements IComparer

#Region "Constructor(s)"
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As ProductDecimalLengthComparer
        Return New ProductDecimalLengthComparer()
    End Function
#End Region

    Public Function Compare(ByVal firstProd As Object, ByVal secondProd As Object) As Integer Implements System.Collections.IComparer.Compare
        ' TypeOf is False for Nothing, so a null entry also raises ArgumentException.
        If Not TypeOf firstProd Is ProductMetadata Then
            Throw New ArgumentException("Compare parameter must be of type 'ProductMetadata'")
        End If

        If Not TypeOf secondProd Is ProductMetadata Then
            Throw New ArgumentException("Compare parameter must be of type 'ProductMetadata'")
        End If

        Dim thisProd As ProductMetadata = CType(firstProd, ProductMetadata)
        Dim thatProd As ProductMetadata = CType(secondProd, ProductMetadata)

        ' Example: 240 against 580 gives a negative result, so the 240 item sorts first. A
        ' ProductMetadata whose Product is Nothing throws here.
        Return thisProd.Product.DecimalLength.CompareTo(thatProd.Product.DecimalLength)
    End Function
End Class
