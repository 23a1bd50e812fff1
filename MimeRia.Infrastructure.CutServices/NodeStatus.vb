''' <summary>
''' Defines the node status values as shared instances of an enum-like class. Each instance carries
''' an id, a description and an integer key. Each private constructor call appends the new instance
''' to a doubly linked list held in the shared _first and _last fields, and takes the next key from
''' _upperBound. Keys and list order therefore follow the textual order of the shared fields.
''' Lookups by key, id or description, the enumerator and the listing helpers all walk that list
''' from _first through _next.
''' </summary>
Public NotInheritable Class NodeStatus
    ''' <summary>
    ''' Zero-based position in the shared list, fixed at construction and matched by MatchKey.
    ''' </summary>
    Private Shadows _key As Integer
    Private Shadows _description As String
    ''' <summary>
    ''' Id text returned by ToString and compared by MatchStr.
    ''' </summary>
    Private id As String
    ''' <summary>
    ''' Neighbours in the shared list; _prev stays Nothing for the first item and _next for the
    ''' last.
    ''' </summary>
    Private _prev As NodeStatus
    Private _next As NodeStatus
    ''' <summary>
    ''' Count of instances created so far, which is also the next key to hand out.
    ''' </summary>
    Private Shared _upperBound As Integer
    ''' <summary>
    ''' Head of the list; Elements, the lookups and the listings all start here.
    ''' </summary>
    Private Shared _first As NodeStatus
    Private Shared _last As NodeStatus

    ' Always, always update the names at the bottom of the page after adding one above here!!!
    Public Shared NodeStatusOpen As New NodeStatus("NodeStatusOpen", "Open")
    ''' <summary>
    ''' Shared initializers run in textual order, so Open gets key 0 and Closed key 1.
    ''' </summary>
    Public Shared NodeStatusClosed As New NodeStatus("NodeStatusClosed", "Closed")
    ''' <summary>
    ''' Retired gets key 2 and becomes the tail; a value added below it would get key 3.
    ''' </summary>
    Public Shared NodeStatusRetired As New NodeStatus("NodeStatusRetired", "Retired")

    ''' <summary>
    ''' Delegates with an empty description, so MatchDesc finds such an item only with an empty
    ''' string.
    ''' </summary>
    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub
    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New System.Text.StringBuilder(id).ToString
        Me._description = description
        ' The key is read before the increment, so the first instance gets 0 and leaves
        ' _upperBound at 1.
        Me._key = _upperBound
        _upperBound = _upperBound + 1
        If _first Is Nothing Then
            _first = Me
        End If
        ' Every instance after the first links back to the current tail, and the tail links
        ' forward to it, before the tail moves to the new instance.
        If Not _last Is Nothing Then
            _prev = _last
            _last._next = Me
        End If
        _last = Me
    End Sub

#Region " Enumeration is like an inner class, so it is available... "
    ' *************************************
    ' * Enumerator interface
    ' *************************************
    Public Shared Function Elements() As IEnumerator

        ' Each call returns a fresh enumerator positioned before the first item, so separate loops
        ' do not share a position.
        Return New AnonymousInnerClassEnumeration()

    End Function

    Private Class AnonymousInnerClassEnumeration
        Implements Collections.IEnumerator


        Private _ptr As NodeStatus = _first
        Private _curr As NodeStatus
        ''' <summary>
        ''' Moves Current to the pending node and then advances; with three items it returns True
        ''' three times, then False while Current keeps the last item.
        ''' </summary>
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Dim ret As Boolean = (_ptr IsNot Nothing)
            If ret Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
            Return ret
        End Function
        ''' <summary>
        ''' Restores the state of a new enumerator, so the next MoveNext yields the head again.
        ''' </summary>
        Public Sub Reset() Implements IEnumerator.Reset
            _ptr = _first
            _curr = Nothing
        End Sub
        ''' <summary>
        ''' Nothing until MoveNext has returned True once.
        ''' </summary>
        Public ReadOnly Property Current() As Object Implements IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property
    End Class
#End Region

#Region " Listing out the items in the enumerations "
    ' *************************************
    ' * Lists out the Enumerations...
    ' *************************************
    Public Shared Function Size() As Integer
        ' Every constructor call increments _upperBound, so this equals the item count: 3 here.
        Return _upperBound
    End Function
    Public Shared Function FirstItem() As NodeStatus
        Return _first
    End Function
    Public Shared Function LastItem() As NodeStatus
        Return _last
    End Function
    Public Shared Sub Display()
        Dim p As NodeStatus = _first
        While p IsNot Nothing
            p = p._next
        End While
    End Sub
    ''' <summary>
    ''' Appends each id followed by a line feed in list order, giving three lines with a trailing
    ''' line feed here.
    ''' </summary>
    Public Shared Function ReturnItemListAsString() As String
        Dim p As NodeStatus = _first
        Dim s As String = ""
        While Not p Is Nothing
            s = s & p.id.ToString
            s = s & vbLf
            p = p._next
        End While
        Return s
    End Function
    ''' <summary>
    ''' AndAlso stops before reading Key on Nothing, so an unknown key such as 7 returns Nothing;
    ''' MatchKey(1) returns NodeStatusClosed.
    ''' </summary>
    Public Shared Function MatchKey(ByVal I As Integer) As NodeStatus
        Try
            Dim p As NodeStatus = FirstItem()
            While (Not p Is Nothing) AndAlso (p.Key <> I)
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Case-sensitive id match: "NodeStatusOpen" is found, while "nodestatusopen" returns Nothing.
    ''' </summary>
    Public Shared Function MatchStr(ByVal s As String) As NodeStatus
        Try
            Dim p As NodeStatus = FirstItem()
            While (Not p Is Nothing) AndAlso (Not s.Equals(p.ToString))
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Exact description match, e.g. "Retired" returns NodeStatusRetired.
    ''' </summary>
    Public Shared Function MatchDesc(ByVal s As String) As NodeStatus
        Try
            Dim p As NodeStatus = FirstItem()
            While (Not p Is Nothing) AndAlso (Not s.Equals(p.Description))
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs Display, MatchKey, MatchStr and the enumerator, catching lookup exceptions, and returns
    ''' True whatever they find.
    ''' </summary>
    Public Shared Function Test() As Boolean
        Dim c As System.Collections.IEnumerator
        Dim t As NodeStatus
        Dim s As String

        Display()

        Try
            t = MatchKey(1)
            s = t.ToString()
        Catch ex As Exception
            s = "could not MatchKey"
        End Try

        Try
            t = MatchStr("NodeStatusOpen")
            s = t.ToString
        Catch ex As Exception
            s = "could not MatchStr"
        End Try

        c = Elements()
        While c.MoveNext
            t = CType(c.Current, NodeStatus)
        End While

        Return True 'Success

    End Function
#End Region

    Public Overrides Function ToString() As String
        Return Me.id
    End Function
    Public Function Key() As Integer
        Return Me._key
    End Function
    Public Function Description() As String
        Return Me._description
    End Function
    ''' <summary>
    ''' Nothing at the head; NextItem is Nothing at the tail.
    ''' </summary>
    Public Function PrevItem() As NodeStatus
        Return Me._prev
    End Function
    Public Function NextItem() As NodeStatus
        Return Me._next
    End Function
End Class
