''' <summary>
''' Enum-like type. Keys follow declaration order: None=0, Unknown=1, Job=2, Prepull=3,
''' BlockingPanel=4, Elrotix=5. Inserting an entry between them renumbers the later keys.
''' </summary>
Public NotInheritable Class PieceFunctionTypes
    ''' <summary>
    ''' Zero-based position in the shared list, fixed at construction and matched by MatchKey.
    ''' </summary>
    Private Shadows _key As Integer
    Private Shadows _description As String
    ''' <summary>
    ''' Id returned by ToString; DataSource falls back to it when the description is empty.
    ''' </summary>
    Private id As String
    Private _prev As PieceFunctionTypes
    Private _next As PieceFunctionTypes
    ''' <summary>
    ''' Number of instances created so far, which is also the next key to assign.
    ''' </summary>
    Private Shared _upperBound As Integer
    ''' <summary>
    ''' Head and tail of the shared list that every enumerator and lookup walks.
    ''' </summary>
    Private Shared _first As PieceFunctionTypes
    Private Shared _last As PieceFunctionTypes

    ' Always, always update the names at the bottom of the page after adding one above here!!!
    Public Shared None As New PieceFunctionTypes("None", "none")
    Public Shared Unknown As New PieceFunctionTypes("Unknown", "unknown")
    Public Shared Job As New PieceFunctionTypes("Job", "job")
    Public Shared Prepull As New PieceFunctionTypes("Prepull", "prepull")
    ''' <summary>
    ''' Descriptions start in lower case, as blockingPanel here; MatchDesc and DataSource use this
    ''' exact text.
    ''' </summary>
    Public Shared BlockingPanel As New PieceFunctionTypes("BlockingPanel", "blockingPanel")
    Public Shared Elrotix As New PieceFunctionTypes("Elrotix", "elrotix")

    ''' <summary>
    ''' Leaves the description empty, which makes DataSource list the id instead.
    ''' </summary>
    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub
    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New System.Text.StringBuilder(id).ToString
        Me._description = description
        ' The key is read before the increment, so None gets 0 and leaves the counter at 1.
        Me._key = _upperBound
        _upperBound = _upperBound + 1
        If _first Is Nothing Then
            _first = Me
        End If
        ' Links the new instance after the current tail; the first instance has no tail and only
        ' becomes _first.
        If Not _last Is Nothing Then
            _prev = _last
            _last._next = Me
        End If
        _last = Me
    End Sub
    ' This should enumerate based on "Key()" 
    Public Shared Function Elements() As IEnumerator
        ' Returns a fresh enumerator positioned before None on each call.
        Return New AnonymousInnerClassEnumeration()
    End Function
    Private Class AnonymousInnerClassEnumeration
        Implements IEnumerator

        Private _ptr As PieceFunctionTypes = _first
        Private _curr As PieceFunctionTypes
        ''' <summary>
        ''' Yields each item once in key order, returning True six times here and then False.
        ''' </summary>
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Dim ret As Boolean = (_ptr IsNot Nothing)
            If ret Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
            Return ret
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _ptr = _first
            _curr = Nothing
        End Sub
        ''' <summary>
        ''' Nothing before the first successful MoveNext; it keeps the last item after the end.
        ''' </summary>
        Public ReadOnly Property Current() As Object Implements IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property
    End Class
    ''' <summary>
    ''' One past the highest key: 6 for the values declared here.
    ''' </summary>
    Public Shared Function Size() As Integer
        Return _upperBound
    End Function
    Public Shared Function FirstItem() As PieceFunctionTypes
        Return _first
    End Function
    Public Shared Function LastItem() As PieceFunctionTypes
        Return _last
    End Function
    Public Shared Sub Display()
        Dim p As PieceFunctionTypes = _first
        While p IsNot Nothing
            p = p._next
        End While
    End Sub
    ''' <summary>
    ''' Each id is followed by a line feed, in key order.
    ''' </summary>
    Public Shared Function ReturnItemListAsString() As String
        Dim p As PieceFunctionTypes = _first
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
        While Not p Is Nothing
            sb.Append(p.id.ToString)
            sb.Append(ChrW(10))
            p = p._next
        End While
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' And evaluates p.Key even when p is Nothing, so an unmatched key such as 9 ends in the Catch
    ''' and returns Nothing. MatchKey(3) returns Prepull.
    ''' </summary>
    Public Shared Function MatchKey(ByVal I As Integer) As PieceFunctionTypes
        Try
            Dim p As PieceFunctionTypes = FirstItem()
            While (Not p Is Nothing) And (p.Key <> I)
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Case-sensitive id match: "Job" returns Job, while "job" runs past the tail and returns
    ''' Nothing through the Catch.
    ''' </summary>
    Public Shared Function MatchStr(ByVal s As String) As PieceFunctionTypes
        Try
            Dim p As PieceFunctionTypes = FirstItem()
            While (Not p Is Nothing) And (Not s.Equals(p.ToString))
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' AndAlso stops at the tail, so an unknown description returns Nothing without an exception;
    ''' "elrotix" returns Elrotix.
    ''' </summary>
    Public Shared Function MatchDesc(ByVal s As String) As PieceFunctionTypes
        Try
            Dim p As PieceFunctionTypes = FirstItem()
            While (Not p Is Nothing) AndAlso (Not s.Equals(p.Description))
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds display strings in key order, using the id when a description is Nothing or empty.
    ''' Here it yields none, unknown, job, prepull, blockingPanel and elrotix, so each entry's list
    ''' index equals its Key.
    ''' </summary>
    Public Shared Function DataSource() As ArrayList
        Dim values As New ArrayList
        Dim types As IEnumerator = PieceFunctionTypes.Elements

        While types.MoveNext

            Dim desc As String = CType(types.Current, PieceFunctionTypes).Description

            If desc Is Nothing OrElse desc.Length.Equals(0) Then
                desc = CType(types.Current, PieceFunctionTypes).ToString
            End If

            values.Add(desc)

        End While

        Return values

    End Function

    ' Returns the name formatted correctly to allow lookup of item name a la VB6 constants...
    Public Shared Function EnumName(ByVal s As String) As PieceFunctionTypes.Names
        Dim enumType As Type = GetType(PieceFunctionTypes.Names)
        Dim names() As String = System.Enum.GetNames(enumType)
        Dim name As String
        For Each name In names
            If name.Equals(s) Then
                Return System.Enum.Parse(enumType, s)
            End If
        Next
        Return PieceFunctionTypes.Names.None
    End Function

    ' Enumeration is like an inner class, so it is available...
    Enum Names
        None
        Unknown
        Job
        Prepull
        BlockingPanel
        Elrotix
    End Enum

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
    Public Function PrevItem() As PieceFunctionTypes
        Return Me._prev
    End Function
    Public Function NextItem() As PieceFunctionTypes
        Return Me._next
    End Function
End Class
