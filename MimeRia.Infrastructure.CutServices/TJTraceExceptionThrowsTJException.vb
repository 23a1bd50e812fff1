' Traces the message the same way as its base class, then always throws a TJGeneralException that
' carries the traced text.
Option Strict On

Public Class TJTraceExceptionThrowsTJException : Inherits TJTraceException

    Public Sub New(ByRef ex As Exception, ByRef ExceptionTypes As ExceptionTypes)
        Me.New(ex, ExceptionTypes, "")
    End Sub

    Public Sub New(ByRef ex As Exception, ByRef ExceptionTypes As ExceptionTypes, ByVal addMsg As String)
        ' The base constructor fills msg first; the throw then ends construction, so callers
        ' receive a TJGeneralException with msg as its text and ex as its inner exception.
        MyBase.New(ex, ExceptionTypes, addMsg)

        'throw VELMENEX exception preserving inner exception
        Throw New TJGeneralException(msg, ex)
    End Sub
End Class
