Option Strict Off
Imports System.Collections
Imports System.Text
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
''' <summary>
''' Idtype enumerator
''' </summary>
Public NotInheritable Class IDType
    'Fields
    Private _id As String
    Private _key As Integer
    Private _previous As IDType
    Private _next As IDType
    Private Shared _upperBound As Integer
    Private Shared _first As IDType
    Private Shared _last As IDType

    ''' <summary>
    ''' Shared initializers run in declaration order, so these get keys 0, 1 and 2. Any later New
    ''' IDType is appended to the same shared list.
    ''' </summary>
    Public Shared TJProductType As New IDType("TJProduct")
    Public Shared NonTJProductType As New IDType("NonTJProduct")
    Public Shared NonExistProduct As New IDType("NonExist")

    'Constructors
    ''' <summary>
    ''' options constructor
    ''' </summary>
    ''' <param name="paramID"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal paramID As String)
        _id = New StringBuilder(paramID).ToString
        ' The key is the number of items created before this one, so keys are 0-based and unique.
        _key = _upperBound
        _upperBound += 1
        If _first Is Nothing Then
            _first = Me
        End If
        If Not _last Is Nothing Then
            _previous = _last
            _last._next = Me
        End If
        ' Each new item becomes the tail of the shared linked list that FirstItem, LastItem and
        ' the enumerator walk.
        _last = Me
    End Sub
    ''' <summary>
    ''' Nested enum class
    ''' </summary>
    ''' <remarks></remarks>
    Private Class AnonymousInnerClassEnumeration
        Implements IEnumerator
        ''' <summary>
        ''' The walk starts at whatever item is first when the enumerator is created.
        ''' </summary>
        Private _ptr As IDType = _first
        Private _curr As IDType
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Dim moveOK As Boolean = Not _ptr Is Nothing
            If moveOK Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
            Return moveOK
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _curr = Nothing
            _ptr = _first
        End Sub
        Public ReadOnly Property Current() As Object Implements IEnumerator.Current
            Get
                ' Returns Nothing before the first successful MoveNext.
                Return _curr
            End Get
        End Property
    End Class

    ''' <summary>
    '''  Elements Enumerates all the items in the item list.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Elements() As IEnumerator
        Return New AnonymousInnerClassEnumeration
    End Function

    ''' <summary>
    ''' to string
    ''' </summary>
    ''' <returns>string item id as string</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Return _id
    End Function
    ''' <summary>
    ''' items count
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Size() As Integer
        ' Equals the count of all IDType instances ever constructed.
        Return _upperBound
    End Function
    ''' <summary>
    ''' first item
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FirstItem() As IDType
        Return _first
    End Function
    ''' <summary>
    ''' last item getter
    ''' </summary>
    ''' <returns>last item</returns>
    ''' <remarks></remarks>
    Public Shared Function LastItem() As IDType
        Return _last
    End Function
    Public Function Key() As Integer
        Return _key
    End Function
    ''' <summary>
    ''' Return previous.
    ''' </summary>
    ''' <returns>previous item</returns>
    ''' <remarks></remarks>
    Public Function PrevItem() As IDType
        Return _previous
    End Function
    ''' <summary>
    ''' Return next item.
    ''' </summary>
    ''' <returns>next item</returns>
    ''' <remarks></remarks>
    Public Function NextItem() As IDType
        Return _next
    End Function

    ''' <summary>
    ''' Walk the item list
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub Display()
        Dim li As IDType = _first
        While Not li Is Nothing
            li = li._next
        End While
    End Sub

    ''' <summary>
    ''' Display the item list as a string
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReturnItemListAsString() As String
        Dim li As IDType = _first
        Dim itemList As String = ""
        While Not li Is Nothing
            ' Each id is followed by a line feed, including the last one.
            itemList &= li._id.ToString & ControlChars.Lf
            li = li._next
        End While
        Return itemList
    End Function

    ''' <summary>
    ''' Return item that matches parameterValue.
    ''' </summary>
    ''' <param name="parameterValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MatchKey(ByVal parameterValue As Integer) As IDType
        Try
            Dim li As IDType = FirstItem()
            ' And evaluates both sides, so past the list end li._key throws
            ' NullReferenceException; the Catch turns that into Nothing, the not-found result.
            While Not li Is Nothing And li._key <> parameterValue
                li = li._next
            End While
            Return li
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Match string id type
    ''' </summary>
    ''' <param name="parameterValue">id</param>
    ''' <returns>matched item</returns>
    ''' <remarks></remarks>
    Public Shared Function MatchStr(ByVal parameterValue As String) As IDType
        Try
            Dim li As IDType = FirstItem()
            ' Same pattern as MatchKey: a missing id, or a Nothing parameterValue, ends in the
            ' Catch and returns Nothing. The comparison is case-sensitive.
            While Not li Is Nothing And Not parameterValue.Equals(li.ToString)
                li = li._next
            End While
            Return li
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
