''' <summary>
''' Orders NodeLen objects by ascending length, so 48 comes before 96. An argument that is not a
''' NodeLen, or is Nothing, throws ArgumentException.
''' </summary>
Public Class NodeLenComparer
    Implements IComparer

    Private Sub New()
        ' private
    End Sub

    Public Shared Function GetInstance() As NodeLenComparer
        Return New NodeLenComparer
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If Not TypeOf x Is NodeLen Then Throw New ArgumentException("Compare parameter must be of type 'NodeLen'")
        If Not TypeOf y Is NodeLen Then Throw New ArgumentException("Compare parameter must be of type 'NodeLen'")

        Return CType(x, NodeLen).length.CompareTo(CType(y, NodeLen).length)
	End Function
End Class
