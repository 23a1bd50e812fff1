''' <summary>
''' Pairs the optimized formatter and strategy with the same AlpineBLIP that AlpineLSTAF uses; each
''' getter returns a new instance per call.
''' </summary>
Public Class AlpineOptimizedAF
    Inherits SawFileAF

    Private Sub New()
        MyBase.new()
    End Sub
    '--------------------------------------
    'Return an instance of this class
    '--------------------------------------
    Public Shared Shadows Function GetInstance() As AlpineOptimizedAF
        Return New AlpineOptimizedAF
    End Function
    '----------------------------------------
    'Return the formatter, as a file writer
    '----------------------------------------
    Public Overrides Function GetSawFileFormatter() As ISawFileFormatter
        Return AlpineOptimizedFormatter.GetInstance
    End Function
    '-------------------------------------------------
    'Return the strategy class for this saw
    '-------------------------------------------------
    Public Overrides Function GetSawFileStrategy() As ISawFileStrategy
        Return AlpineOptimizedStrategy.GetInstance
    End Function

    Public Overrides Function GetBLIP() As IBLIP
        Return AlpineBLIP.GetInstance
    End Function
End Class
