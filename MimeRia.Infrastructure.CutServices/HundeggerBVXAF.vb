''' <summary>
''' Subclass of SawFileAF that bundles the parts used to produce one saw-file format: its overrides
''' return the BVX formatter, the BVX strategy and the HundeggerBLIP object, each through that
''' type's GetInstance. Callers ask this one object for all three, so the parts stay matched. The
''' private constructor makes GetInstance the only way to create one, and each call returns a new
''' instance.
''' </summary>
Public Class HundeggerBVXAF
    Inherits MimeRia.Infrastructure.CutServices.SawFileAF

#Region "Constructor"

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As HundeggerBVXAF
        Return New HundeggerBVXAF
    End Function

#End Region

#Region ""

    Public Overrides Function GetSawFileFormatter() As MimeRia.Infrastructure.CutServices.ISawFileFormatter
        Return MimeRia.Infrastructure.CutServices.HundeggerBVXFormatter.GetInstance
    End Function

    Public Overrides Function GetSawFileStrategy() As MimeRia.Infrastructure.CutServices.ISawFileStrategy
        Return MimeRia.Infrastructure.CutServices.HundeggerBVXStrategy.GetInstance
    End Function

    Public Overrides Function GetBLIP() As MimeRia.Infrastructure.CutServices.IBLIP
        Return MimeRia.Infrastructure.CutServices.HundeggerBLIP.GetInstance
    End Function

#End Region

End Class
