' Type-safe enumeration of collision reconciler strategies, each with an id, a short description
' and an integer key. As each shared instance is initialised in declaration order, it appends
' itself to a shared doubly linked list and takes the next key, so keys run 0 to 3 in the order
' written. The Match functions walk that list to find an instance by key, id or description and
' return Nothing when none matches. Elements enumerates the same list.
Imports MimeRia.Infrastructure

Public Class CollisionReconcilerTypes
    '-----------------Public and Shared Variables------------------
    Public Enum Names
        ''' <summary>
        ''' These member names are separate from the instance ids below: MoveLabelStrategy and
        ''' TruncateLabelStrategy differ from the ids SmartMoveLabelStrategy and
        ''' SmartTruncateLabelStrategy.
        ''' </summary>
        AlternateLabelStrategy
        MoveLabelStrategy
        TruncateLabelStrategy
        NullLabelStrategy
    End Enum

    Private _key As Integer
    Private _description As String

    'mandatory: enumeration id string, id
    Private id As String
    '/end of mandatory code/

    Public Shared AlternateLabelStrategy As New CollisionReconcilerTypes("AlternateLabelStrategy", "AltLabel")
    ''' <summary>
    ''' The id feeds ToString and MatchStr, and the description feeds MatchDesc, so
    ''' MatchDesc("Move") returns this instance, key 1.
    ''' </summary>
    Public Shared SmartMoveLabelStrategy As New CollisionReconcilerTypes("SmartMoveLabelStrategy", "Move")
    Public Shared TruncateLabelStrategy As New CollisionReconcilerTypes("SmartTruncateLabelStrategy", "Truncate")
    Public Shared NullLabelStrategy As New CollisionReconcilerTypes("NullLabelStrategy", "Omit")

    '//////////////////////////////////////////////////////////////////////////////////////////////////
    '////////// END OF ENUMERATION - Do NOT make any changes BELOW this line!!!!///////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////////////////


    'mandatory: boundary and linked list variables and methods
    Private Shared _upperBound As Integer 'num instances in class
    ''' <summary>
    ''' Like the count above, these shared fields must stay without initialisers. Shared
    ''' initialisers run in textual order after the instances above are created, so an initial value
    ''' here would wipe out the count and list those instances already built.
    ''' </summary>
    Private Shared _first As CollisionReconcilerTypes 'first item in list
    Private Shared _last As CollisionReconcilerTypes 'last item in list
    Private _prev As CollisionReconcilerTypes 'prev item in list
    Private _next As CollisionReconcilerTypes 'next item in list


    'mandatory: private constructors
    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub
    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New System.Text.StringBuilder(id).ToString()
        Me._description = description
        ' The key is the number of instances created before this one, so the first gets 0 and the
        ' fourth gets 3.
        _key = _upperBound
        _upperBound += 1
        If (_first Is Nothing) Then
            _first = Me
        End If
        ' Only the first instance has no predecessor; each later one links back to the old tail,
        ' and the old tail links forward to it.
        If (_last IsNot Nothing) Then
            _prev = _last
            _last._next = Me
        End If
        _last = Me
    End Sub


    'mandatory: enumerator tools constructor
    Public Shared Function Elements() As System.Collections.IEnumerator
        Return New AnonymousInnerClassEnumeration()
    End Function
    Private Class AnonymousInnerClassEnumeration
        Implements System.Collections.IEnumerator
        ''' <summary>
        ''' The cursor is fixed at the list head when the enumerator is created. Reset clears
        ''' Current but does not move the cursor back, so a new Elements call is needed to walk the
        ''' list again.
        ''' </summary>
        Private _ptr As CollisionReconcilerTypes = _first
        Private _curr As CollisionReconcilerTypes

        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Dim hasMoreElements As Boolean = _ptr IsNot Nothing
            If hasMoreElements Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
            Return hasMoreElements
        End Function

        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            _curr = Nothing
        End Sub

        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property
    End Class


    'mandatory: enumeration tools
    Public Shared Function Size() As Integer
        Return _upperBound
    End Function

    Public Shared Function FirstItem() As CollisionReconcilerTypes
        Return _first
    End Function

    Public Shared Function LastItem() As CollisionReconcilerTypes
        Return _last
    End Function

    Public Shared Sub Display()
        Dim display_ptr As CollisionReconcilerTypes = _first
        While (display_ptr IsNot Nothing)
            display_ptr = display_ptr._next
        End While
    End Sub

    Public Shared Function ReturnItemListAsString() As String
        Dim return_ptr As CollisionReconcilerTypes = _first
        Dim strBld As New System.Text.StringBuilder
        While (return_ptr IsNot Nothing)
            strBld.Append(return_ptr.id.ToString())
            ' Each id is followed by a line feed, the last one included.
            strBld.Append(Chr(10))
            return_ptr = return_ptr._next
        End While
        Return strBld.ToString()
    End Function

    Public Shared Function MatchKey(ByVal I As Integer) As CollisionReconcilerTypes
        Dim compare_ptr As CollisionReconcilerTypes
        Try
            compare_ptr = FirstItem()
            ' And evaluates both operands, so once the walk passes the tail the Key call on
            ' Nothing throws, and the Catch turns that into a Nothing result; MatchKey(2) returns
            ' TruncateLabelStrategy.
            While (Not compare_ptr Is Nothing And compare_ptr.Key <> I)
                compare_ptr = compare_ptr._next
            End While
        Catch ex As Exception
            'Error: match not found
            MatchKey = Nothing
            Exit Function
        End Try

        MatchKey = compare_ptr
    End Function

    Public Shared Function MatchStr(ByVal s As String) As CollisionReconcilerTypes
        Dim compare_ptr As CollisionReconcilerTypes
        Try
            compare_ptr = FirstItem()
            ' Matching is an exact, case-sensitive comparison with the id. As in MatchKey, running
            ' off the end and a Nothing argument both end in the Catch and give Nothing.
            While (Not compare_ptr Is Nothing And Not s.Equals(compare_ptr.ToString()))
                compare_ptr = compare_ptr._next
            End While
        Catch ex As Exception
            'Error: match not found
            MatchStr = Nothing
            Exit Function
        End Try

        MatchStr = compare_ptr
    End Function
    Public Shared Function MatchDesc(ByVal s As String) As CollisionReconcilerTypes
        Dim compare_ptr As CollisionReconcilerTypes
        Try
            compare_ptr = FirstItem()
            ' AndAlso stops at the tail, so an unknown description returns Nothing without an
            ' exception; only a Nothing argument reaches the Catch.
            While (compare_ptr IsNot Nothing AndAlso Not s.Equals(compare_ptr.Description))
                compare_ptr = compare_ptr._next
            End While
        Catch ex As Exception
            'Error: match not found

            MatchDesc = Nothing
            Exit Function
        End Try

        MatchDesc = compare_ptr
    End Function

    Public Shared Function EnumName(ByVal s As String) As Names
        Dim myEnumType As Type = GetType(Names)
        Dim myEnumName As String
        For Each myEnumName In System.Enum.GetNames(myEnumType)
            ' This compares against the Names members, not the ids: "NullLabelStrategy" parses,
            ' while "SmartMoveLabelStrategy" matches no member and falls back to
            ' AlternateLabelStrategy.
            If myEnumName.Equals(s) Then
                Return CType([Enum].Parse(myEnumType, s), Names)
            End If
        Next
        Return Names.AlternateLabelStrategy
    End Function

    'mandatory: Property Accessors
    Public Overrides Function ToString() As String
        Return id
    End Function

    Public Function Key() As Integer
        Return _key
    End Function
    Public Function Description() As String
        Return _description
    End Function

    'monadic: basic linkage
    Public Function PrevItem() As CollisionReconcilerTypes
        Return _prev
    End Function

    Public Function NextItem() As CollisionReconcilerTypes
        Return _next
    End Function
End Class
