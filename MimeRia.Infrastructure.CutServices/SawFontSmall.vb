' Supplies the metrics for the font named "Small" from Small configuration entries, converting
' each numeric value with CDbl. Height and width read the vertical entries when the orientation is
' VerticalLeft or VerticalRight and the horizontal entries otherwise; spacing and mark width
' ignore orientation. The output name is also configured, and SawFontBase prefixes it to the keys
' for per-character widths.
#Region " IMPORTS "

Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library

#End Region

Public Class SawFontSmall
    Inherits SawFontBase

#Region " CONSTRUCTOR "

    Private Sub New()
        pFontname = "Small"
    End Sub

#End Region

#Region "Shared Methods"
    ''' <summary>
    ''' SawFontFactory finds this method by reflection, so it must stay public and shared.
    ''' </summary>
    Public Shared Function GetInstance() As SawFontSmall
        ' Factory Method for creating a new instance
        Return New SawFontSmall()
    End Function
#End Region

#Region " OVERRIDDEN METHODS "

#End Region

#Region "IMPLIMENTATION"
    Protected Overrides Sub SetFontHeight(ByVal orientation As TextDirections)
        ' Either vertical direction selects the vertical entry; any other orientation reads the
        ' horizontal one.
        If orientation Is TextDirections.VerticalLeft Or orientation Is TextDirections.VerticalRight Then
            pFontHeight = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmallVerticalHeight.Name).Value)
        Else
            pFontHeight = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmallHorizontalHeight.Name).Value)
        End If
    End Sub

    Protected Overrides Sub SetFontSpacing(ByVal orientation As TextDirections)
        'ignore orientation
        pFontSpacing = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmallSpacing.Name).Value)
    End Sub

    Protected Overrides Sub SetFontWidth(ByVal orientation As TextDirections)
        If orientation Is TextDirections.VerticalLeft Or orientation Is TextDirections.VerticalRight Then
            pFontWidth = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmallVerticalWidth.Name).Value)
        Else
            pFontWidth = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmallHorizontalWidth.Name).Value)
        End If
    End Sub

    Protected Overrides Sub SetMarkWidth()
        pMarkFontWidth = CDbl(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmallMarkWidth.Name).Value)
    End Sub

    Protected Overrides Sub SetOutputName()
        ' Kept as text; GetCharWidth joins it with "Width" and a width-type name to form its
        ' lookup key.
        pOutputName = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmallOutputName.Name).Value
    End Sub
#End Region

End Class
