Imports System.Text
Imports System.Collections

''' <summary>
''' Enumeration of built-in product lines. Each ID must match a Product subclass that
''' UserDefinedInvItemFactory builds by reflection; each description is searched for in SKUs by
''' UnlimitedProxy.ConvertProduct in declaration order, so earlier entries win. Keys run from 0 for
''' Joist to 5 for Unknown, and Size is 6.
''' </summary>
Public Class UserDefinedInvItemType

    Public Shared UserDefinedInvItemTypeJoist As New UserDefinedInvItemType("UserDefinedInvItemTypeJoist", "TJI")
    Public Shared UserDefinedInvItemTypeRim As New UserDefinedInvItemType("UserDefinedInvItemTypeRim", "Rim")
    Public Shared UserDefinedInvItemTypeMicrollam As New UserDefinedInvItemType("UserDefinedInvItemTypeMicrollam", "Microllam")
    Public Shared UserDefinedInvItemTypeParallam As New UserDefinedInvItemType("UserDefinedInvItemTypeParallam", "Parallam")
    Public Shared UserDefinedInvItemTypeTimberStrand As New UserDefinedInvItemType("UserDefinedInvItemTypeTimberStrand", "TimberStrand")
    Public Shared UserDefinedInvItemTypeUnknown As New UserDefinedInvItemType("UserDefinedInvItemTypeUnknown", "Unknown")

#Region "Member Fields"
    Private _id As String
    Private _key As Integer
    Private _description As String
    Private _previous As UserDefinedInvItemType
    Private _next As UserDefinedInvItemType

    ''' <summary>
    ''' Shared initializers run in textual order after the instances above are built; adding an
    ''' initializer here would wipe the list already built.
    ''' </summary>
    Private Shared _upperBound As Integer
    Private Shared _first As UserDefinedInvItemType
    Private Shared _last As UserDefinedInvItemType
#End Region

#Region "Constructor(s)"

    Public Sub New(ByVal paramID As String)
        ' Uses the ID as the description too.
        Me.New(paramID, paramID)
    End Sub

    Public Sub New(ByVal paramID As String, ByVal description As String)
        ' Copy constructor, assigns enumeration value ID
        _id = New StringBuilder(paramID).ToString
        _description = description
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
        Private _ptr As UserDefinedInvItemType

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
            _ptr = _first
            _curr = Nothing
        End Sub

        Private _curr As UserDefinedInvItemType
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

    ' The number of instances of UserDefinedInvItemType, upperbound used when array is needed
    Public Shared Function Size() As Integer

        Return _upperBound
    End Function

    ' First element used when cycling items externally
    Public Shared Function FirstItem() As UserDefinedInvItemType
        Return _first
    End Function

    ' Last element users when cycling items externally
    Public Shared Function LastItem() As UserDefinedInvItemType
        Return _last
    End Function

#End Region

#Region "Public Method"

    Public Function Key() As Integer
        Return _key
    End Function

    Public Function Description() As String
        Return _description
    End Function
    Public Function PrevItem() As UserDefinedInvItemType
        Return _previous
    End Function

    Public Function NextItem() As UserDefinedInvItemType
        Return _next
    End Function

#End Region

#End Region

    Public Shared Sub Display()
        ' Used to test the linked list internally

        Dim it As UserDefinedInvItemType = _first
        While Not it Is Nothing
            it = it._next
        End While
    End Sub

    ' return all items, one per line.
    Public Shared Function ReturnItemListAsString() As String
        Dim it As UserDefinedInvItemType = _first
        Dim s As String = ""
        While Not it Is Nothing
            ' Each ID ends with vbLf, giving six lines for the shown instances, with a trailing
            ' line feed.
            s = s & it._id.ToString & vbLf
            it = it._next
        End While
        Return s
    End Function

    Public Shared Function MatchKey(ByVal parameterValue As Integer) As UserDefinedInvItemType
        Dim i As UserDefinedInvItemType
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

    Public Shared Function MatchStr(ByVal parameterValue As String) As UserDefinedInvItemType
        Dim i As UserDefinedInvItemType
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

    Public Shared Function MatchDesc(ByVal parameterValue As String) As UserDefinedInvItemType
        Dim i As UserDefinedInvItemType
        Try
            i = FirstItem()
            ' Matches Description, not the ID, so "TJI" finds the Joist entry. AndAlso stops at
            ' the end without throwing; a Nothing argument still throws and returns Nothing.
            Do While i IsNot Nothing AndAlso Not parameterValue.Equals(i.Description)
                i = i._next
            Loop
        Catch ex As Exception
            Return Nothing
        Finally
        End Try
        Return i
    End Function
    Public Shared Function Test() As Boolean    ' test all Shared methods
        Dim i As UserDefinedInvItemType = Nothing
        Display()       ' walk the linked list
        Dim testStr As String
        Try     ' must return a value
            i = UserDefinedInvItemType.MatchKey(1)
            testStr = i.ToString
        Catch ex As Exception
            testStr = "could not MatchKey"
        Finally
        End Try

        Try
            i = UserDefinedInvItemType.MatchStr("UserDefinedInvItemTypeJoist")
            testStr = i.ToString
        Catch ex As Exception
            testStr = "could not MatchStr"
        Finally
        End Try

        Try
            i = UserDefinedInvItemType.MatchDesc("TJI")
            testStr = i.ToString
        Catch ex As Exception
            testStr = "could not MatchDesc"
        Finally
        End Try

        ' list all via Elements enumerator
        Dim it As IEnumerator = Elements()
        While it.MoveNext()
            Dim n As UserDefinedInvItemType = CType(it.Current, UserDefinedInvItemType)
        End While

        Return True
    End Function

End Class
