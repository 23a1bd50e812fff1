''' <summary>
''' Typed enumeration of production-order kinds, built as a doubly linked list of shared instances.
''' Each constructor call appends the new item and gives it the next key, so keys follow declaration
''' order: the first item gets 0, NonCuttable gets 6, and Size returns 7. Lookups by key, id or
''' description walk the chain from the first item, and Elements gives an IEnumerator over the same
''' chain. The constructors are private, so the seven shared fields are the only items.
''' </summary>
Public Class ProdOrderType

    Private _key As Integer
    Private _description As String
    Private id As String
    Private _prev As ProdOrderType
    Private _next As ProdOrderType
    Private Shared _upperBound As Integer
    Private Shared _first As ProdOrderType
    Private Shared _last As ProdOrderType

    Public Shared HundeggerBVN As New ProdOrderType("HundeggerBVN", "HundeggerBVNAF")
    Public Shared HundeggerBVX As New ProdOrderType("HundeggerBVX", "HundeggerBVXAF")
    Public Shared AlpineLST As New ProdOrderType("AlpineLST", "AlpineLSTAF")
    Public Shared AlpineOptimized As New ProdOrderType("AlpineOptimized", "AlpineOptimizedAF")
    Public Shared Weinig As New ProdOrderType("Weinig", "WeinigAF")
    ''' <summary>
    ''' These two have an empty description, so MatchDesc("") returns OptimizerReport, the first of
    ''' them in list order.
    ''' </summary>
    Public Shared OptimizerReport As New ProdOrderType("OptimizerReport")
    Public Shared NonCuttable As New ProdOrderType("NonCuttable")

    '    Constructors
    Private Sub New(ByVal id As String)
        Me.New(id, "")
    End Sub

    Private Sub New(ByVal id As String, ByVal description As String)
        Me.id = New System.Text.StringBuilder(id).ToString()
        Me._description = description
        ' The key is read before the counter rises, so keys start at 0 and equal each item's
        ' position in the chain.
        Me._key = _upperBound
        _upperBound += 1
        If _first Is Nothing Then _first = Me
        If _last IsNot Nothing Then
            Me._prev = _last
            _last._next = Me
        End If
        _last = Me
    End Sub

#Region " Enumeration "
    ''' <summary>
    ''' Each call returns a new enumerator positioned before the first item; Current is Nothing
    ''' until the first MoveNext.
    ''' </summary>
    Public Shared Function Elements() As System.Collections.IEnumerator
        Return New AnonymousInnerClassEnumeration()
    End Function

    Private Class AnonymousInnerClassEnumeration
        Implements System.Collections.IEnumerator

        Private _ptr As ProdOrderType = _first
        Private _curr As ProdOrderType

        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Dim moved As Boolean = _ptr IsNot Nothing

            If moved Then
                _curr = _ptr
                _ptr = _ptr._next
            End If

            Return moved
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

    ''' <summary>
    ''' test is the only member, so EnumName returns Names.test for any input.
    ''' </summary>
    Public Enum Names As Integer
        test = 0
    End Enum
#End Region

#Region " Methods "
    Public Shared Function Size() As Integer
        Return _upperBound
    End Function

    Public Shared Function FirstItem() As ProdOrderType
        Return _first
    End Function

    Public Shared Function LastItem() As ProdOrderType
        Return _last
    End Function

    Public Shared Sub Display()
        Dim ptr As ProdOrderType = _first

        Do Until ptr Is Nothing
            ptr = ptr._next
        Loop

    End Sub

    ''' <summary>
    ''' Gives the seven ids in key order, each followed by a line feed, ending with
    ''' "OptimizerReport", a line feed, "NonCuttable" and a line feed.
    ''' </summary>
    Public Shared Function ReturnItemListAsString() As String
        Dim ptr As ProdOrderType = _first
        Dim sb As New System.Text.StringBuilder

        Do Until ptr Is Nothing
            sb.Append(ptr.id.ToString)
            sb.Append(ControlChars.Lf)
            ptr = ptr._next
        Loop

        Return sb.ToString

    End Function

    '    ******************** Find by Key, String, Description ********************
    Public Shared Function MatchKey(ByVal I As Integer) As ProdOrderType
        ' Or evaluates both operands, so when the walk passes the last item, tempEnum.Key() is
        ' called on Nothing and throws. The Catch turns that into Nothing, so a missing key
        ' returns Nothing: MatchKey(6) returns NonCuttable, and MatchKey(7) returns Nothing.
        Try
            Dim tempEnum As ProdOrderType

            tempEnum = FirstItem()
            Do Until tempEnum Is Nothing Or tempEnum.Key() = I
                tempEnum = tempEnum._next
            Loop

            Return tempEnum

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function MatchStr(ByVal s As String) As ProdOrderType
        ' Compares the id case-sensitively. A miss reaches Nothing and returns Nothing through the
        ' Catch, as MatchKey does; a Nothing argument also returns Nothing.
        Try
            Dim tempEnum As ProdOrderType

            tempEnum = FirstItem()
            Do Until tempEnum Is Nothing Or s.Equals(tempEnum.ToString)
                tempEnum = tempEnum._next
            Loop

            Return tempEnum

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function MatchDesc(ByVal s As String) As ProdOrderType
        ' OrElse stops at Nothing, so a miss ends the loop without an exception. The Catch covers
        ' a Nothing argument.
        Try
            Dim tempEnum As ProdOrderType

            tempEnum = FirstItem()
            Do Until tempEnum Is Nothing OrElse s.Equals(tempEnum.Description())
                tempEnum = tempEnum._next
            Loop

            Return tempEnum

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Names are compared case-sensitively before parsing, so only an exact name is parsed.
    ''' </summary>
    Public Shared Function EnumName(ByVal s As String) As Names
        Dim enumType As Type = GetType(Names)
        For Each name As String In [Enum].GetNames(enumType)
            If name.Equals(s) Then
                Return CType([Enum].Parse(enumType, s), Names)
            End If
        Next
        Return Names.test
    End Function

    Public Overrides Function ToString() As String
        Return id
    End Function

    Public Function Key() As Integer
        Return _key
    End Function

    Public Function Description() As String
        Return _description
    End Function

    Public Function PrevItem() As ProdOrderType
        Return _prev
    End Function

    Public Function NextItem() As ProdOrderType
        Return _next
    End Function
#End Region

End Class
