''' <summary>
''' Concrete factory for the Weinig family. SawFileAF.GetSawFileAF reaches it by reflection through
''' its shared GetInstance, and each Get method returns a new Weinig BLIP, formatter or strategy.
''' </summary>
Public Class WeinigAF
    Inherits SawFileAF

    Private Sub New()
    End Sub

#Region " SHARED METHODS "

    Public Shared Function GetInstance() As WeinigAF
        ' Factory Method for creating a new instance
        Return New WeinigAF()
    End Function

#End Region

#Region " ASSOCIATE METHODS "

    Public Overrides Function GetSawFileFormatter() As ISawFileFormatter
        Return WeinigFormatter.GetInstance()
    End Function

    Public Overrides Function GetSawFileStrategy() As ISawFileStrategy
        Return WeinigStrategy.GetInstance()
    End Function

    Public Overrides Function GetBLIP() As IBLIP
        Return WeinigBLIP.GetInstance()
    End Function

#End Region

End Class
