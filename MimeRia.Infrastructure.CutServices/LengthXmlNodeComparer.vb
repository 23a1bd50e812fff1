''' <summary>
''' Orders OutfeedOptimizationXmlNode objects by decimalLength descending, because y is compared
''' against x, so 96 comes before 48. Any failure, including a wrong type or Nothing, is rethrown as
''' ArgumentException.
''' </summary>
Public Class LengthXmlNodeComparer
    Implements IComparer

    Private Sub New()
        ' private
    End Sub

    Public Shared Function GetInstance() As LengthXmlNodeComparer
        Return New LengthXmlNodeComparer
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Try
            Dim nx As OutfeedOptimizationXmlNode = CType(x, OutfeedOptimizationXmlNode)
            Dim ny As OutfeedOptimizationXmlNode = CType(y, OutfeedOptimizationXmlNode)
            Return ny.decimalLength.CompareTo(nx.decimalLength)
        Catch ex As Exception
            Throw New ArgumentException("Compare parameter must be of type 'OutfeedOptimizationXmlNode'")
        End Try
    End Function
End Class
