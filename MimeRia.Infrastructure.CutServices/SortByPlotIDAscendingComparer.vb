' Orders IPiece objects by PlotLabel as text, in ascending order, for IComparer-based sorts.
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public Class SortByPlotIDAscendingComparer
  Implements IComparer

  Private Sub New()

  End Sub
  Public Shared Function GetInstance() As SortByPlotIDAscendingComparer
    Return New SortByPlotIDAscendingComparer
  End Function


#Region "IComparer Interface"
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    Dim retValue As Integer
    Try
      Dim p1 As IPiece = CType(x, IPiece)
      Dim p2 As IPiece = CType(y, IPiece)
      Dim iComPlotID As String = p1.PlotLabel
      Dim xComPlotID As String = p2.PlotLabel
      ' String.CompareTo is a culture-aware text comparison, so "10" sorts before "9"; a Nothing
      ' label on p1 or a non-IPiece argument throws and, after reporting, yields 0.
      retValue = iComPlotID.CompareTo(xComPlotID)
    Catch ex As Exception
      ExceptionService.Notify(ex)
    End Try
    Return retValue
  End Function
#End Region

End Class
