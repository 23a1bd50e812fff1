' Orders IPiece objects by PlotLabel as text, in descending order, for IComparer-based sorts.
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class SortByPlotIDDescendingComparer
  Implements IComparer

  Private Sub New()

  End Sub
  Public Shared Function GetInstance() As SortByPlotIDDescendingComparer
    Return New SortByPlotIDDescendingComparer
  End Function


#Region "IComparer Interface"
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    Dim retValue As Integer
    Try
      Dim p1 As IPiece = CType(x, IPiece)
      Dim p2 As IPiece = CType(y, IPiece)
      Dim iComPlotID As String = p1.PlotLabel
      Dim xComPlotID As String = p2.PlotLabel
      ' Comparing p2's label to p1's reverses the ascending order: "B" sorts before "A", and "9"
      ' before "10". A Nothing label on p2 or a bad argument is reported and gives 0.
      retValue = xComPlotID.CompareTo(iComPlotID)
    Catch ex As Exception
      ExceptionService.Notify(ex)
    End Try
    Return retValue
  End Function
#End Region

End Class
