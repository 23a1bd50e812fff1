''' <summary>
''' Adds no members to SawFileStrategyBase.
''' </summary>
Public Class AlpineOptimizedStrategy : Inherits SawFileStrategyBase

#Region " Class Comments "

    '============================================================================================='
    ' Class AlpineOptimizedStrategy: The AlpineOptimized Strategy class writes an output files for
    ' the Alpine saw (ED,WR,FR Units).
    ' INTERFACE: SawFileStrategyBase
    '============================================================================================='

#End Region

#Region " Member Variables "

#End Region

    ''' <summary>
    ''' Instances come only from GetInstance, which returns a new object on each call.
    ''' </summary>
    Private Sub New()

End Sub
    '--------------------------------------------------------------------------------------------
    ' Creates an AlpineOptimizedStrategy object
    '--------------------------------------------------------------------------------------------
    Public Shared Function GetInstance() As AlpineOptimizedStrategy
        Return New AlpineOptimizedStrategy
    End Function


End Class
