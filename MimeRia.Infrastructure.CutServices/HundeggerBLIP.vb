' Hundegger label placement keeps BLIPBase's per-part flow and overrides only the marking hook, so
' marking labelers take their settings from Hundegger configuration before each part.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.Constants

    ''' <summary>
    ''' Handles all Hundegger-specific BLIP processes.
    ''' </summary>
    ''' <remarks></remarks>
Public Class HundeggerBLIP : Inherits BLIPBase

    ''' <summary>
    ''' Private constructor
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As HundeggerBLIP
        Return New HundeggerBLIP()
    End Function

    Protected Overrides Sub DoMarkingInit(ByRef labeler As IBoardLabeler)
        ' The marking-pencil setting decides whether collisions are ignored.
        labeler.IgnoreCollisions = ConfigValueFacade.GetInstance.GetConfigValue(Configs.HundeggerLAMUseMarkingPencil.Description).Value
        labeler.TextDirection = ConfigValueFacade.GetInstance.GetConfigValue(Configs.HundeggerLAMMarkDirection.Description).Value
    End Sub

End Class
