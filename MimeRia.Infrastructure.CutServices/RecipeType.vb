Imports System.Text
Imports MimeRia.Infrastructure.bribeLioSharedServices

''' <summary>
''' A closed set of recipe kinds built as shared instances. Each instance gets a consecutive key
''' from 0 and is appended to a doubly linked list, which the shared lookup, listing and enumeration
''' members all walk from _first.
''' </summary>
Public Class RecipeType
    ''' <summary>
    ''' Declaration order fixes the keys: CandyCane 0, FruitCake 1, PeachCobbler 2, ChocolateChip 3,
    ''' CheeseCake 4.
    ''' </summary>
    Public Shared RecipeTypeCandyCane As New RecipeType("RecipeTypeCandyCane")
    Public Shared RecipeTypeFruitCake As New RecipeType("RecipeTypeFruitCake")
    Public Shared RecipeTypePeachCobbler As New RecipeType("RecipeTypePeachCobbler")
    Public Shared RecipeTypeChocolateChip As New RecipeType("RecipeTypeChocolateChip")
    Public Shared RecipeTypeCheeseCake As New RecipeType("RecipeTypeCheeseCake")

    ''' <summary>
    ''' These shared fields have no initializers and are filled in by the constructor calls above,
    ''' which run first in textual order. Giving them initializers could reset them after the
    ''' instances were built.
    ''' </summary>
    Private Shared _upperBound As Integer
    Private Shared _first As RecipeType
    Private Shared _last As RecipeType
    Private _key As Integer
    Private _description As String
    Private id As String
    Private _prev As RecipeType
    Private _next As RecipeType

    ''' <summary>
    ''' Member names equal the instance ids, in the same order; the two lists are kept in step by
    ''' hand.
    ''' </summary>
    Public Enum Names
        RecipeTypeCandyCane
        RecipeTypeFruitCake
        RecipeTypePeachCobbler
        RecipeTypeChocolateChip
        RecipeTypeCheeseCake
    End Enum


    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub

    ''' <summary>
    ''' Takes the next key from the shared counter and links the new instance after the current
    ''' _last; the first instance built also becomes _first.
    ''' </summary>
    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New StringBuilder(id).ToString
        Me._description = description
        _key = _upperBound
        _upperBound = _upperBound + 1
        'insert into Element doubly linked list
        If _first Is Nothing Then
            _first = Me
        End If

        If Not _last Is Nothing Then
            _prev = _last
            _last._next = Me
        End If
        _last = Me

    End Sub

    ''' <summary>
    ''' Each call returns a fresh enumerator starting at _first, so separate enumerations do not
    ''' share a position.
    ''' </summary>
    Public Shared Function Elements() As System.Collections.IEnumerator

        Return New AnonymousInnerClassEnumeration

    End Function


    ''' <summary>
    ''' Number of instances created, which is also one more than the highest key.
    ''' </summary>
    Public Shared Function Size() As Integer
        Return _upperBound
    End Function

    Public Shared Function FirstItem() As RecipeType

        Return _first

    End Function

    Public Shared Function LastItem() As RecipeType
        Return _last
    End Function

    Public Shared Sub Display()

        Dim pointer As RecipeType = _first

        DebugTrace.WriteLine("Display of RecipeType, which has " & _upperBound.ToString & " Elements:")

        While (Not pointer Is Nothing)
            DebugTrace.WriteLine(pointer.id & ": " & (pointer.Key()).ToString())
            pointer = pointer._next
        End While

        DebugTrace.WriteLine("end of display")

    End Sub


    ''' <summary>
    ''' Each id is followed by a line feed, including the last.
    ''' </summary>
    Public Shared Function ReturnItemListAsString() As String
        Dim pointer As RecipeType = _first
        Dim builder As New StringBuilder()

        While (Not pointer Is Nothing)
            builder.Append(pointer.id.ToString())
            builder.Append(Chr(10))
            pointer = pointer._next
        End While

        Return builder.ToString

    End Function


    ''' <summary>
    ''' Walks the list from the first item and returns Nothing when no key matches; for example,
    ''' MatchKey(5) with keys 0 to 4.
    ''' </summary>
    Public Shared Function MatchKey(ByVal I As Integer) As RecipeType

        Try
            Dim pointer As RecipeType = FirstItem()

            While Not pointer Is Nothing AndAlso Not pointer.Key() = I
                pointer = pointer._next
            End While

            Return pointer
        Catch ex As Exception
            SYREVAN.ExceptionService.Notify(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Matches s against the ids, case-sensitively. A Nothing s throws inside the loop; the
    ''' exception is reported through the exception service and the method returns Nothing.
    ''' </summary>
    Public Shared Function MatchStr(ByVal s As String) As RecipeType
        Try
            Dim pointer As RecipeType = FirstItem()

            While Not pointer Is Nothing AndAlso Not s.Equals(pointer.ToString())
                pointer = pointer._next
            End While

            Return pointer
        Catch ex As Exception
            SYREVAN.ExceptionService.Notify(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same walk, but compares descriptions.
    ''' </summary>
    Public Shared Function MatchDesc(ByVal s As String) As RecipeType
        Try
            Dim pointer As RecipeType = FirstItem()

            While Not pointer Is Nothing AndAlso Not s.Equals(pointer.Description())
                pointer = pointer._next
            End While

            Return pointer
        Catch ex As Exception
            SYREVAN.ExceptionService.Notify(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists each item's description in key order, falling back to the id when the description is
    ''' Nothing or empty. Every instance above is built with an empty description, so the list holds
    ''' the ids.
    ''' </summary>
    Public Shared Function DataSource() As ArrayList
        Dim arr As New ArrayList
        Dim e As IEnumerator = Elements()
        While (e.MoveNext())
            Dim desc As String = CType(e.Current(), RecipeType).Description
            If desc Is Nothing OrElse desc.Length.Equals(0) Then
                desc = CType(e.Current(), RecipeType).ToString
            End If
            arr.Add(desc)
        End While
        Return arr
    End Function

    ''' <summary>
    ''' Exact, case-sensitive name lookup. Any unmatched string, such as "cheesecake", returns
    ''' RecipeTypeCandyCane, so a miss looks the same as a real CandyCane.
    ''' </summary>
    Public Shared Function EnumName(ByVal s As String) As Names
        Dim enumType As Type = GetType(Names)
        Dim m As String
        For Each m In System.Enum.GetNames(enumType)
            If m.Equals(s) Then
                Return System.Enum.Parse(enumType, s)
            End If
        Next
        Return Names.RecipeTypeCandyCane
    End Function

    Public Overrides Function ToString() As String
        Return Me.id
    End Function

    Public Function Key() As Integer
        Return _key
    End Function

    Public Function Description() As String
        Return _description
    End Function

    Public Function PrevItem() As RecipeType
        Return Me._prev
    End Function

    Public Function NextItem() As RecipeType
        Return Me._next
    End Function

    ''' <summary>
    ''' Enumerator over the linked list. MoveNext copies the pending item to Current and advances,
    ''' so Current is Nothing before the first MoveNext and keeps the last item after the end.
    ''' </summary>
    Private Class AnonymousInnerClassEnumeration
        Implements System.Collections.IEnumerator

        Dim _ptr As RecipeType = RecipeType._first
        Dim _curr As RecipeType

        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Dim _hasMoreElements As Boolean = Not _ptr Is Nothing
            If (_hasMoreElements) Then
                _curr = _ptr
                _ptr = (_ptr)._next
            End If
            Return _hasMoreElements
        End Function

        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            _ptr = RecipeType._first
            _curr = Nothing
        End Sub

        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property

    End Class

End Class
