''' <summary>
''' Adds nothing to SawFileStrategyBase; the private constructor leaves GetInstance, which returns a
''' new object on each call, as the only way to create one.
''' </summary>
Public Class AlpineLSTStrategy
    Inherits SawFileStrategyBase

    Private Sub New()
        MyBase.New()
    End Sub
    Public Shared Function GetInstance() As AlpineLSTStrategy
        Return New AlpineLSTStrategy
    End Function 'GetInstance
End Class
