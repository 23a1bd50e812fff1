Option Strict On
Option Explicit On 

''' <summary>
''' Adds nothing to SawFileStrategyBase, so Execute runs labeling first and file writing second.
''' </summary>
Public Class WeinigStrategy
    Inherits SawFileStrategyBase

    ' STRATEGY PATTERN

    Private Sub New()
    End Sub

#Region " SHARED METHODS "

    Public Shared Function GetInstance() As WeinigStrategy
        ' Factory Method for creating a new instance
        Return New WeinigStrategy()
    End Function

#End Region

#Region " IMPLEMENTATION "

#End Region
End Class
