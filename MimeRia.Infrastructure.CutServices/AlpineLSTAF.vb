''' <summary>
''' Pairs the LST formatter and strategy with AlpineBLIP; each getter returns a new instance on
''' every call.
''' </summary>
Public Class AlpineLSTAF
    Inherits SawFileAF

    Private Sub New()
        MyBase.new()
    End Sub
    '--------------------------------------
    'Return an instance of this class
    '--------------------------------------
    Public Shared Shadows Function GetInstance() As AlpineLSTAF
        Return New AlpineLSTAF
    End Function
    '----------------------------------------
    'Return the formatter, as a file writer
    '----------------------------------------
    Public Overrides Function GetSawFileFormatter() As ISawFileFormatter
        Return AlpineLSTFormatter.GetInstance
    End Function
    '-------------------------------------------------
    'Return the strategy class for this saw
    '-------------------------------------------------
    Public Overrides Function GetSawFileStrategy() As ISawFileStrategy
        Return AlpineLSTStrategy.GetInstance
    End Function

    ''' <summary>
    ''' Same BLIP as AlpineOptimizedAF; only the formatter and strategy differ between the two.
    ''' </summary>
    Public Overrides Function GetBLIP() As IBLIP
        Return AlpineBLIP.GetInstance
    End Function
End Class
