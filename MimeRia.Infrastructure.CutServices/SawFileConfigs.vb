' Returns the saw kerf configuration for the saw type named by the TargetSawType setting.
' GetCurrentSawKerf reads that setting through ConfigValueFacade and compares its value with the
' Hundegger and Alpine SawTypes names. It then fetches the matching kerf setting, and any other
' saw type yields Nothing.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.BusinessEntities
Imports MimeRia.Infrastructure.Interface.Constants

Public Class SawFileConfigs


#Region "Constructor"

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Each call returns a new instance with no state of its own.
    ''' </summary>
    Public Shared Function GetInstance() As SawFileConfigs

        Return New SawFileConfigs

    End Function

#End Region

#Region "Public Functions"

    <CLSCompliant(False)> _
    Public Function GetCurrentSawKerf() As ConfigValue

        Dim currentSawType As ConfigValue = _
            ConfigValueFacade.GetInstance.GetConfigValue(Configs.TargetSawType.Name)

        If currentSawType.Value.Equals(SawTypes.Hundegger.ToString()) Then
            Return ConfigValueFacade.GetInstance.GetConfigValue(Configs.HundeggerSawKerf.Name)
        ElseIf currentSawType.Value.Equals(SawTypes.Alpine.ToString) Then
            Return ConfigValueFacade.GetInstance.GetConfigValue(Configs.AlpineSawKerf.Name)
        End If

        Return Nothing

    End Function

#End Region

End Class
