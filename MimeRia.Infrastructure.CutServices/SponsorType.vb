' Holds a fixed set of named sponsor kinds as a doubly linked list in creation order, each with a
' sequential integer key. The constructor appends every new instance, so IStock, IRecipe and
' IProdOrder get keys 0, 1 and 2 when the type initializes. Lookups by key or by name walk the
' list from the first item.
Imports System.Text

Public NotInheritable Class SponsorType

    Private _id As String
    Private _key As Integer
    Private Shared _upperBound As Integer
    Private _previous, _next As SponsorType
    Private Shared _first, _last As SponsorType

    Public Shared IStock As New SponsorType("IStock")
    Public Shared IRecipe As New SponsorType("IRecipe")
    Public Shared IProdOrder As New SponsorType("IProdOrder")

    ''' <summary>
    ''' Takes the next key from _upperBound and links the new item after the current last one; since
    ''' the constructor is public, any further instance extends the list.
    ''' </summary>
    Public Sub New(ByVal paramID As String)
        _id = New StringBuilder(paramID).ToString
        _key = _upperBound
        _upperBound += 1
        If (_first Is Nothing) Then
            _first = Me
        End If
        If (Not _last Is Nothing) Then
            _previous = _last
            _last._next = Me
        End If
        _last = Me
    End Sub

    Public Shared Function Elements() As IEnumerator
        Return (New AnonymousInnerClassEnumeration())
    End Function

    ''' <summary>
    ''' Walks from the first item through each item's next link; Current is Nothing before the first
    ''' MoveNext and after Reset.
    ''' </summary>
    Private Class AnonymousInnerClassEnumeration
        Implements IEnumerator

        Public Sub New()
            _ptr = _first
        End Sub

        Private _ptr As SponsorType
        Private _curr As SponsorType

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            MoveNext = Not _ptr Is Nothing
            If (MoveNext) Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            _ptr = _first
            _curr = Nothing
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

    ''' <summary>
    ''' Equals the number of items created, since each constructor call adds one.
    ''' </summary>
    Public Shared Function Size() As Integer
        Return _upperBound
    End Function

    Public Shared Function FirstItem() As SponsorType
        Return _first
    End Function

    Public Shared Function LastItem() As SponsorType
        Return _last
    End Function

    Public Function Key() As Integer
        Return _key
    End Function

    Public Function PrevItem() As SponsorType
        Return _previous
    End Function

    Public Function NextItem() As SponsorType
        Return _next
    End Function

    Public Shared Sub Display()
        Dim current As SponsorType
        current = _first
        While (Not current Is Nothing)
            current = current._next
        End While
    End Sub

    Public Shared Function ReturnItemListAsString() As String
        Dim current As SponsorType
        current = _first
        ReturnItemListAsString = ""
        While (Not current Is Nothing)
            ' Each name is followed by a line feed, so a non-empty result ends with one.
            ReturnItemListAsString += current._id.ToString & ControlChars.Lf
            current = current._next
        End While
    End Function

    ''' <summary>
    ''' Returns the first item with a matching key. When none matches, the walk reaches Nothing and
    ''' And still evaluates the key test; the resulting exception is caught, so Nothing is returned.
    ''' </summary>
    Public Shared Function MatchKey(ByVal parameterValue As Integer) As SponsorType
        Try
            MatchKey = FirstItem()
            While ((Not MatchKey Is Nothing) And (MatchKey._key <> parameterValue))
                MatchKey = MatchKey._next
            End While
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Compares names case-sensitively. It falls through to Nothing as MatchKey does, and a Nothing
    ''' argument also returns Nothing.
    ''' </summary>
    Public Shared Function MatchStr(ByVal parameterValue As String) As SponsorType
        Try
            MatchStr = FirstItem()
            While ((Not MatchStr Is Nothing) And (Not parameterValue.Equals(MatchStr.ToString)))
                MatchStr = MatchStr._next
            End While
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Exercises Display, both lookups and the enumerator; lookup failures are caught, so it
    ''' returns True on every path.
    ''' </summary>
    Public Shared Function Test() As Boolean
        Dim fruitEnumerator As IEnumerator
        Dim fruitString As String
        Dim tempFruit As SponsorType = Nothing
        Display()
        Try
            tempFruit = MatchKey(1)
            fruitString = tempFruit.ToString
        Catch ex As Exception
            fruitString = "could not MatchKey"
        End Try
        Try
            fruitString = MatchStr("IStock").ToString
            fruitString = tempFruit.ToString
        Catch ex As Exception
            fruitString = "could not MatchStr"
        End Try
        fruitEnumerator = Elements()
        While (fruitEnumerator.MoveNext)
            tempFruit = CType(fruitEnumerator.Current, SponsorType)
        End While
        Return True
    End Function

End Class
