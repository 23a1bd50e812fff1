' Keeps two sets of statistics over the optimized cut patterns of a run, one for all of them and
' one leaving out the last, and formats both as a report. CalcStats walks the results in order,
' and AddPrepullData adds prepulled pieces afterwards. ToString returns the text cached by
' CalcStats, so later prepull additions show only in the Stats objects.
Option Strict On
Option Explicit On

Imports System.Text

Public Class RecipeResultsStatsCollectionCollection
End Class
Public Class RecipeResultsStatsCollection

Private _stats As RecipeResultsStats
Private _statsMinusLastCombo As RecipeResultsStats
Private _toString As String

Public Property Stats() As RecipeResultsStats
Get
Return _stats
End Get
Set(ByVal value As RecipeResultsStats)
_stats = value
End Set
End Property
Public Property StatsMinusLastCombo() As RecipeResultsStats
Get
Return _statsMinusLastCombo
End Get
Set(ByVal value As RecipeResultsStats)
_statsMinusLastCombo = value
End Set
End Property

Private Sub New()
_stats = RecipeResultsStats.GetInstance()
_statsMinusLastCombo = RecipeResultsStats.GetInstance()
End Sub

Public Shared Function GetInstance() As RecipeResultsStatsCollection
Return New RecipeResultsStatsCollection
End Function
Public Function CalcStats(ByRef recipeResultsCollection As Collection, ByRef invCollection As Collection) As String

Dim rsPrev As RecipeResults = Nothing
Dim rs As RecipeResults

If Not recipeResultsCollection Is Nothing Then

For Each obj As Object In recipeResultsCollection

	' The exact type test skips anything that is not precisely RecipeResults, including
	' subclasses.
	If obj.GetType() Is GetType(RecipeResults) Then
		rs = CType(obj, RecipeResults)

		' Patterns after the first unoptimized one are ignored.
		If Not rs.Optimized Then Exit For

		_stats.Add(rs, IsFromDrop(rs, invCollection))
		' The second set lags by one: with patterns A, B and C, all three go into Stats and only A
		' and B go into StatsMinusLastCombo.
		If Not rsPrev Is Nothing Then
			_statsMinusLastCombo.Add(rsPrev, IsFromDrop(rsPrev, invCollection))
		End If
		rsPrev = rs
	End If
Next
End If

Dim str As StringBuilder = New StringBuilder
str.Append("All Cut Patterns:")
str.Append(vbCrLf)
str.Append(_stats.ToString())
str.Append("Excluding the Last Cut Pattern:")
str.Append(vbCrLf)
str.Append(_statsMinusLastCombo.ToString())
str.Append(vbCrLf)
_toString = str.ToString()
Return str.ToString()

End Function

'Add prepulled data into statistics
Public Sub AddPrepullData(ByVal prepullCollection As PrepulledPieceCollection)
Dim prepullEnum As IEnumerator
Dim p As PrepulledPieceCollection.PrepulledPiece

If prepullCollection.PrepulledPieceCount > 0 Then

prepullEnum = prepullCollection.GetPrepullEnum()
While prepullEnum.MoveNext()

	p = CType(prepullEnum.Current, PrepulledPieceCollection.PrepulledPiece)
	_stats.PrepullLength += p.Product.DecimalLength
	If p.Product.Location.Equals(Library.ConfigValueFacade.GetInstance().GetConfigValue([Interface].Constants.Configs.CutAlternateOutputLocation.Name).Value) Then
		_stats.OffcutUsedLength += p.Product.DecimalLength

	End If
End While

_stats.PrepullCount = prepullCollection.PrepulledPieceCount
' Both sets gain the full prepull length in InvLength, but the count and length go only to Stats,
' and neither DropRatio is recomputed.
_stats.InvLength += _stats.PrepullLength
_statsMinusLastCombo.InvLength += _stats.PrepullLength
End If
End Sub
Public Overrides Function ToString() As String
Return _toString
End Function
Private Function IsFromDrop(ByVal rr As RecipeResults, ByRef invCollection As Collection) As Boolean

' True only for a pattern with a positive ComboLen whose inventory product sits at the configured
' alternate output location.
If rr.ComboLen > 0 AndAlso CType(invCollection.Item(rr.InvIx), Product).Location.Equals(Library.ConfigValueFacade.GetInstance().GetConfigValue([Interface].Constants.Configs.CutAlternateOutputLocation.Name).Value) Then
Return True
Else
Return False
End If
End Function

End Class
