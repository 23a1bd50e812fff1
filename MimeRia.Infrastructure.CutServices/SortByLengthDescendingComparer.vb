' Orders IPiece objects by Length, longest first, for IComparer-based sorts.
Option Strict On
Option Explicit On 

Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class SortByLengthDescendingComparer
  Implements IComparer

  Private Sub New()

  End Sub
  Public Shared Function GetInstance() As SortByLengthDescendingComparer
    Return New SortByLengthDescendingComparer
  End Function


#Region "IComparer Interface"
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    Dim retValue As Integer
    Try
      Dim p1 As IPiece = CType(x, IPiece)
      Dim p2 As IPiece = CType(y, IPiece)
      Dim p1Val As Double = p1.Length
      ' Comparing p2 to p1 reverses the order: for lengths 3 and 5, Compare returns 1, so the 3
      ' sorts after the 5. Bad or Nothing arguments are reported and give 0.
      retValue = p2.Length.CompareTo(p1Val)
    Catch ex As Exception
      ExceptionService.Notify(ex)
    End Try
    Return retValue
  End Function
#End Region

End Class
