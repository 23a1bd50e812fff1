''' <summary>
''' Orders OutfeedOptimizationXmlNode objects by jobID, then productID, then decimalLength, all
''' descending because each test compares y against x. For example, length 96 sorts before 48, and
''' the culture-aware string compare puts job "9" before "10". Any failure, including a wrong type
''' or a Nothing id, is rethrown as ArgumentException.
''' </summary>
Public Class JobProductLengthXmlNodeComparer
    Implements IComparer

    Private Sub New()
        ' private
    End Sub

    Public Shared Function GetInstance() As JobProductLengthXmlNodeComparer
        Return New JobProductLengthXmlNodeComparer
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Try
            Dim nx As OutfeedOptimizationXmlNode = CType(x, OutfeedOptimizationXmlNode)
            Dim ny As OutfeedOptimizationXmlNode = CType(y, OutfeedOptimizationXmlNode)
            If ny.jobID.Equals(nx.jobID) Then
                If ny.productID.Equals(nx.productID) Then
                    Return ny.decimalLength.CompareTo(nx.decimalLength)
                Else
                    Return ny.productID.CompareTo(nx.productID)
                End If
            Else
                Return ny.jobID.CompareTo(nx.jobID)
            End If
        Catch ex As Exception
            Throw New ArgumentException("Compare parameter must be of type 'OutfeedOptimizationXmlNode'")
        End Try
    End Function
End Class
