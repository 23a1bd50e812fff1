Imports System.Collections
Imports System.Text

''' <summary>
''' Type-safe enumeration. The three shared instances are built once, in declaration order, and
''' linked into a list. Their keys are Left 0, Center 1, Right 2.
''' </summary>
Public Class LabelAlignmentTypes

#Region "     Private Enumerations     "

    ''' <summary>
    ''' Keep these names spelled like the instance ids. EnumName compares against these names and
    ''' MatchStr against the ids.
    ''' </summary>
    Public Enum Names
        Left
        Center
        Right
    End Enum

#End Region

#Region "     Private Variables     "

    Private _key As Integer
    Private _description As String
    Private id As String
    Private _prev As LabelAlignmentTypes
    Private _next As LabelAlignmentTypes
    ''' <summary>
    ''' These shared fields are changed only by the private constructor while the shared instances
    ''' below are created.
    ''' </summary>
    Private Shared _upperBound As Integer
    Private Shared _first As LabelAlignmentTypes
    Private Shared _last As LabelAlignmentTypes

#End Region

#Region "     Public Variables     "

    ''' <summary>
    ''' Moving a line here changes keys and list order. The descriptions "left", "centered" and
    ''' "right" are what MatchDesc accepts and what LabelAlignment returns.
    ''' </summary>
    Shared Public Left As LabelAlignmentTypes = New LabelAlignmentTypes("Left", "left")
    Shared Public Center As LabelAlignmentTypes = New LabelAlignmentTypes("Center", "centered")
    Shared Public Right As LabelAlignmentTypes = New LabelAlignmentTypes("Right", "right")

#End Region

#Region "     Private Methods     "

    '****************************************************************************************************************
    'New - Default Constructor
    '****************************************************************************************************************
    Private Sub New(ByVal id As String)
        ' Gives the item an empty description, which MatchDesc("") would then match.
        Me.New(id, "")
    End Sub
    '****************************************************************************************************************
    'New - Normal Constructor
    '****************************************************************************************************************
    Private Sub New(ByVal id As String, ByVal description As String)
        'Make a nice String
        Me.id = New StringBuilder(id).ToString
        _description = description
        ' The key is the number of items created before this one, so keys run 0, 1, 2 with no
        ' gaps.
        _key = _upperBound
        _upperBound += 1
        'If this is the first method we set..."initialize"
        If _first Is Nothing Then
            _first = Me
        End If
        'if this isn't the first, but they're is a last one, add it to the list...and set the list
        'last to this one
        If _last IsNot Nothing Then
            ' Appends to the end of the doubly linked list, so _first never changes after the
            ' first item.
            Me._prev = _last
            _last._next = Me
        End If
        _last = Me
    End Sub

#End Region

