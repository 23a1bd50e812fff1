''' <summary>
''' Wraps a string and orders it by the integer that follows its first "#". OptSummaryTable uses it
''' for the cuttingscenario column.
''' </summary>
Public Class StringComparable
    Implements IComparable

    Private _content As String

    Private Sub New(ByVal content As String)
        _content = content
    End Sub

    Public Shared Function GetInstance(ByVal content As String) As StringComparable
        Return New StringComparable(content)
    End Function

    Public Function CompareTo(ByVal x As Object) As Integer Implements IComparable.CompareTo
        Dim str1 As Integer
        Dim str2 As Integer

        Dim ret As Integer = -1
        ' For "Scenario #10" the text after "#" is "10", giving 10, so "Scenario #9" sorts first.
        ' With no "#", IndexOf returns -1 and the whole string is converted. Non-numeric text
        ' makes CInt throw InvalidCastException.
        str1 = CInt(Me._content.Substring(Me._content.IndexOf("#") + 1))
        ' An argument that is not a StringComparable throws InvalidCastException, and Nothing
        ' throws NullReferenceException.
        str2 = CInt(CType(x, StringComparable)._content.Substring(CType(x, StringComparable)._content.IndexOf("#") + 1))
        If str1 < str2 Then
            ret = -1
        ElseIf str1 > str2 Then
            ret = 1
        Else
            ret = 0
        End If

        Return ret
    End Function

    Public Overrides Function ToString() As String
        Return Me._content
    End Function
End Class
