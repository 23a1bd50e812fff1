' Fixed list of production phases, held as a doubly linked list built when the type initializes.
' Each constructor call takes the next key from a shared counter and links itself after the
' current last item, so Schedule gets key 0 and Produce gets key 1. Lookup by key or text,
' enumeration and listing all walk the list from _first through _next.
Option Strict Off
Option Explicit On

Imports System
Imports System.Collections
Imports System.Text

Public NotInheritable Class ProductionPhaseTypes
	Private _id As String
	Private _key As Integer
	Private _previous As ProductionPhaseTypes
	Private _next As ProductionPhaseTypes
	''' <summary>
	''' These three must stay declared above Schedule and Produce. Shared initializers run in text
	''' order, and placing them later would reset the list after the phases had linked themselves
	''' in.
	''' </summary>
	Private Shared _upperBound As Integer = 0
	Private Shared _first As ProductionPhaseTypes = Nothing
	Private Shared _last As ProductionPhaseTypes = Nothing
	Public Shared Schedule As New ProductionPhaseTypes("Schedule")
	Public Shared Produce As New ProductionPhaseTypes("Produce")

	''' <summary>
	''' Public, so any further instance joins the shared list and raises Size.
	''' </summary>
	Public Sub New(ByVal paramID As String)
		_id = (New StringBuilder(paramID).ToString)
		_key = _upperBound
		_upperBound = _upperBound + 1

		If (_first Is Nothing) Then
			_first = Me
		End If

		If Not (_last Is Nothing) Then
			_previous = _last
			_last._next = Me
		End If

		_last = Me
	End Sub

	Public Shared Function Elements() As IEnumerator
		Return New AnonymousInnerClassEnumeration
	End Function

	Private Class AnonymousInnerClassEnumeration
		Implements IEnumerator

		Private _ptr As ProductionPhaseTypes
		Private _curr As ProductionPhaseTypes

		''' <summary>
		''' Starts before the first item, and Current stays Nothing until MoveNext succeeds.
		''' </summary>
		Public Sub New()

			_ptr = _first
		End Sub

		Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
			Dim move As Boolean = Not _ptr Is Nothing
			If (move) Then
				_curr = _ptr
				_ptr = _ptr._next
			End If
			Return move
		End Function

		Public Sub Reset() Implements IEnumerator.Reset
			_curr = Nothing
			_ptr = _first
		End Sub

		Public ReadOnly Property Current() As Object Implements IEnumerator.Current
			Get
				Return _curr
			End Get
		End Property
	End Class

	Public Overrides Function ToString() As String
		Return _id
	End Function

	Public Shared Function Size() As Integer
		Return _upperBound
	End Function

	Public Shared Function FirstItem() As ProductionPhaseTypes
		Return _first
	End Function

	Public Shared Function LastItem() As ProductionPhaseTypes
		Return _last
	End Function

	Public Function Key() As Integer
		Return _key
	End Function

	Public Function PrevItem() As ProductionPhaseTypes
		Return _previous
	End Function

	Public Function NextItem() As ProductionPhaseTypes
		Return _next
	End Function

	Public Shared Sub Display()
	 Dim x As ProductionPhaseTypes = _first

		While (Not x Is Nothing)
			x = x._next
		End While

	End Sub

	Public Shared Function ReturnItemListAsString() As String

		Dim x As ProductionPhaseTypes = _first
		Dim strList As String = ""

		While (Not x Is Nothing)
			' Each id is followed by a line feed, giving Schedule and Produce on separate lines.
			strList = strList + x._id.ToString + vbLf
			x = x._next
		End While

		Return strList
	End Function

	Public Shared Function MatchKey(ByVal parameterValue As Integer) As ProductionPhaseTypes

		Dim i As ProductionPhaseTypes
		Try
			i = FirstItem()
			' And evaluates both sides, so once i becomes Nothing the key test dereferences it.
			' The catch turns that into a Nothing result for an unknown key. MatchKey(1) returns
			' Produce.
			While ((Not i Is Nothing) And (Not (i._key = parameterValue)))
				i = i._next
			End While
		Catch ex As Exception
			Return Nothing
		End Try
		Return i
	End Function

	Public Shared Function MatchStr(ByVal parameterValue As String) As ProductionPhaseTypes

		Dim i As ProductionPhaseTypes
		Try
			i = FirstItem()
			' Matching is ordinal and case-sensitive, and an unknown or Nothing text ends in the
			' catch and returns Nothing.
			While ((Not i Is Nothing) And (Not (parameterValue.Equals(i.ToString))))
				i = i._next
			End While
		Catch ex As Exception
			Return Nothing
		End Try
		Return i
	End Function

	Public Shared Function Test() As Boolean
		Dim mt As ProductionPhaseTypes = Nothing
		Dim x As String
		Dim item As ProductionPhaseTypes
		Dim enumerator As IEnumerator

		Display()

		Try
			mt = MatchKey(1)
			x = mt.ToString
		Catch
			x = "could not MatchKey"
		End Try

		Try
			MatchStr("IStock").ToString()
			x = mt.ToString
		Catch
			x = "could not MatchStr"
		End Try

		enumerator = Elements()
		While (enumerator.MoveNext)
			item = CType(enumerator.Current, ProductionPhaseTypes)
		End While
		Return True
	End Function

   End Class
