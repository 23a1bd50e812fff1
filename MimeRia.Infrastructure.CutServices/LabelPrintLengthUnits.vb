''' <summary>
''' Builds a fixed, typed enumeration of five named instances, imperial and metric, as a doubly
''' linked list. The private constructor gives each one the next key and appends it after the tail
''' as the shared fields initialize in order. Key, name and description lookups, the name listing,
''' the trace display and the nested enumerator walk this list from its head, while the Names enum
''' and EnumName map the same names to plain enum values.
''' </summary>
Public Class LabelPrintLengthUnits
#Region "  Enumerations - Enumerations are used for the follow values.  "

Private _key As Int32
Private _description As String

Private id As String
Private _prev, _next As LabelPrintLengthUnits
Private Shared _upperBound As Int32
Private Shared _first, _last As LabelPrintLengthUnits

''' <summary>
''' Keys follow declaration order: ImperialWithFractionalInches 0, ImperialWithDecimalInches 1,
''' MetricMeters 2, MetricCentimeters 3, MetricMillimeters 4, so Size reports 5.
''' </summary>
Public Shared ImperialWithFractionalInches As LabelPrintLengthUnits = New LabelPrintLengthUnits("ImperialWithFractionalInches")
Public Shared ImperialWithDecimalInches As LabelPrintLengthUnits = New LabelPrintLengthUnits("ImperialWithDecimalInches")
Public Shared MetricMeters As LabelPrintLengthUnits = New LabelPrintLengthUnits("MetricMeters")
    Public Shared MetricCentimeters As LabelPrintLengthUnits = New LabelPrintLengthUnits("MetricCentimeters")
    Public Shared MetricMillimeters As LabelPrintLengthUnits = New LabelPrintLengthUnits("MetricMillimeters")

''' <summary>
''' Its implicit values 0 to 4 equal the keys above only while both lists keep the same order.
''' </summary>
Public Enum Names
ImperialWithFractionalInches
ImperialWithDecimalInches
MetricMeters
        MetricCentimeters
MetricMillimeters

End Enum

Private Sub New(ByVal id As String)
' Passes an empty description, so every instance has an empty description and MatchDesc of an
' empty string finds ImperialWithFractionalInches.
Me.New(id, "")
End Sub

Private Sub New(ByVal id As String, ByVal description As String)
Me.id = New System.Text.StringBuilder(id).ToString()
_description = description
_key = _upperBound
_upperBound += 1
If (_first Is Nothing) Then
_first = Me
End If
If (Not _last Is Nothing) Then
_prev = _last
_last._next = Me
End If
_last = Me
End Sub
#End Region

#Region "  Public Methods - Interface methods for functionality and processing  "

Public Shared Function Elements() As System.Collections.IEnumerator
Return New AnonymousInnerClassEnumeration()
End Function

Private Class AnonymousInnerClassEnumeration
Implements System.Collections.IEnumerator
Private _ptr, _curr As LabelPrintLengthUnits
Public Sub New()
_ptr = LabelPrintLengthUnits._first
End Sub
Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
MoveNext = Not _ptr Is Nothing
If MoveNext Then
	_curr = _ptr
	_ptr = _ptr._next
End If
End Function
Public Sub Reset() Implements System.Collections.IEnumerator.Reset
_curr = Nothing
_ptr = LabelPrintLengthUnits._first
End Sub
Public ReadOnly Property Current() As System.Object Implements System.Collections.IEnumerator.Current
Get
	Return _curr
End Get
End Property
    End Class

    Public Shared Function Size() As Int32
        Return _upperBound
    End Function

    Public Shared Function FirstItem() As LabelPrintLengthUnits
        Return _first
    End Function

Public Shared Function LastItem() As LabelPrintLengthUnits
Return _last
End Function

Public Shared Sub Display()
Dim ptr As LabelPrintLengthUnits = _first
' Traces a header with the count of 5, then one "name: key" line per instance such as
' "MetricMeters: 2", then an end line.
DebugTrace.WriteLine("Display of LabelPrintLengthUnits, which has " & LabelPrintLengthUnits._upperBound.ToString & " Elements:")
While Not ptr Is Nothing

DebugTrace.WriteLine(ptr.id & ": " & ptr.Key.ToString)
ptr = ptr._next
End While
DebugTrace.WriteLine("end of display")
End Sub

Public Shared Function ReturnItemListAsString() As String
Dim ptr As LabelPrintLengthUnits = _first
Dim buf As String = ""
While Not ptr Is Nothing
' Each name ends with a line feed, so the result has five lines and a trailing vbLf.
buf = buf & ptr.id.ToString & vbLf
ptr = ptr._next
End While
Return buf
End Function

Public Shared Function MatchKey(ByVal I As Int32) As LabelPrintLengthUnits
Dim ptr As LabelPrintLengthUnits
Try
ptr = FirstItem()
' And evaluates both sides, so a key outside 0 to 4 reaches Nothing, ptr.Key throws and the catch
' turns that into Nothing.
While (Not ptr Is Nothing) And (Not ptr.Key = I)
	ptr = ptr._next
End While
Catch ex As Exception
Return Nothing
End Try
Return ptr
End Function

Public Shared Function MatchStr(ByVal s As String) As LabelPrintLengthUnits
Dim ptr As LabelPrintLengthUnits
Try
ptr = FirstItem()
' The match is case-sensitive: "MetricMeters" returns the key 2 instance, while "metricmeters"
' walks off the end, throws on ptr.ToString and returns Nothing.
While (Not ptr Is Nothing) And Not s.Equals(ptr.ToString)
	ptr = ptr._next
End While
Catch ex As Exception
Return Nothing
End Try
Return ptr
End Function

Public Shared Function MatchDesc(ByVal S As String) As LabelPrintLengthUnits
Dim ptr As LabelPrintLengthUnits
Try
ptr = FirstItem()
While (Not ptr Is Nothing) AndAlso Not S.Equals(ptr.Description)
	ptr = ptr._next
End While
Catch ex As Exception
Return Nothing
End Try
Return ptr
End Function

' To get enum name
Public Shared Function EnumName(ByVal s As String) As Names
Dim enumType As Type = GetType(Names)
Dim value As String
For Each value In System.Enum.GetNames(enumType)
' Matches case-sensitively against the enum names, and any other or Nothing input falls through to
' ImperialWithFractionalInches.
If value.Equals(s) Then
	Return CType(System.Enum.Parse(enumType, s), Names)
End If
Next
' of not match then return the default
Return Names.ImperialWithFractionalInches

End Function
#End Region

Public Overrides Function ToString() As String
Return id
End Function

Public Function Key() As Int32
Return _key
End Function

Public Function Description() As String
Return _description
End Function

Public Function PrevItem() As LabelPrintLengthUnits
Return _prev
End Function  '  Method

Public Function NextItem() As LabelPrintLengthUnits
Return _next
End Function  '  Method

End Class
