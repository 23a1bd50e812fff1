' Type-safe enumeration of labeler kinds, each with a class-name id, a short description and a
' key. The shared instances link themselves into a doubly linked list as they are created in
' declaration order, taking keys 0 to 7. BoardLabelerFactory matches config tokens against the
' descriptions with MatchDesc and turns the result's id into the labeler class to create. The id
' of each instance therefore has to be a class name in the factory's namespace.
Imports MimeRia.Infrastructure

Public Class LabelerTypes
    '-----------------Public and Shared Variables------------------
    Public Enum Names
        ''' <summary>
        ''' Each member is spelled the same as an instance id, so EnumName of any id returns the
        ''' matching member.
        ''' </summary>
        AccessoryLabeler
        HoleLabeler
        IntersectionLabeler
        CartingLabeler
        PlotLabeler
        UserLabeler
        SingleMarkingLabeler
        DoubleMarkingLabeler

    End Enum

    Private _key As Integer
    Private _description As String

    'mandatory: enumeration id string, id
    Private id As String
    '/end of mandatory code/

    Public Shared AccessoryLabeler As New LabelerTypes("AccessoryLabeler", "Accessory")
    Public Shared HoleLabeler As New LabelerTypes("HoleLabeler", "Hole")
    ''' <summary>
    ''' Descriptions are the tokens of the labeler config string, so "Intersect" selects this
    ''' instance; matching is case-sensitive.
    ''' </summary>
    Public Shared IntersectionLabeler As New LabelerTypes("IntersectionLabeler", "Intersect")
    Public Shared CartingLabeler As New LabelerTypes("CartingLabeler", "Cart")
    Public Shared PlotLabeler As New LabelerTypes("PlotLabeler", "Plot")
    Public Shared UserLabeler As New LabelerTypes("UserLabeler", "UserMember")
    Public Shared SingleMarkingLabeler As New LabelerTypes("SingleMarkingLabeler", "SingleMarks")
    Public Shared DoubleMarkingLabeler As New LabelerTypes("DoubleMarkingLabeler", "DoubleMarks")

    '//////////////////////////////////////////////////////////////////////////////////////////////////
    '////////// END OF ENUMERATION - Do NOT make any changes BELOW this line!!!!///////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////////////////


    'mandatory: boundary and linked list variables and methods
    Private Shared _upperBound As Integer 'num instances in class
    ''' <summary>
    ''' Like the count above, these fields take no initialisers. Shared initialisers run in order
    ''' after the eight instances above, so a value set here would undo the count and list those
    ''' instances built.
    ''' </summary>
    Private Shared _first As LabelerTypes 'first item in list
    Private Shared _last As LabelerTypes 'last item in list
    Private _prev As LabelerTypes 'prev item in list
    Private _next As LabelerTypes 'next item in list


    'mandatory: private constructors
    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub
    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New System.Text.StringBuilder(id).ToString()
        Me._description = description
        ' Keys follow creation order: AccessoryLabeler gets 0, CartingLabeler 3 and
        ' DoubleMarkingLabeler 7.
        _key = _upperBound
        _upperBound += 1
        If (_first Is Nothing) Then
            _first = Me
        End If
        ' Each new instance after the first becomes the tail and is linked back to and from the
        ' previous tail.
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
        ''' The enumerator takes the head when it is created. Reset only clears Current, so walking
        ''' the list again needs a new Elements call.
        ''' </summary>
        Private _ptr As LabelerTypes = _first
        Private _curr As LabelerTypes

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

    Public Shared Function FirstItem() As LabelerTypes
        Return _first
    End Function

    Public Shared Function LastItem() As LabelerTypes
        Return _last
    End Function

    Public Shared Sub Display()
        Dim display_ptr As LabelerTypes = _first
        While (display_ptr IsNot Nothing)
            display_ptr = display_ptr._next
        End While
    End Sub

    Public Shared Function ReturnItemListAsString() As String
        Dim return_ptr As LabelerTypes = _first
        Dim strBld As New System.Text.StringBuilder
        While (return_ptr IsNot Nothing)
            strBld.Append(return_ptr.id.ToString())
            ' A line feed follows every id, including the last.
            strBld.Append(Chr(10))
            return_ptr = return_ptr._next
        End While
        Return strBld.ToString()
    End Function

    Public Shared Function MatchKey(ByVal I As Integer) As LabelerTypes
        Dim compare_ptr As LabelerTypes
        Try
            compare_ptr = FirstItem()
            ' Because And does not short-circuit, walking past the tail calls Key on Nothing. The
            ' Catch converts that into a Nothing result, as for MatchKey(8).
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

    Public Shared Function MatchStr(ByVal s As String) As LabelerTypes
        Dim compare_ptr As LabelerTypes
        Try
            compare_ptr = FirstItem()
            ' This is an exact, case-sensitive id match. Running off the list or passing a Nothing
            ' argument throws inside the Try and yields Nothing.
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
    Public Shared Function MatchDesc(ByVal s As String) As LabelerTypes
        Dim compare_ptr As LabelerTypes
        Try
            compare_ptr = FirstItem()
            ' AndAlso ends the walk at the tail, so an unrecognised token such as "Carts" returns
            ' Nothing with no exception.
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
            ' Unknown names, including Nothing, fall back to AccessoryLabeler.
            If myEnumName.Equals(s) Then
                Return CType([Enum].Parse(myEnumType, s), Names)
            End If
        Next
        Return Names.AccessoryLabeler
    End Function

    'mandatory: Property Accessors
    Public Overrides Function ToString() As String
        ' The id is also what BoardLabelerFactory appends to its namespace to find the class.
        Return id
    End Function

    Public Function Key() As Integer
        Return _key
    End Function
    Public Function Description() As String
        Return _description
    End Function

    'monadic: basic linkage
    Public Function PrevItem() As LabelerTypes
        Return _prev
    End Function

    Public Function NextItem() As LabelerTypes
        Return _next
    End Function
End Class
