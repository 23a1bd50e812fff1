' Orders IPiece objects by Length, shortest first, for IComparer-based sorts such as
' ArrayList.Sort.
Option Strict On
Option Explicit On 

Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class SortByLengthAscendingComparer
  Implements IComparer

  Private Sub New()

  End Sub
  Public Shared Function GetInstance() As SortByLengthAscendingComparer
    Return New SortByLengthAscendingComparer
  End Function


#Region "IComparer Interface"
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    Dim retValue As Integer
    Try
      ' A non-IPiece or Nothing argument makes these lines throw; the catch reports it and Compare
      ' then returns 0, as if the pair were equal.
      Dim p1 As IPiece = CType(x, IPiece)
      Dim p2 As IPiece = CType(y, IPiece)
      Dim p1Val As Double = p1.Length
      Dim p2Val As Double = p2.Length
      retValue = p1Val.CompareTo(p2Val)
    Catch ex As Exception
      ExceptionService.Notify(ex)
    End Try
    Return retValue
  End Function
#End Region

End Class
