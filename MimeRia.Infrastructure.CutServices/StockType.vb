Imports System.Text
Imports System.Collections

''' <summary>
''' Enumeration class: each instance links itself to the end of a shared doubly linked list and
''' takes the next key, so UnlimitedProxy is key 0 and Inventory key 1. IDs must match the class
''' names StockCollection builds by reflection. The constructor is public, so any new instance joins
''' Elements and raises Size.
''' </summary>
Public NotInheritable Class StockType

#Region "Static Member(s)"

    Public Shared UnlimitedProxy As New StockType("UnlimitedProxy")
    Public Shared Inventory As New StockType("Inventory")

#End Region

#Region "Member Fields"
    Private _id As String
    Private _key As Integer
    Private _previous As StockType
    Private _next As StockType

    ''' <summary>
    ''' Shared initializers run in textual order after the instances above are built; giving these
    ''' fields an initializer would reset the list built so far.
    ''' </summary>
    Private Shared _upperBound As Integer
    Private Shared _first As StockType
    Private Shared _last As StockType
#End Region

#Region "Constructor(s)"
    Public Sub New(ByVal paramID As String)
        ' Copy constructor, assigns enumeration value ID
        _id = New StringBuilder(paramID).ToString
        _key = _upperBound ' Assign the enumeration key number
        _upperBound += 1 ' increment enumeration key number

        If _first Is Nothing Then _first = Me
        If Not _last Is Nothing Then
            _previous = _last
            _last._next = Me
        End If
        _last = Me
    End Sub
#End Region

#Region "Methods"
#Region "Public Method"

    ' Enumerator, Core of this implementation
    Public Shared Function Elements() As IEnumerator
        Return New AnonymousInnerClassEnumeration()
    End Function

    ' This is an anonymous inner class.   It enables us to keep all the enumeration 
    ' logic in the same class as the Enumeration itself.  This anonymous inner class
    ' actually derives from an interface.   Anonymous inner classes don't have a resource
    ' file.   Anonymous inner classes really amount to nothing more than syntactic sugar
    ' for concise codes.   Anonymous inner class help us limit code bloat.
    Private Class AnonymousInnerClassEnumeration : Implements IEnumerator
        Private _ptr As StockType

        Public Sub New()
            ' Initialize internal pointer
            _ptr = _first
        End Sub

        Public Overloads Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Dim rtnVal As Boolean
            ' Walks from _first in construction order; Current is Nothing until the first
            ' MoveNext.
            rtnVal = Not (_ptr Is Nothing)
            If rtnVal Then
                _curr = _ptr
                _ptr = _ptr._next
            End If
            Return rtnVal
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            _curr = Nothing
            _ptr = _first
        End Sub

        Private _curr As StockType
        Public ReadOnly Property Current() As Object Implements IEnumerator.Current
            Get
                Return _curr
            End Get
        End Property
    End Class

    ' Return the ID of this instance
    Public Overrides Function ToString() As String
        Return _id
    End Function

    ' The number of instances of StockType, upperbound used when array is needed
    Public Shared Function Size() As Integer

        Return _upperBound
    End Function

    ' First element used when cycling items externally
    Public Shared Function FirstItem() As StockType
        Return _first
    End Function

    ' Last element users when cycling items externally
    Public Shared Function LastItem() As StockType
        Return _last
    End Function

    Public Function Key() As Integer
        Return _key
    End Function
    Public Function PrevItem() As StockType
        Return _previous
    End Function

    Public Function NextItem() As StockType
        Return _next
    End Function

#End Region

    Public Shared Sub Display()
        ' Used to test the linked list internally

        Dim it As StockType = _first
        While Not it Is Nothing
            it = it._next
        End While
    End Sub

#End Region

    ' return all items, one per line.
    Public Shared Function ReturnItemListAsString() As String
        Dim it As StockType = _first
        Dim s As String = ""
        While Not it Is Nothing
            ' Each ID ends with vbLf, so the shown instances give "UnlimitedProxy" & vbLf &
            ' "Inventory" & vbLf.
            s = s & it._id.ToString & vbLf
            it = it._next
        End While
        Return s
    End Function

    Public Shared Function MatchKey(ByVal parameterValue As Integer) As StockType
        Dim i As StockType
        Try
            i = FirstItem()
            ' And evaluates both sides, so passing the end reads _key on Nothing; the Catch turns
            ' that into Nothing for an unmatched key.
            Do While Not i Is Nothing And i._key <> parameterValue
                i = i._next
            Loop
        Catch ex As Exception
            Return Nothing
        Finally
        End Try
        Return i
    End Function

    Public Shared Function MatchStr(ByVal parameterValue As String) As StockType
        Dim i As StockType
        Try
            i = FirstItem()
            ' Case-sensitive exact match on the ID; a Nothing argument throws and returns Nothing.
            Do While Not i Is Nothing And Not parameterValue.Equals(i.ToString)
                i = i._next
            Loop
        Catch ex As Exception
            Return Nothing
        Finally
        End Try
        Return i
    End Function

    Public Shared Function Test() As Boolean    ' test all Shared methods
        Dim i As StockType = Nothing
        Display()       ' walk the linked list
        Dim testStr As String
        Try     ' must return a value
            i = StockType.MatchKey(1)
            testStr = i.ToString
        Catch ex As Exception
            testStr = "could not MatchKey"
        Finally
        End Try

        Try
            StockType.MatchStr("UnlimitedProxy").ToString()
            testStr = i.ToString
        Catch ex As Exception
            testStr = "could not MatchStr"
        Finally
        End Try

        ' list all via Elements enumerator
        Dim it As IEnumerator = Elements()
        While it.MoveNext()
            Dim n As StockType = CType(it.Current, StockType)
        End While

        Return True
    End Function

End Class
