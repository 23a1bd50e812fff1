' Pairs an untyped value O with a Boolean Results flag that is False by default.
Option Strict On

Public Class TestOutput
    Public O As Object
    Public Results As Boolean

    Public Sub New()
    End Sub
End Class
