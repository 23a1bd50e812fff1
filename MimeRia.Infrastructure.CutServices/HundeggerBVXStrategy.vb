''' <summary>
''' Inherits Execute unchanged: labeling through the BLIP first, then writing through the
''' supplied formatter.
''' </summary>
Public Class HundeggerBVXStrategy
    Inherits SawFileStrategyBase

    ' STRATEGY PATTERN

    Private Sub New()
    End Sub

#Region " SHARED METHODS "

    Public Shared Function GetInstance() As HundeggerBVXStrategy
        ' Factory Method for creating a new instance
        Return New HundeggerBVXStrategy()
    End Function

#End Region

#Region " IMPLEMENTATION "

#End Region
End Class
