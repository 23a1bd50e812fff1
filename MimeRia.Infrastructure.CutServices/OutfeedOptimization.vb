''' <summary>
''' Defines the outfeed optimization choices as shared instances of an enum-like class, each with an
''' id, a display description and an integer key. The private constructor assigns keys from a shared
''' counter in declaration order. It also chains each instance onto a shared doubly linked list,
''' which Elements, the Match lookups and ReturnItemListAsString walk from the head. MatchStr
''' accepts ids in any letter case, while MatchDesc needs the exact description. The nested Names
''' enum and EnumName give a name lookup whose only member is test.
''' </summary>
Public Class OutfeedOptimization
    Private Shadows _key As Integer
    Private Shadows _description As String
    Private id As String
    Private _prev As OutfeedOptimization
    Private _next As OutfeedOptimization
    Private Shared _upperBound As Integer
    Private Shared _first As OutfeedOptimization
    Private Shared _last As OutfeedOptimization

    ' Always, always update the names at the bottom of the page after adding one above here!!!
    Public Shared None As New OutfeedOptimization("None", "None")
    ''' <summary>
    ''' Keys follow declaration order: None 0, PyramidByUnitsize 1, PanelsInBundle 2,
    ''' ExternalSortByBundle 3, ExternalSortByUnitsize 4, DeferredPyramid 5. Inserting a line
    ''' renumbers every entry after it.
    ''' </summary>
    Public Shared PyramidByUnitsize As New OutfeedOptimization("PyramidByUnitsize", "Pyramid By Unitsize")
    ''' <summary>
    ''' The description reads Panels By Bundle, and that is the text MatchDesc must receive.
    ''' </summary>
    Public Shared PanelsInBundle As New OutfeedOptimization("PanelsInBundle", "Panels By Bundle")
    Public Shared ExternalSortByBundle As New OutfeedOptimization("ExternalSortByBundle", "External Sort By Bundle")
    Public Shared ExternalSortByUnitsize As New OutfeedOptimization("ExternalSortByUnitsize", "External Sort By Unitsize")
    Public Shared DeferredPyramid As New OutfeedOptimization("DeferredPyramid", "Deferred Pyramid")

    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub
    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New System.Text.StringBuilder(id).ToString
        Me._description = description
        ' The key is read before the increment, so the nth instance created gets n - 1.
        Me._key = _upperBound
        _upperBound = _upperBound + 1
        If _first Is Nothing Then
            _first = Me
        End If
        ' Each instance after the first is linked behind the current tail before it becomes the
        ' new tail.
        If Not _last Is Nothing Then
            _prev = _last
            _last._next = Me
        End If
        _last = Me
    End Sub
    ' This should enumerate based on "Key()" 
    Public Shared Function Elements() As IEnumerator
        ' Each call yields an independent enumerator that starts before None.
        Return New AnonymousInnerClassEnumeration()
    End Function
    Private Class AnonymousInnerClassEnumeration
        Implements IEnumerator

        Private _ptr As OutfeedOptimization = _first
        Private _curr As OutfeedOptimization
        ''' <summary>
        ''' Returns True once per item, six times here, and then False; Current holds the item last
        ''' returned.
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
            _curr = Nothing
            _ptr = _first
        End Sub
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
    Public Shared Function FirstItem() As OutfeedOptimization
        Return _first
    End Function
    Public Shared Function LastItem() As OutfeedOptimization
        Return _last
    End Function
    Public Shared Sub Display()
        Dim p As OutfeedOptimization = _first
        While p IsNot Nothing
            p = p._next
        End While
    End Sub
    ''' <summary>
    ''' Appends each id followed by ChrW(10) in key order; an empty list gives an empty string.
    ''' </summary>
    Public Shared Function ReturnItemListAsString() As String
        Dim p As OutfeedOptimization = _first
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
        While Not p Is Nothing
            sb.Append(p.id.ToString)
            sb.Append(ChrW(10))
            p = p._next
        End While
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' And evaluates both operands, so with no match p.Key is read on Nothing past the tail and the
    ''' Catch returns Nothing. MatchKey(5) returns DeferredPyramid.
    ''' </summary>
    Public Shared Function MatchKey(ByVal I As Integer) As OutfeedOptimization
        Try
            Dim p As OutfeedOptimization = FirstItem()
            While (Not p Is Nothing) And (p.Key <> I)
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Ignores case under the current culture, so "deferredpyramid" returns DeferredPyramid. An
    ''' unmatched string also ends in the Catch and returns Nothing.
    ''' </summary>
    Public Shared Function MatchStr(ByVal s As String) As OutfeedOptimization
        Try
            Dim p As OutfeedOptimization = FirstItem()
            While (Not p Is Nothing) And (Not s.Equals(p.ToString, StringComparison.CurrentCultureIgnoreCase))
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Exact, case-sensitive description match: "External Sort By Bundle" returns
    ''' ExternalSortByBundle; AndAlso stops cleanly at the tail.
    ''' </summary>
    Public Shared Function MatchDesc(ByVal s As String) As OutfeedOptimization
        Try
            Dim p As OutfeedOptimization = FirstItem()
            While (Not p Is Nothing) AndAlso (Not s.Equals(p.Description))
                p = p._next
            End While
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ' Returns the name formatted correctly to allow lookup of item name a la VB6 constants...
    Public Shared Function EnumName(ByVal s As String) As OutfeedOptimization.Names
        Dim enumType As Type = GetType(OutfeedOptimization.Names)
        Dim names() As String = System.Enum.GetNames(enumType)
        Dim name As String
        For Each name In names
            If name.Equals(s) Then
                Return System.Enum.Parse(enumType, s)
            End If
        Next
        Return OutfeedOptimization.Names.test
    End Function

    ' Enumeration is like an inner class, so it is available...
    Enum Names
        test
    End Enum

    ''' <summary>
    ''' Returns the id, which is the text MatchStr and ReturnItemListAsString use.
    ''' </summary>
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
    Public Function PrevItem() As OutfeedOptimization
        Return Me._prev
    End Function
    Public Function NextItem() As OutfeedOptimization
        Return Me._next
    End Function
End Class
