Imports System.Xml

Public Class OutfeedOptimizationXmlNode
    Public node As XmlNode
    Public jobID As String
    Public productID As String
    Public optimization As String
    Public decimalLength As Double
    Public panelID As String
    Public sortOrder As String
    Public unitSize As Integer

    Private Sub New()
        ' private
    End Sub

    Public Shared Function GetInstance() As OutfeedOptimizationXmlNode
        Return New OutfeedOptimizationXmlNode
    End Function

    ''' <summary>
    ''' A null character, which XML text cannot contain, separates the ids, so job "12" with product
    ''' "3" and job "1" with product "23" give different keys.
    ''' </summary>
    Public Function JobProductKey() As String
        Return jobID + Microsoft.VisualBasic.ControlChars.NullChar + productID
    End Function

    ''' <summary>
    ''' CStr formats decimalLength using the current culture.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return jobID + " | " + productID + " | " + CStr(unitSize) + " | " + CStr(decimalLength)
    End Function
End Class
