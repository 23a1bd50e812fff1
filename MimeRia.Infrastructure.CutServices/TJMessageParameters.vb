' An ordered, index-based list of TJMessageParameter items backed by an ArrayList, which TJMessage
' uses as its Parameters collection.
Option Strict On

<Serializable()> _
Public Class TJMessageParameters
    Private _messageParameters As ArrayList

    Public Sub New()
        _messageParameters = New ArrayList
    End Sub
    Public Sub Clear()
        _messageParameters.Clear()
    End Sub
    Public Sub Remove(ByVal parameterIndex As Integer)
        ' An out-of-range index, for example 3 on a two-item list, is ignored silently instead of
        ' raising an error.
        If parameterIndex >= 0 AndAlso parameterIndex < _messageParameters.Count Then
            _messageParameters.RemoveAt(parameterIndex)
        End If
    End Sub
    Public Function Count() As Integer
        Return _messageParameters.Count
    End Function
    Public Sub Add(ByVal parameterObject As TJMessageParameter)
        _messageParameters.Add(parameterObject)
    End Sub
    Default Public Property Item(ByVal parameterIndex As Integer) As TJMessageParameter
        Get
            ' The cast holds because Add and the setter accept only TJMessageParameter; an invalid
            ' index makes ArrayList throw ArgumentOutOfRangeException.
            Return CType(_messageParameters(parameterIndex), TJMessageParameter)
        End Get
        Set(ByVal Value As TJMessageParameter)
            _messageParameters(parameterIndex) = Value
        End Set
    End Property

End Class
