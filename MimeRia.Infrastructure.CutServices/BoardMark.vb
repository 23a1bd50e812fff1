' Builds a saw mark label. The font that SawFontFactory returns for the given type and direction
' supplies its height, width, font name and output name. The text and label type are stored as
' given.
Imports MimeRia.Infrastructure.Interface.Constants

Public Class BoardMark
    Inherits LabelBase

#Region "     Private Methods     "

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As BoardMark

        Return New BoardMark

    End Function

    Public Overloads Overrides Sub Build(ByVal thisLabelText As String, ByVal labelFont As SawFontTypes, ByVal textDirection As TextDirections, ByVal labelType As LabelTypes)

        Dim localSawMark As ISawFont = SawFontFactory.GetInstance.GetSawFont(labelFont, textDirection)

        MyBase.pLabelValue = thisLabelText
        MyBase.pLabelHeight = localSawMark.FontHeight
        ' The length is the font's mark width, so it does not grow with the text.
        MyBase.pLabelLength = localSawMark.MarkFontWidth
        MyBase.pLabelFont = localSawMark.FontName
        MyBase.pLabelFontOutputName = localSawMark.OutputName
        MyBase.pLabelType = labelType

    End Sub

#End Region

End Class
