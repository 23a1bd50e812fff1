#Region " IMPORTS "

Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

#End Region

''' <summary>
''' A single-size font. Every orientation gets the same width, spacing and height, all taken
''' from the Alpine settings.
''' </summary>
Public Class SawFontAlpine
    Inherits SawFontBase

#Region " CONSTRUCTOR "

    Private Sub New()
        pFontName = "Alpine"
    End Sub

#End Region

#Region "Shared Methods"
    Public Shared Function GetInstance() As SawFontAlpine
        ' Factory Method for creating a new instance
        Return New SawFontAlpine()
    End Function
#End Region

#Region " OVERRIDDEN METHODS "

    ''' <summary>
    ''' Every character and every orientation gets FontWidth, so the per-character lookup in
    ''' SawFontBase is never used for this font.
    ''' </summary>
    Public Overrides Function GetVariableCharWidth(ByVal thisChar As String, _
        ByVal orientation As TextDirections) As Double

        'HACK: use to be returned the CheckMark width given the ability to shift the 
        'checkmark to the left. Returning base font width since we no longer shift
        'the checkMark.
        Return FontWidth

    End Function

#End Region

#Region " IMPLIMENTATION "

    ''' <summary>
    ''' Height is always zero for this font, whatever the orientation.
    ''' </summary>
    Protected Overrides Sub SetFontHeight(ByVal orientation As TextDirections)
        'ignore orientation
        pFontHeight = 0.0#
    End Sub
    ''' <summary>
    ''' These Alpine settings are looked up by Description, while the other fonts look theirs up
    ''' by Name. CDbl throws if the stored value is not numeric.
    ''' </summary>
    Protected Overrides Sub SetFontSpacing(ByVal orientation As TextDirections)
        'ignore orientation
        pFontSpacing = CDbl(ConfigValueFacade.GetInstance().GetConfigValue( _
                                           Constants.Configs.AlpineLabelCharSpacing.Description).Value)
    End Sub
    Protected Overrides Sub SetFontWidth(ByVal orientation As TextDirections)
        'ignore orientation
        pFontWidth = CDbl(ConfigValueFacade.GetInstance().GetConfigValue( _
                                           Constants.Configs.AlpineLabelCharWidth.Description).Value)
    End Sub
    ''' <summary>
    ''' The mark width reuses the character-width setting, so both always hold the same value.
    ''' </summary>
    Protected Overrides Sub SetMarkWidth()
        pMarkFontWidth = CDbl(ConfigValueFacade.GetInstance().GetConfigValue( _
                                          Constants.Configs.AlpineLabelCharWidth.Description).Value)
    End Sub
    ''' <summary>
    ''' The output name is fixed here rather than read from config.
    ''' </summary>
    Protected Overrides Sub SetOutputName()
        pOutputName = "Alpine"
    End Sub


#End Region


End Class
