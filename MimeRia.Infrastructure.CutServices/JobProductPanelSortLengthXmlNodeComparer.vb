''' <summary>
''' Orders OutfeedOptimizationXmlNode objects by five keys. jobID, productID and panelID descend
''' because y is compared against x. sortOrder ascends, and decimalLength descends as the final
''' tiebreak. For example, two nodes with the same job, product and panel but sortOrder "1" and "2"
''' put "1" first.
''' </summary>
Public Class JobProductPanelSortLengthXmlNodeComparer
    Implements IComparer

    Private Sub New()
        ' private
    End Sub

    Public Shared Function GetInstance() As JobProductPanelSortLengthXmlNodeComparer
        Return New JobProductPanelSortLengthXmlNodeComparer
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Try
            Dim nx As OutfeedOptimizationXmlNode = CType(x, OutfeedOptimizationXmlNode)
            Dim ny As OutfeedOptimizationXmlNode = CType(y, OutfeedOptimizationXmlNode)
            If ny.jobID.Equals(nx.jobID) Then
                If ny.productID.Equals(nx.productID) Then
                    If ny.panelID.Equals(nx.panelID) Then
                        If ny.sortOrder.Equals(nx.sortOrder) Then
                            Return ny.decimalLength.CompareTo(nx.decimalLength)
                        Else
                            ' sortOrder is the only key compared x against y. It is compared as
                            ' text, so "10" sorts before "9".
                            Return nx.sortOrder.CompareTo(ny.sortOrder)
                        End If
                    Else
                        Return ny.panelID.CompareTo(nx.panelID)
                    End If
                Else
                    Return ny.productID.CompareTo(nx.productID)
                End If
            Else
                Return ny.jobID.CompareTo(nx.jobID)
            End If
        Catch ex As Exception
            ' The original exception is dropped. A Nothing id or a Nothing argument raises a
            ' NullReferenceException inside the Try and ends up here too.
            Throw New ArgumentException("Compare parameter must be of type 'OutfeedOptimizationXmlNode'")
        End Try
    End Function
End Class
