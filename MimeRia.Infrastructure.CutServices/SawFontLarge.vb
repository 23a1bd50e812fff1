' Supplies the metrics for the font named "Large", each read from a Large configuration entry and
' converted with CDbl. Height and width pick the vertical entries for VerticalLeft or
' VerticalRight and the horizontal entries for every other orientation, while spacing and mark
' width have one entry each. The configured output name feeds the keys SawFontBase builds for
' per-character widths.
#Region " IMPORTS "

Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

#End Region

Public Class SawFontLarge
    Inherits SawFontBase

#Region " CONSTRUCTOR "

    Private Sub New()
        pFontname = "Large"
    End Sub

#End Region

#Region "Shared Methods"
    ''' <summary>
    ''' Must remain public and shared, because SawFontFactory locates it by reflection.
    ''' </summary>
    Public Shared Function GetInstance() As SawFontLarge
        ' Factory Method for creating a new instance
        Return New SawFontLarge()
    End Function
#End Region

#Region " OVERRIDDEN METHODS "

#End Region

#Region "IMPLIMENTATION"
    Protected Overrides Sub SetFontHeight(ByVal orientation As TextDirections)
        ' Both comparisons are evaluated; either vertical direction selects the vertical entry.
        If orientation Is TextDirections.VerticalLeft Or orientation Is TextDirections.VerticalRight Then
            pFontHeight = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LargeVerticalHeight.Name).Value)
        Else
            pFontHeight = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LargeHorizontalHeight.Name).Value)
        End If
    End Sub
    Protected Overrides Sub SetFontSpacing(ByVal orientation As TextDirections)
        'ignore orientation
        pFontSpacing = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LargeSpacing.Name).Value)
    End Sub
    Protected Overrides Sub SetFontWidth(ByVal orientation As TextDirections)
        If orientation Is TextDirections.VerticalLeft Or orientation Is TextDirections.VerticalRight Then
            pFontWidth = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LargeVerticalWidth.Name).Value)
        Else
            pFontWidth = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LargeHorizontalWidth.Name).Value)
        End If
    End Sub
    Protected Overrides Sub SetMarkWidth()
        pMarkFontWidth = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LargeMarkWidth.Name).Value)
    End Sub
    Protected Overrides Sub SetOutputName()
        ' Stored as text and used as the prefix of the width keys read by GetCharWidth.
        pOutputName = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LargeOutputName.Name).Value
    End Sub
#End Region

End Class
