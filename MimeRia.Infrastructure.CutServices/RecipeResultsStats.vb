' Keeps running totals over a sequence of cut-pattern results: each Add folds one RecipeResults
' in, scales every figure by its stack count and recomputes the drop ratio from the totals so far.
' ToString summarises only the inventory, piece and drop figures; waste, offcut, blocking-panel
' and prepull totals are read through the properties. Instances start at zero.
Option Strict On
Option Explicit On

Imports System.Text
Imports System.Math

Public Class RecipeResultsStats

	Private _invCount As Integer
	Private _invLength As Double
	Private _woProdCount As Integer
	Private _dropLength As Double
	Private _dropRatio As Double
	Private _wasteLength As Double
	Private _offcutLength As Double
	Private _offcutUsedLength As Double
	Private _bpLength As Double

	Private _prepullCount As Integer
	Private _prepullLength As Double

	Public Property InvCount() As Integer
		Get
			Return _invCount
		End Get
		Set(ByVal Value As Integer)
			_invCount = Value
		End Set
	End Property

	Public Property InvLength() As Double
		Get
			Return _invLength
		End Get
		Set(ByVal Value As Double)
			_invLength = Value
		End Set
	End Property


	'Count of planned pieces in the workorder
	Public Property WoProdCount() As Integer
		Get
			Return _woProdCount
		End Get
		Set(ByVal Value As Integer)
			_woProdCount = Value
		End Set
	End Property

	Public Property DropLength() As Double
		Get
			Return _dropLength
		End Get
		Set(ByVal Value As Double)
			_dropLength = Value
		End Set
	End Property

	Public Property DropRatio() As Double
		Get
			Return _dropRatio
		End Get
		Set(ByVal Value As Double)
			_dropRatio = Value
		End Set
	End Property

	Public Property WasteLength() As Double
		Get
			Return _wasteLength
		End Get
		Set(ByVal Value As Double)
			_wasteLength = Value
		End Set
	End Property


	Public Property OffcutLength() As Double
		Get
			Return _offcutLength
		End Get
		Set(ByVal Value As Double)
			_offcutLength = Value
		End Set
	End Property
	Public Property OffcutUsedLength() As Double
		Get
			Return _offcutUsedLength
		End Get
		Set(ByVal Value As Double)
			_offcutUsedLength = Value
		End Set
	End Property
	Public ReadOnly Property NetOffcutLength() As Double
		Get
			' Offcut produced minus offcut reused, so 120 and 45 give 75; it goes negative when
			' reuse exceeds production.
			Return _offcutLength - OffcutUsedLength
		End Get
	End Property

	Public Property BpLength() As Double
		Get
			Return _bpLength
		End Get
		Set(ByVal Value As Double)
			_bpLength = Value
		End Set
	End Property

	'Number of times an inventory is brought back and prepulled into the beginning of the recipe
	Public Property PrepullCount() As Integer
		Get
			Return _prepullCount
		End Get
		Set(ByVal Value As Integer)
			_prepullCount = Value
		End Set
	End Property

	'Total length of all prepulls
	Public Property PrepullLength() As Double
		Get
			Return _prepullLength
		End Get
		Set(ByVal Value As Double)
			_prepullLength = Value
		End Set
	End Property

	Private Sub New()
		_woProdCount = 0
		_invCount = 0
		_invLength = 0
		_dropLength = 0
		_dropRatio = 0
		_wasteLength = 0
		_offcutLength = 0
		_offcutUsedLength = 0
		_bpLength = 0

	End Sub

	Public Shared Function GetInstance() As RecipeResultsStats
		Return New RecipeResultsStats
	End Function
	Public Sub Add(ByRef recipeResults As RecipeResults, ByVal isFromDrop As Boolean)
		' Every figure is scaled by StackCnt, so ProdCnt 3 with StackCnt 4 adds 12 pieces and adds
		' 4 to InvCount.
		_woProdCount += (recipeResults.ProdCnt * recipeResults.StackCnt)
		_invCount += recipeResults.StackCnt
		_invLength += (recipeResults.ProdLen * recipeResults.StackCnt)
		_dropLength += (CDbl(recipeResults.DropLen * recipeResults.StackCnt))
		' A board the caller marks as from drop counts its full length, times the stack, as offcut
		' reused.
		If isFromDrop Then _offcutUsedLength += recipeResults.ProdLen * recipeResults.StackCnt

		' The ratio is over cumulative totals, not averaged per pattern: drop 10 of 200 and then
		' 30 of 200 gives 40/400 = 0.1. A zero total gives NaN or Infinity, not an exception.
		_dropRatio = _dropLength / _invLength
		_wasteLength += (recipeResults.WasteLen * recipeResults.StackCnt)

		' Offcut is counted only for elrotix patterns with a positive ComboLen.
		If recipeResults.Elrotix And recipeResults.ComboLen > 0.0# Then
			_offcutLength += GetDropLength(recipeResults) * recipeResults.StackCnt
		End If

		' Blocking-panel length is the panel count times the configured panel size times the stack
		' count.
		_bpLength += (recipeResults.BlockingPanelNumber * BlockingPanelOptionUtil.GetBlockingPanelSize() * recipeResults.StackCnt)
	End Sub
	Public Overrides Function ToString() As String
		Dim s As StringBuilder = New StringBuilder
		s.Append("Recipe Results Statistics:")
		s.Append("Inventory count: " & _invCount)
		s.Append(", total inventory length: " & Format(_invLength, "0.00"))
		s.Append(", workorder pieces: " & _woProdCount)
		s.Append(", total drop length: " & Format(_dropLength, "0.00"))
		' A ratio of 0.1 prints as 10.0%.
		s.Append(", drop percentage: " & Format(_dropRatio * 100.0#, "0.0") & "%")
		s.Append(vbCrLf)
		Return s.ToString()
	End Function

	'Determine drop length
	Private Function GetDropLength(ByVal rs As RecipeResults) As Double
		' Returns the length at the position holding the largest product index, taking the first
		' one on ties, so indexes {2, 5, 5, 1} pick position 1. An empty index array leaves dropIx
		' at -1, so the lookup throws.
		Dim dropIx As Integer = -1
		Dim lens() As Double
		Dim prodIx() As Integer
		Dim maxProdIx As Integer = -1
		Dim i As Integer
		prodIx = rs.GetProdIx()

		For i = 0 To prodIx.Length - 1
			If maxProdIx < prodIx(i) Then
				maxProdIx = prodIx(i)
				dropIx = i
			End If
		Next i
		lens = rs.GetLengths()

		Return lens(dropIx)

	End Function
End Class
