''' <summary>
''' Serializable holder for one record: a length, a quantity and a unit of measure, tied to a source
''' location and a destination location. Instances come only from GetInstance because the
''' constructor is private. Every field keeps its default (0 or Nothing) until it is set.
''' InvXformComparer sorts these records by Length, then SourceLocation, then DestLocation.
''' </summary>
<Serializable()> Public Class InvXform
    Private _myLength As Double
    Private _myQuantity As Integer
    Private _mySourceLocation As String
    Private _myDestLocation As String
    Private _myUOM As String

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As InvXform
        Return New InvXform
    End Function

    Public Property Length() As Double
        Get
            Return _myLength
        End Get
        Set(ByVal Value As Double)
            _myLength = Value
        End Set
    End Property

    Public Property Quantity() As Integer
        Get
            Return _myQuantity
        End Get
        Set(ByVal Value As Integer)
            _myQuantity = Value
        End Set
    End Property

    Public Property SourceLocation() As String
        Get
            Return _mySourceLocation
        End Get
        Set(ByVal Value As String)
            _mySourceLocation = Value
        End Set
    End Property

    Public Property DestLocation() As String
        Get
            Return _myDestLocation
        End Get
        Set(ByVal Value As String)
            _myDestLocation = Value
        End Set
    End Property

    Public Property UOM() As String
        Get
            Return _myUOM
        End Get
        Set(ByVal Value As String)
            _myUOM = Value
        End Set
    End Property

End Class
