' Holds an XmlNode with a length and a quantity; NodeLenComparer sorts these objects by length.
Imports Microsoft.VisualBasic
Imports System.Xml

Public Class NodeLen
    Public node As XmlNode
    Public length As Double
    Public quantity As Integer

    Private Sub New()
        ' Do Nothing
    End Sub

    Public Shared Function GetInstance() As NodeLen
        Return New NodeLen
    End Function

End Class
