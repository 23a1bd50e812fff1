''' <summary>
''' Creates one instance through NestedInstance. Its construction adds a text listener to the shared
''' Trace listeners, so Trace output is also written to TraceException.log in the application base
''' directory.
''' </summary>
Public Class ExceptionTraceFile
    Private Const EXCEPTION_TRACE_FILENAME As String = "TraceException.log"

    Private Sub New()
        BuildFile()
    End Sub

    Public Shared Function GetInstance() As ExceptionTraceFile
        Return NestedInstance.INSTANCE
    End Function

    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As ExceptionTraceFile = New ExceptionTraceFile
    End Class

    Private Shared Filename As String
    Private Shared Sub BuildFile()

        Filename = AppDomain.CurrentDomain.BaseDirectory & EXCEPTION_TRACE_FILENAME
        System.Diagnostics.Trace.Listeners.Add(New System.Diagnostics.TextWriterTraceListener(Filename))

    End Sub

End Class
