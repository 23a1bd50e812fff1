''' <summary>
''' A type-safe enumeration of inventory location kinds. Each shared field is an instance whose
''' constructor appends it to a static doubly linked list and gives it the next sequential key.
''' Elements, FirstItem, NextItem, MatchKey and MatchStr all walk that list. The constructor is
''' public, so any further instance also joins the list and takes the next key.
''' </summary>
Public Class InventoryLocationType
    ''' <summary>
    ''' The declaration order fixes the keys: 0 for InventoryAtConsideredLocations, then 1, 2, 3,
    ''' and 4 for FilterInventoryLocationsManualCutPattern, giving Size() = 5.
    ''' </summary>
    Public Shared InventoryAtConsideredLocations As New InventoryLocationType("InventoryAtConsideredLocations")
    Public Shared InventoryAtAllSelectedLocations As New InventoryLocationType("InventoryAtAllSelectedLocations")
    Public Shared OptSummaryTable As New InventoryLocationType("OptSummaryTable")

    Public Shared FilterInventoryLocationsCutWhatIf As New InventoryLocationType("FilterInventoryLocationsCutWhatIf")
    Public Shared FilterInventoryLocationsManualCutPattern As New InventoryLocationType("FilterInventoryLocationsManualCutPattern")


    ''' <summary>
    ''' These shared fields have no initializers, so they hold Nothing or 0 when the instance fields
    ''' above construct. An initializer here would run after those fields and reset the list and
    ''' counter.
    ''' </summary>
    Private Shared _upperBound As Integer
    Private Shared _first As InventoryLocationType
    Private Shared _last As InventoryLocationType
    Private _id As String
    Private _key As Integer
    Private _previous As InventoryLocationType
    Private _next As InventoryLocationType

    Public Sub New(ByVal paramID As String)
        _id = New System.Text.StringBuilder(paramID).ToString
        _key = _upperBound
        _upperBound += 1 'Only assinging value whenever creating a new Category.
        If _first Is Nothing Then _first = Me
        If _last IsNot Nothing Then
            _previous = _last
            ' New items go at the tail, so every item except the first gets a previous link.
            _last._next = Me
        End If
        _last = Me
    End Sub

    Public Shared Function Elements() As System.Collections.IEnumerator 'New enumeration procedure
        ' Each call returns an independent enumerator starting at the head; Current is Nothing
        ' until the first MoveNext.
        Return New AnonymousInnerClassEnumeration()
    End Function

    Private Class AnonymousInnerClassEnumeration
        Implements System.Collections.IEnumerator
        Private _ptr, _curr As InventoryLocationType
        Public Sub New()
            _ptr = _first
        End Sub
        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            ' After the last item, MoveNext returns False and Current keeps returning that last
            ' item until Reset.
            Dim nextStatus As Boolean = _ptr IsNot Nothing
            If nextStatus Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
            Return nextStatus
        End Function
        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            _curr = Nothing
            _ptr = _first
        End Sub
        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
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

    Public Shared Function FirstItem() As InventoryLocationType
        Return _first
    End Function

    Public Shared Function LastItem() As InventoryLocationType
        Return _last
    End Function

    Public Function Key() As Integer
        Return _key
    End Function

    Public Function PrevItem() As InventoryLocationType
        Return _previous
    End Function

    Public Function NextItem() As InventoryLocationType
        Return _next
    End Function

    Public Shared Sub Display()
        Dim cptr As InventoryLocationType = _first
        While (cptr IsNot Nothing)
            cptr = cptr._next
        End While
    End Sub

    Public Shared Function ReturnItemListAsString() As String
        Dim cptr As InventoryLocationType = _first
        Dim returnString As String = ""
        While (cptr IsNot Nothing)
            ' Each id is followed by a line feed, so the five shared items give five lines, each
            ' ending in vbLf.
            returnString += cptr._id.ToString + vbLf
            cptr = cptr._next
        End While
        Return returnString
    End Function

    Public Shared Function MatchKey(ByVal parameterValue As Integer) As InventoryLocationType
        Try
            Dim cptr As InventoryLocationType = FirstItem()
            ' And does not short-circuit, so once cptr becomes Nothing, cptr._key is still
            ' evaluated and throws. The Catch turns that into Nothing, which is how an unmatched
            ' key is reported.
            While cptr IsNot Nothing And cptr._key <> parameterValue
                cptr = cptr._next
            End While
            Return cptr
        Catch ex As Exception
            Return Nothing
        End Try
    End Function 'MatchKey

    Public Shared Function MatchStr(ByVal parameterValue As String) As InventoryLocationType
        Try
            Dim cptr As InventoryLocationType = FirstItem()
            ' Matching is exact and case-sensitive. An unmatched id, or a Nothing argument, ends
            ' in an exception that the Catch turns into Nothing.
            While cptr IsNot Nothing And parameterValue.Equals(cptr.ToString) = False
                cptr = cptr._next
            End While
            Return cptr
        Catch ex As Exception
            Return Nothing
        End Try 'MatchStr
    End Function
End Class
