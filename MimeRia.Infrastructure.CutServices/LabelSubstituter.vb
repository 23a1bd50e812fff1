' Replaces a label's text by rebuilding the label in place with the same font, direction and type,
' then returns it.
Imports MimeRia.Infrastructure.Interface

Public Class LabelSubstituter
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As LabelSubstituter
        GetInstance = New LabelSubstituter()
    End Function

    Public Function Truncate(ByRef label As ILabel, ByVal numberCharsToTruncate As Integer) As ILabel
        ' Keeps the first length minus n characters, so "ABCDE" with 2 becomes "ABC"; an n above
        ' the length makes Substring throw.
        Truncate = Substitute(label, label.LabelValue.Substring(0, Len(label.LabelValue) - numberCharsToTruncate))
    End Function

    Public Function Substitute(ByRef label As ILabel, ByVal text As String) As ILabel
        label.Build(text, SawFontTypes.MatchStr(label.LabelFont), label.TextDirection, label.LabelType)
        Substitute = label
    End Function
End Class
