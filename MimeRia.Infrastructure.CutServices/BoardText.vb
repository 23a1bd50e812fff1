' Builds a text label whose length is measured from its characters, either by summing
' per-character widths or by multiplying a fixed font width by the character count, as the
' UseVariableWidthFont config chooses. Text longer than the configured maximum line length is
' split into breaks, and each break adds the configured padding to the length. The font name,
' output name and cell size are stored for output and for cloning.
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library

Public Class BoardText
    Inherits LabelBase

    Private configFacade As ConfigValueFacade

#Region "     Private Methods     "

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As BoardText

        Return New BoardText

    End Function

    Public Overloads Overrides Sub Build(ByVal thisLabelText As String, ByVal labelFont As SawFontTypes, ByVal textDirection As TextDirections, ByVal labelType As LabelTypes)

        ' Both values are read from config on every Build, and a non-numeric value makes CType
        ' throw.
        Dim maxLength As Integer = CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.LabelMaxLength.Name).Value, Integer)
        Dim padding As Double = CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.LabelPadding.Name).Value, Double)

        Dim localSawText As ISawFont = SawFontFactory.GetInstance.GetSawFont(labelFont, textDirection)

        MyBase.pLabelValue = thisLabelText
        MyBase.pLabelHeight = localSawText.FontHeight
        If CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.UseVariableWidthFont.Name).Value, Boolean) Then
            MyBase.pLabelLength = GetVariableLabelLength(localSawText, thisLabelText)
        Else
            ' Fixed-width example: a FontWidth of 2.5 and 8 characters give a length of 20, and
            ' empty text gives 0.
            MyBase.pLabelLength = localSawText.FontWidth * MyBase.pLabelValue.Length
        End If
        MyBase.pLabelType = labelType
        MyBase.pLabelFont = localSawText.FontName
        MyBase.pLabelFontOutputName = localSawText.OutputName
        MyBase.pLabelFontWidth = localSawText.FontWidth
        MyBase.pLabelFontHeight = localSawText.FontHeight

        MyBase.pLabelBreaks = 0
        ' Example: maxLength 10 and 25 characters give Floor((25 - 1) / 10) = 2 breaks, and the length grows
        ' by 2 × padding. Text of exactly maxLength characters gets no break.
        If MyBase.pLabelValue.Length > maxLength Then
            MyBase.pLabelBreaks = CInt(Math.Floor((MyBase.pLabelValue.Length - 1) / maxLength))
            MyBase.pLabelLength = MyBase.pLabelLength + (MyBase.pLabelBreaks * padding)
        End If

    End Sub

    ''' <summary>
    ''' Adds up the width the font reports for each character in the label's stored TextDirection,
    ''' so empty text gives 0.
    ''' </summary>
    Private Function GetVariableLabelLength(ByRef thisSawFont As ISawFont, ByVal text As String) As Double
        Dim letters As Char() = text.ToCharArray
        Dim retLength As Double
        Dim letter As Char
        For Each letter In letters
            retLength += thisSawFont.GetVariableCharWidth(CStr(letter), MyBase.pTextDirection)
        Next
        Return retLength
    End Function

#End Region

End Class
