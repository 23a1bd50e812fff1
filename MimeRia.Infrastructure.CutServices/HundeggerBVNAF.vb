''' <summary>
''' Abstract factory for Hundegger BVN output: its three SawFileAF overrides hand out the BVN
''' formatter, the BVN strategy and the Hundegger label placer, so callers get a matching set from
''' one object. The constructor is private; GetInstance returns a new factory on each call, and each
''' getter delegates to its type's GetInstance.
''' </summary>
Public Class HundeggerBVNAF : Inherits SawFileAF

#Region " Class Comments "

    '============================================================================================='
    ' Class HundeggerBVNAF: This Abstract Factory class gets the formatter, strategy and BLIP
    ' for the Hundegger BVN output.
    ' INTERFACE: SawFileAF
    '============================================================================================='

#End Region

    Private Sub New()

    End Sub


    Public Shared Function GetInstance() As HundeggerBVNAF
        Return New HundeggerBVNAF
    End Function


    Public Overrides Function GetSawFileFormatter() As MimeRia.Infrastructure.CutServices.ISawFileFormatter
        Return HundeggerBVNFormatter.GetInstance
    End Function

    Public Overrides Function GetSawFileStrategy() As MimeRia.Infrastructure.CutServices.ISawFileStrategy
        Return HundeggerBVNStrategy.GetInstance
    End Function


    Public Overrides Function GetBLIP() As MimeRia.Infrastructure.CutServices.IBLIP
        Return HundeggerBLIP.GetInstance
    End Function

End Class
