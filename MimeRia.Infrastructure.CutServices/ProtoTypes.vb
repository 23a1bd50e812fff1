''' <summary>
''' Typed enumeration of the prototype kinds ProtoManager creates bases for, built as a doubly
''' linked list in the same way as ProdOrderType. Each instance appends itself and takes the next
''' key, so WorkProcess is 0 and WorkStation is 1. The id returned by ToString is the class name
''' ProtoManager resolves. Elements yields the items in key order, and the Match functions walk the
''' chain from the first item.
''' </summary>
Public NotInheritable Class ProtoTypes
    '   **** TABLE_CODE/PLINKO prototypes ****
    Public Shared WorkProcess As New ProtoTypes("WorkProcess")
    Public Shared WorkStation As New ProtoTypes("WorkStation")


    '    Constructor
Public Sub New(ByVal paramID As String)
    ' The constructor is public, so an instance created elsewhere also joins the chain with the
    ' next key and appears in Elements.
    Me._id = New System.Text.StringBuilder(paramID).ToString()
    Me._key = _upperBound
    _upperBound += 1
    If _first Is Nothing Then _first = Me
    If _last IsNot Nothing Then
        Me._previous = _last
        _last._next = Me
    End If
    _last = Me
End Sub

#Region " ToString "
Public Overrides Function ToString() As String
    Return CStr(Me._id)
End Function
#End Region

#Region " Enumeration "
''' <summary>
''' These shared fields have no initializers, so they already hold 0 and Nothing when the shared
''' WorkProcess and WorkStation fields declared above are constructed.
''' </summary>
Private _id As String
Private _key As Integer
Private _previous As ProtoTypes
Private _next As ProtoTypes
Private Shared _upperBound As Integer
Private Shared _first As ProtoTypes
Private Shared _last As ProtoTypes
''' <summary>
''' Forward-only enumerator over the chain, starting at whatever _first is when it is created.
''' </summary>
Private Class AnonymousInnerClassEnumeration
    Implements System.Collections.IEnumerator

    Private _ptr As ProtoTypes = _first
    Private _curr As ProtoTypes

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

Public Shared Function Elements() As System.Collections.IEnumerator
    Return New AnonymousInnerClassEnumeration()
End Function
#End Region

#Region " Methods "
Public Shared Function Size() As Integer
    Return _upperBound
End Function

Public Shared Function FirstItem() As ProtoTypes
    Return _first
End Function

Public Shared Function LastItem() As ProtoTypes
    Return _last
End Function

Public Function Key() As Integer
    Return _key
End Function

Public Function PrevItem() As ProtoTypes
    Return _previous
End Function

Public Function NextItem() As ProtoTypes
    Return _next
End Function

Public Shared Sub Display()
    Dim ptr As ProtoTypes = _first

    Do Until ptr Is Nothing
        ptr = ptr._next
    Loop

End Sub

''' <summary>
''' For the two items here, returns "WorkProcess", Chr(10), "WorkStation", Chr(10).
''' </summary>
Public Shared Function ReturnItemListAsString() As String
    Dim ptr As ProtoTypes = _first
    Dim s As String = ""

    Do Until ptr Is Nothing
        s += ptr._id.ToString + Chr(10)
        ptr = ptr._next
    Loop

    Return s

End Function

'    ******************** Find by Key, String, etc.********************
Public Shared Function MatchKey(ByVal parameterValue As Integer) As ProtoTypes
    ' As in ProdOrderType, Or evaluates both sides, so a missing key throws on Nothing and the
    ' Catch returns Nothing. MatchKey(1) returns WorkStation.
    Try
        Dim tempEnum As ProtoTypes

        tempEnum = FirstItem()
        Do Until tempEnum Is Nothing Or tempEnum._key = parameterValue
            tempEnum = tempEnum._next
        Loop

        Return tempEnum

    Catch ex As Exception
        Return Nothing
    End Try
End Function

Public Shared Function MatchStr(ByVal parameterValue As String) As ProtoTypes
    ' Same walk by id, compared case-sensitively. MatchStr("WorkProcess") returns the first item;
    ' an unknown id returns Nothing.
    Try
        Dim tempEnum As ProtoTypes

        tempEnum = FirstItem()
        Do Until tempEnum Is Nothing Or parameterValue.Equals(tempEnum.ToString)
            tempEnum = tempEnum._next
        Loop

        Return tempEnum

    Catch ex As Exception
        Return Nothing
    End Try
End Function

''' <summary>
''' Returns True whatever the lookups give. MatchKey(1) yields WorkStation, so map becomes
''' "WorkStation". MatchStr("SponsorType") finds no item and returns Nothing, so its ToString throws
''' and map becomes "could not MatchStr".
''' </summary>
Public Shared Function Test() As Boolean
    Dim z2 As ProtoTypes = Nothing
    Dim map As String
    Dim iter As System.Collections.IEnumerator
    Display()

    Try
        z2 = MatchKey(1)
        map = z2.ToString()
    Catch ex As Exception
        map = "could not MatchKey"
    End Try

    Try
        MatchStr("SponsorType").ToString()
        map = z2.ToString()
    Catch ex As Exception
        map = "could not MatchStr"
    End Try

    iter = ProtoTypes.Elements

    Do While iter.MoveNext()
        Dim nextPT As ProtoTypes = CType(iter.Current, ProtoTypes)
    Loop

    Return True

End Function
#End Region
End Class
