' Orders SquareBundlePiece objects by Length, longest first, for IComparer-based sorts.
Option Strict On 
Option Explicit On 

Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class SquarePieceLengthComparer
  Implements IComparer

  Private Sub New()

  End Sub
  Public Shared Function GetInstance() As SquarePieceLengthComparer
    Return New SquarePieceLengthComparer
  End Function


#Region "IComparer Interface"
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    Dim retValue As Integer
    Try
      Dim p1 As SquareBundlePiece = CType(x, SquareBundlePiece)
      Dim p2 As SquareBundlePiece = CType(y, SquareBundlePiece)
      Dim p1Val As Double = p1.Length
      ' The reversed comparison puts a 5 before a 3; anything that is not a SquareBundlePiece,
      ' including other IPiece types, fails the cast, is reported and gives 0.
      retValue = p2.Length.CompareTo(p1Val)
    Catch ex As Exception
      ExceptionService.Notify(ex)
    End Try
    Return retValue
  End Function
#End Region
End Class
