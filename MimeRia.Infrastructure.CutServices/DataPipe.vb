''' <summary>
''' Keeps a typed enumeration of named pipes as a doubly linked list that the constructor builds.
''' Every new instance takes the next integer key, links itself after the current tail and becomes
''' the new tail. The shared head, tail and count feed the lookups, the name listing and the nested
''' enumerator, which all walk forward from the first instance along the next links. DataPipeSQA is
''' created during type initialization with key 0, and because the constructor is public any later
''' instance joins the same list.
''' </summary>
Public NotInheritable Class DataPipe

#Region "  Enumeration - This clause holds all the Enumerations for the following values.  "
    Private _id As String
    Private _key As Int32
    Private _previous, _next As DataPipe
    ''' <summary>
    ''' Number of instances created so far, which is also the key the next instance receives.
    ''' </summary>
    Private Shared _upperBound As Int32
    Private Shared _first, _last As DataPipe
#End Region

#Region "  Enumerated data"

    Public Shared DataPipeSQA As DataPipe = New DataPipe("DataPipeSQA")

#End Region

#Region "  Constructors - New() constructors are listed here  "

    Public Sub New(ByVal paramID As String)
        ' A Nothing argument gives an empty StringBuilder, so the stored name becomes an empty
        ' string rather than Nothing.
        _id = New System.Text.StringBuilder(paramID).ToString()
        ' hidden enumeration stuff
        _key = _upperBound
        ' The key is read before the increment, so DataPipeSQA gets 0 and Size then reports 1.
        _upperBound += 1
        If (_first Is Nothing) Then
            _first = Me
        End If
        ' Only later instances link back, so the head keeps a Nothing previous link and the tail
        ' keeps a Nothing next link.
        If (Not _last Is Nothing) Then
            _previous = _last
            _last._next = Me
        End If
        _last = Me
    End Sub

#End Region

#Region "  Public Methods - Interface methods for functionality and processing  "

    Public Shared Function Elements() As System.Collections.IEnumerator
        Return New AnonymousInnerClassEnumeration()
    End Function
    Private Class AnonymousInnerClassEnumeration
        Implements System.Collections.IEnumerator
        Private _ptr, _curr As DataPipe
        Public Sub New()
            _ptr = DataPipe._first
        End Sub
        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            ' Becomes False once the pointer has passed the tail, and Current keeps the last
            ' element returned.
            MoveNext = Not _ptr Is Nothing
            If MoveNext Then
                _curr = _ptr
                _ptr = _ptr._next
            End If

        End Function
        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            _curr = Nothing
            _ptr = DataPipe._first
        End Sub

        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property

    End Class 'end of AnonymousInnerClassEnumeration
#End Region

    Public Overrides Function ToString() As String
        Return _id
    End Function

    Public Shared Function Size() As Int32
        Return _upperBound
    End Function

    Public Shared Function FirstItem() As DataPipe
        Return _first
    End Function

    Public Shared Function LastItem() As DataPipe
        Return _last
    End Function

    Public Function Key() As Int32
        Return _key
    End Function

    Public Function PrevItem() As DataPipe
        Return _previous
    End Function  '  Method    

    Public Function NextItem() As DataPipe
        Return _next
    End Function  '  Method

    ' to iterate thru each element, start with first element
    ' print or do whatever, go to next element, etc.
    Public Shared Sub Display()
        Dim ptr As DataPipe = _first

        While Not ptr Is Nothing

            ptr = ptr._next
        End While
    End Sub

    ' print or do whatever, go to next element, etc.
    Public Shared Function ReturnItemListAsString() As String
        Dim ptr As DataPipe = _first
        Dim buf As String = ""
        While Not ptr Is Nothing
            buf = buf & ptr._id.ToString & vbLf
            ptr = ptr._next
        End While
        Return buf
    End Function

    Public Shared Function MatchKey(ByVal parameterValue As Int32) As DataPipe
        Dim ptr As DataPipe
        Try
            ptr = FirstItem()
            ' And evaluates both operands, so an unmatched key walks to Nothing, reading ptr._key
            ' then throws, and the catch returns Nothing.
            While (Not ptr Is Nothing) And (Not ptr._key = parameterValue)
                ptr = ptr._next
            End While
        Catch ex As Exception
            MatchKey = Nothing
            Return MatchKey
        End Try
        MatchKey = ptr
        Return MatchKey
    End Function

    Public Shared Function MatchStr(ByVal parameterValue As String) As DataPipe
        Dim ptr As DataPipe
        Try
            ptr = FirstItem()
            ' The compare is case-sensitive, and a Nothing argument or an unmatched name both
            ' throw inside the loop and return Nothing through the catch.
            While (Not ptr Is Nothing) And Not parameterValue.Equals(ptr.ToString)
                ptr = ptr._next
            End While
        Catch ex As Exception
            MatchStr = Nothing
            Return MatchStr
        End Try
        MatchStr = ptr
        Return MatchStr
    End Function

#Region "    Enhancements - Enhancement have been made as follows  "

    Public Shared Function Test() As Boolean
    End Function

#End Region
End Class
