' Holds one untyped public value O, which is Nothing until assigned.
Option Strict On

Public Class TestInput
    Public O As Object

    Public Sub New()
    End Sub
End Class
