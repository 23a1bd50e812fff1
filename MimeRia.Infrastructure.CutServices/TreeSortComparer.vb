' Orders TreeView nodes by their text: numerically when both texts are integers, as strings
' otherwise, with "Undefined" nodes first.
Imports System.Windows.Forms
Public Class TreeSortComparer
  Implements IComparer


  Private Sub New()

  End Sub

  Public Shared Function GetInstance() As TreeSortComparer
    Return New TreeSortComparer
  End Function


#Region "IComparer Interface"
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    ' Compare the tree nodes by their text.
    Dim xString As String = CType(x, TreeNode).Text
    Dim yString As String = CType(y, TreeNode).Text
    Dim xVal As Integer
    Dim yVal As Integer

    If Integer.TryParse(xString, xVal) AndAlso Integer.TryParse(yString, yVal) Then
      Return xVal.CompareTo(yVal)
    Else
      ' Reached when either text is not an integer: "Undefined" comes before everything, so
      ' "Undefined" against "5" gives -1; other mixed pairs compare as text, so "10" against "abc"
      ' uses string order.
      If yString.Equals("Undefined") AndAlso xString.Equals("Undefined") Then
        Return 0
      ElseIf xString.Equals("Undefined") Then
        Return -1
      ElseIf yString.Equals("Undefined") Then
        Return 1
      Else
        Return xString.CompareTo(yString)
      End If
    End If
  End Function
#End Region

End Class