#Region "     Public Methods     "

    '****************************************************************************************************************
    'Elements - this is the Iterator for the class
    '****************************************************************************************************************
    Shared Function Elements() As IEnumerator

        ' Each call starts a new walk from the first item. Reset only clears Current and does not
        ' move back, so to walk again, call Elements again.
        Return New AnonymousInnerClassEnumeration

    End Function

    '****************************************************************************************************************
    'Returns the Size of the "list"
    '****************************************************************************************************************
    Shared Function Size() As Integer

        Return _upperBound

    End Function

    '****************************************************************************************************************
    'Returns the first item in the "list"
    '****************************************************************************************************************
    Shared Function FirstItem() As LabelAlignmentTypes

        Return _first

    End Function

    '****************************************************************************************************************
    'Returns the last Item in the "list"
    '****************************************************************************************************************
    Shared Function LastItem() As LabelAlignmentTypes

        Return _last

    End Function

    '****************************************************************************************************************
    'Sends all the list items to the debug output...used for debugging
    '****************************************************************************************************************
    Shared Sub Display()

        Dim pos As LabelAlignmentTypes = _first
        While pos IsNot Nothing
            Debug.WriteLine(pos.id)
            pos = pos._next
        End While

    End Sub

    '****************************************************************************************************************
    'Returns a String representation (consisting of the values of ToString()) delimited by
    'the line feed character
    '****************************************************************************************************************
    Shared Function ReturnItemListAsString() As String

        Dim pos As LabelAlignmentTypes = _first
        Dim retval As New StringBuilder
        While pos IsNot Nothing
            retval.Append(pos.id.ToString)
            retval.Append(Microsoft.VisualBasic.vbLf)
            pos = pos._next
        End While

        Return retval.ToString

    End Function

    '****************************************************************************************************************
    'Given an Integer value, will either return LabelAlignmentTypes or a NULL if not found
    '****************************************************************************************************************
    Shared Function MatchKey(ByVal I As Integer) As LabelAlignmentTypes

        Try
            Dim pos As LabelAlignmentTypes = FirstItem()

            ' And evaluates both sides. With no match, pos.Key is read on Nothing and throws, and
            ' the Catch turns that into Nothing.
            While pos IsNot Nothing And pos.Key <> I
                pos = pos._next
            End While
            Return pos
        Catch e As Exception
            Return Nothing
        End Try

    End Function

    '****************************************************************************************************************
    'Given a String, will either return LabelAlignmentTypes or a NULL if not found
    '****************************************************************************************************************
    Shared Function MatchStr(ByVal s As String) As LabelAlignmentTypes

        Try
            Dim pos As LabelAlignmentTypes = FirstItem()

            ' Compares against the id, not the description, and is case-sensitive. A Nothing
            ' argument throws inside the Try, so the result is Nothing.
            While pos IsNot Nothing And Not s.Equals(pos.ToString)
                pos = pos._next
            End While
            Return pos
        Catch e As Exception
            Return Nothing
        End Try

    End Function

    '****************************************************************************************************************
    'Given a String, will either return LabelAlignmentTypes or a NULL if not found
    '****************************************************************************************************************
    Shared Function MatchDesc(ByVal s As String) As LabelAlignmentTypes

        Try
            Dim pos As LabelAlignmentTypes = FirstItem()
            ' Exact, case-sensitive match on the description, e.g. "centered" finds Center but
            ' "Centered" does not. Nothing or an unknown text returns Nothing.
            While pos IsNot Nothing AndAlso Not s.Equals(pos.Description)
                pos = pos._next
            End While
            Return pos
        Catch e As Exception
            Return Nothing
        End Try

    End Function

    '****************************************************************************************************************
    'Given a String, will either return the Enumeration Name or the first name on the Names enum
    '****************************************************************************************************************
    Shared Function EnumName(ByVal s As String) As Names

        ' Case-sensitive. An unknown or Nothing name falls back to Left and does not throw.
        For Each possibleName As String In System.Enum.GetNames(GetType(Names))
            If possibleName.Equals(s) Then
                Return CType(System.Enum.Parse(GetType(Names), s), Names)
            End If
        Next
        Return Names.Left
    End Function

    '****************************************************************************************************************
    'This is an OverRidden Method for continued support with .NET
    '****************************************************************************************************************
    Public Overrides Function ToString() As String

        Return id

    End Function

    '****************************************************************************************************************
    'Returns the Key of this Object
    '****************************************************************************************************************
    Public Function Key() As Integer

        Return _key

    End Function 'Key

    '****************************************************************************************************************
    'Returns the Description of this Object
    '****************************************************************************************************************
    Public Function Description() As String

        Return _description

    End Function

    '****************************************************************************************************************
    'Returns the Previous Item in the list
    '****************************************************************************************************************
    Public Function PrevItem() As LabelAlignmentTypes

        Return _prev

    End Function 'PrevItem

    '****************************************************************************************************************
    'Returns the next Item in the List
    '****************************************************************************************************************
    Public Function NextItem() As LabelAlignmentTypes

        Return _next

    End Function

#End Region

#Region "     Inner Class     "

    '****************************************************************************************************************
    'Inner class but due to .Net design it is a prime candidate to be extracted as a private static sub classes
    '****************************************************************************************************************
    Private Class AnonymousInnerClassEnumeration
        Implements IEnumerator

        ''' <summary>
        ''' The walk starts at the first item as it was when the enumerator was created.
        ''' </summary>
        Private _ptr As LabelAlignmentTypes = LabelAlignmentTypes._first
        Private _curr As LabelAlignmentTypes

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext

            ' Once past the last item this stays False, and Current keeps the last item it
            ' returned.
            Dim hasNext As Boolean = _ptr IsNot Nothing

            If (hasNext) Then
                _curr = _ptr
                _ptr = _ptr._next
            End If

            Return hasNext

        End Function 'MoveNext

        Public Sub Reset() Implements IEnumerator.Reset

            _curr = Nothing

        End Sub

        ''' <summary>
        ''' Before the first MoveNext, and after Reset, this is Nothing.
        ''' </summary>
        Public ReadOnly Property Current() As Object Implements IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property

    End Class

#End Region

End Class
