''' <summary>
''' Orders labels left to right by LabelRefX, e.g. for ArrayList.Sort.
''' </summary>
Public Class LabelPositionComparer
    Implements System.Collections.IComparer

#Region "     Private Methods     "

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As LabelPositionComparer

        Return New LabelPositionComparer

    End Function

    '--- Returns 1 if firstLabel is to the right of secondLabel
    '--- Returns -1 if firstLabel is to the left of secondLabel
    '--- Returns 0 if firstLabel is in the same position as secondLabel
    Public Overloads Function Compare(ByVal firstLabel As Object, ByVal secondLabel As Object) As Integer Implements System.Collections.IComparer.Compare

        ' Nothing is not an ILabel, so a Nothing argument also throws here.
        If Not (TypeOf firstLabel Is ILabel) Then
            Throw New ArgumentException("Compare parameter must be of type 'ILabel'")
        End If

        If Not (TypeOf secondLabel Is ILabel) Then
            Throw New ArgumentException("Compare parameter must be of type 'ILabel'")
        End If

        Dim label1 As ILabel = firstLabel
        Dim label2 As ILabel = secondLabel

        ' Only the left edge counts. Labels at the same X compare equal whatever their length, and
        ' ArrayList.Sort may leave such labels in any order.
        Return label1.LabelRefX.CompareTo(label2.LabelRefX)

    End Function

#End Region

End Class
