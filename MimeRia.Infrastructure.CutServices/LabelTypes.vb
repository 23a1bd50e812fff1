' Type-safe enumeration of label kinds, each with an id, a description and a key. The shared
' instances are created in declaration order, and each appends itself to a shared doubly linked
' list while taking the next key, so AccessoryLabel is 0 and BoardSpacer is 8. Lookups by key, id
' or description walk that list from the head and return Nothing when nothing matches; Elements
' enumerates the list in the same order.
Imports MimeRia.Infrastructure

Public Class LabelTypes
    '-----------------Public and Shared Variables------------------
    Public Enum Names
        ''' <summary>
        ''' These members are separate from the instance ids. The first five end in Labeler while
        ''' the matching ids end in Label, so only CartLabel, SingleMark, DoubleMark and BoardSpacer
        ''' share a spelling with an id.
        ''' </summary>
        AccessoryLabeler
        HoleLabeler
        IntersectionLabeler
        PlotLabeler
        UserLabeler
        CartLabel
        SingleMark
        DoubleMark
        BoardSpacer
    End Enum

    Private _key As Integer
    Private _description As String

    'mandatory: enumeration id string, id
    Private id As String
    '/end of mandatory code/

    Public Shared AccessoryLabel As New LabelTypes("AccessoryLabel", "accessoryLabel")
    Public Shared HoleLabel As New LabelTypes("HoleLabel", "holeLabel")
    ''' <summary>
    ''' MatchDesc("intersectLabel") returns this instance, key 2; descriptions are matched
    ''' case-sensitively.
    ''' </summary>
    Public Shared IntersectionLabel As New LabelTypes("IntersectionLabel", "intersectLabel")
    Public Shared PlotLabel As New LabelTypes("PlotLabel", "plotMemberLabel")
    Public Shared UserLabel As New LabelTypes("UserLabel", "userMemberLabel")
    Public Shared CartLabel As New LabelTypes("CartLabel", "cartingLabel")
    Public Shared SingleMark As New LabelTypes("SingleMark", "singleMark")
    Public Shared DoubleMark As New LabelTypes("DoubleMark", "doubleMark")
    Public Shared BoardSpacer As New LabelTypes("BoardSpacer", "BoardSpacer")

    '//////////////////////////////////////////////////////////////////////////////////////////////////
    '////////// END OF ENUMERATION - Do NOT make any changes BELOW this line!!!!///////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////////////////


    'mandatory: boundary and linked list variables and methods
    Private Shared _upperBound As Integer 'num instances in class
    ''' <summary>
    ''' Like the count above, these fields are left without initialisers. Shared initialisers run
    ''' top to bottom after the nine instances above are built, so a value set here would reset the
    ''' count and the list.
    ''' </summary>
    Private Shared _first As LabelTypes 'first item in list
    Private Shared _last As LabelTypes 'last item in list
    Private _prev As LabelTypes 'prev item in list
    Private _next As LabelTypes 'next item in list


    'mandatory: private constructors
    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub
    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New System.Text.StringBuilder(id).ToString()
        Me._description = description
        ' The key equals how many instances were built before this one, so CartLabel, the sixth,
        ' gets 5.
        _key = _upperBound
        _upperBound += 1
        If (_first Is Nothing) Then
            _first = Me
        End If
        ' The first instance becomes the head; each later one is linked both ways to the previous
        ' tail.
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
        ''' The cursor starts at the head when the enumerator is made, and Reset does not move it
        ''' back; it only clears Current.
        ''' </summary>
        Private _ptr As LabelTypes = _first
        Private _curr As LabelTypes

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

    Public Shared Function FirstItem() As LabelTypes
        Return _first
    End Function

    Public Shared Function LastItem() As LabelTypes
        Return _last
    End Function

    Public Shared Sub Display()
        Dim display_ptr As LabelTypes = _first
        While (display_ptr IsNot Nothing)
            display_ptr = display_ptr._next
        End While
    End Sub

    Public Shared Function ReturnItemListAsString() As String
        Dim return_ptr As LabelTypes = _first
        Dim strBld As New System.Text.StringBuilder
        While (return_ptr IsNot Nothing)
            strBld.Append(return_ptr.id.ToString())
            ' The ids are joined with a line feed after each one, the last included.
            strBld.Append(Chr(10))
            return_ptr = return_ptr._next
        End While
        Return strBld.ToString()
    End Function

    Public Shared Function MatchKey(ByVal I As Integer) As LabelTypes
        Dim compare_ptr As LabelTypes
        Try
            compare_ptr = FirstItem()
            ' And evaluates both sides, so stepping past BoardSpacer calls Key on Nothing; the
            ' Catch turns that exception into Nothing, as happens for MatchKey(9).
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

    Public Shared Function MatchStr(ByVal s As String) As LabelTypes
        Dim compare_ptr As LabelTypes
        Try
            compare_ptr = FirstItem()
            ' This is an exact id match. Passing the tail and a Nothing argument both throw, and
            ' the Catch turns either into Nothing.
            While compare_ptr IsNot Nothing And Not s.Equals(compare_ptr.ToString())
                compare_ptr = compare_ptr._next
            End While
        Catch ex As Exception
            'Error: match not found
            MatchStr = Nothing
            Exit Function
        End Try

        MatchStr = compare_ptr
    End Function
    Public Shared Function MatchDesc(ByVal s As String) As LabelTypes
        Dim compare_ptr As LabelTypes
        Try
            compare_ptr = FirstItem()
            ' AndAlso stops cleanly at the tail, so an unknown description gives Nothing without
            ' an exception.
            While compare_ptr IsNot Nothing AndAlso Not s.Equals(compare_ptr.Description)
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
            ' This checks the Names members, not the ids: "HoleLabeler" parses to HoleLabeler, but
            ' "HoleLabel" matches no member and falls back to AccessoryLabeler.
            If myEnumName.Equals(s) Then
                Return CType([Enum].Parse(myEnumType, s), Names)
            End If
        Next
        Return Names.AccessoryLabeler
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
    Public Function PrevItem() As LabelTypes
        Return _prev
    End Function

    Public Function NextItem() As LabelTypes
        Return _next
    End Function
End Class
