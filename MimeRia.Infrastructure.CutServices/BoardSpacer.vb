' Builds spacer labels that take up room but carry no text, sized either from a saw font's cell or
' from an explicit height and width. Both overloads set the type to BoardSpacer, whatever
' labelType is passed.
Imports MimeRia.Infrastructure.Interface.Constants

Public Class BoardSpacer
    Inherits LabelBase

#Region "     Private Methods     "

    Private Sub New()

        MyBase.New()

    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As BoardSpacer

        Return New BoardSpacer

    End Function

    Public Overloads Overrides Sub Build(ByVal thisLabelText As String, ByVal labelFont As SawFontTypes, ByVal textDirection As TextDirections, ByVal labelType As LabelTypes)

        ' The text argument is ignored, and the font is looked up twice: once for the height and
        ' once for the width.
        MyBase.pLabelHeight = SawFontFactory.GetInstance.GetSawFont(labelFont, textDirection).FontHeight
        MyBase.pLabelLength = SawFontFactory.GetInstance.GetSawFont(labelFont, textDirection).FontWidth
        MyBase.pLabelType = LabelTypes.BoardSpacer

    End Sub

    ''' <summary>
    ''' Explicit-size overload, used by LabelRegion for guard bands with height 0.
    ''' </summary>
    Public Overloads Sub Build(ByVal thisLabelText As String, ByVal height As Double, ByVal width As Double, ByVal labelType As LabelTypes)

        MyBase.pLabelHeight = height
        MyBase.pLabelLength = width
        MyBase.pLabelType = LabelTypes.BoardSpacer

    End Sub

#End Region

End Class
