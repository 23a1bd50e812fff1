''' <summary>
''' Font metrics for saw labels: height, width, mark width and spacing, plus a font name and an
''' output name. Build prepares the font for a text orientation, and GetVariableCharWidth returns
''' one character's width for an orientation.
''' </summary>
Public Interface ISawFont
    ReadOnly Property FontHeight() As Double
    ReadOnly Property FontWidth() As Double
    ReadOnly Property MarkFontWidth() As Double
    ReadOnly Property FontSpacing() As Double

    Property FontName() As String
    Property OutputName() As String

    Sub Build(ByVal orientation As TextDirections)
    Function GetVariableCharWidth(ByVal thisChar As String, _
                                    ByVal orientation As TextDirections) As Double

End Interface
