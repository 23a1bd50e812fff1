''' <summary>
''' Totals for one cutting scenario. No property validates its value or keeps a percent in step with
''' its length, so callers must set counts, lengths and percents together.
''' </summary>
<CLSCompliant(True)> _
Public Class ScenarioSummaryData
	''' <summary>
	''' Inventory is tracked only as a piece count; unlike the groups below, it has no length or
	''' percent field beside it.
	''' </summary>
	Private _invPieceCount As Integer
	''' <summary>
	''' Cut, waste, drop, bp and prepull each use the same trio of a piece count, a total length and
	''' a total percent, so a new category needs three fields and three matching properties.
	''' </summary>
	Private _cutPieceCount As Integer
	Private _totalCutLength As Double
	Private _totalCutPercent As Double

	Private _wastePieceCount As Integer
	Private _totalWasteLength As Double
	Private _totalWastePercent As Double

	Private _dropPieceCount As Integer
	Private _totalDropLength As Double
	Private _totalDropPercent As Double

	Private _bpPieceCount As Integer
	Private _totalBpLength As String
	Private _totalBpPercent As String

	''' <summary>
	''' Product length stands alone, with no piece count or percent paired with it.
	''' </summary>
	Private _totalProdLength As Double

	Private _prepullPieceCount As Integer
	Private _totalPrepullLength As String
	Private _totalPrepullPercent As String

	''' <summary>
	''' Each property below is a direct pass-through to its backing field: the getter returns what
	''' the setter stored, with no rounding and no change to any other field.
	''' </summary>
	Public Property InventoryPieceCount() As Integer
		Get
			Return Me._invPieceCount
		End Get
		Set(Value As Integer)
	Me._invPieceCount = Value
	End Set
	End Property

	Public Property CutPieceCount() As Integer
		Get
			Return Me._cutPieceCount
		End Get
		Set(Value As Integer)
	Me._cutPieceCount = Value
	End Set
	End Property

	Public Property TotalCutLength() As Double
		Get
			Return Me._totalCutLength
		End Get
		Set(Value As Double)
	Me._totalCutLength = Value
	End Set
	End Property

	Public Property TotalCutPercent() As Double
		Get
			Return Me._totalCutPercent
		End Get
		Set(Value As Double)
	Me._totalCutPercent = Value
	End Set
	End Property

	Public Property WastePieceCount() As Integer
		Get
			Return Me._wastePieceCount
		End Get
		Set(Value As Integer)
	Me._wastePieceCount = Value
	End Set
	End Property

	Public Property TotalWasteLength() As Double
		Get
			Return Me._totalWasteLength
		End Get
		Set(Value As Double)
	Me._totalWasteLength = Value
	End Set
	End Property

	Public Property TotalWastePercent() As Double
		Get
			Return Me._totalWastePercent
		End Get
		Set(Value As Double)
	Me._totalWastePercent = Value
	End Set
	End Property

	Public Property DropPieceCount() As Integer
		Get
			Return Me._dropPieceCount
		End Get
		Set(Value As Integer)
	Me._dropPieceCount = Value
	End Set
	End Property

	Public Property TotalDropLength() As Double
		Get
			Return Me._totalDropLength
		End Get
		Set(Value As Double)
	Me._totalDropLength = Value
	End Set
	End Property

	Public Property TotalDropPercent() As Double
		Get
			Return Me._totalDropPercent
		End Get
		Set(Value As Double)
	Me._totalDropPercent = Value
	End Set
	End Property

	Public Property BPPieceCount() As Integer
		Get
			Return Me._bpPieceCount
		End Get
		Set(Value As Integer)
	Me._bpPieceCount = Value
	End Set
	End Property

	Public Property TotalBPLength() As Double
		Get
			Return Me._totalBpLength
		End Get
		Set(Value As Double)
	Me._totalBpLength = Value
	End Set
	End Property

	Public Property TotalBPPercent() As Double
		Get
			Return Me._totalBpPercent
		End Get
		Set(Value As Double)
	Me._totalBpPercent = Value
	End Set
	End Property

	Public Property TotalProductlength() As Double
		Get
			Return Me._totalProdLength
		End Get
		Set(Value As Double)
	Me._totalProdLength = Value
	End Set
	End Property

	''' <summary>
	''' Prepull is the last trio, with a piece count, a length and a percent exposed like the
	''' others.
	''' </summary>
	Public Property PrepullPieceCount() As Integer
		Get
			Return Me._prepullPieceCount
		End Get
		Set(Value As Integer)
	Me._prepullPieceCount = Value
	End Set
	End Property

	Public Property TotalPrepullLength() As Double
		Get
			Return Me._totalPrepullLength
		End Get
		Set(Value As Double)
		Me._totalPrepullLength = Value
	End Set
	End Property

	Public Property TotalPrepullPercent() As Double
		Get
			Return Me._totalPrepullPercent
		End Get
		Set(Value As Double)
		Me._totalPrepullPercent = Value
	End Set
	End Property

	''' <summary>
	''' A new instance reports zero for every total until each one is set. GetInstance and New are
	''' interchangeable, and neither shares state between scenarios.
	''' </summary>
	Public Sub New()
		' EMPTY
	End Sub

	Public Shared Function GetInstance() As ScenarioSummaryData
		Return New ScenarioSummaryData
	End Function

End Class
