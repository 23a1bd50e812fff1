' Builds a timestamped text from an ExceptionTypes description, an extra note and the wrapped
' exception, then writes it to the Trace listeners during construction.
Option Strict On
Imports System
Imports System.Diagnostics

Public Class TJTraceException : Inherits Exception
    Protected msg As String

    Public Sub New(ByRef ex As Exception, ByRef ExceptionTypes As ExceptionTypes)
        Me.New(ex, ExceptionTypes, "")
    End Sub

    Public Sub New(ByRef ex As Exception, ByRef ExceptionTypes As ExceptionTypes, ByVal addMsg As String)
        MyBase.New()

        ' The prefix is the local date as yyyy-MM-dd and the 24-hour time, followed by a colon.
        msg = Format(Today, "yyyy-MM-dd") & " " & Format(TimeOfDay, "HH:mm:ss") & " : "
        If Not ExceptionTypes Is Nothing Then
            msg = msg & ExceptionTypes.Description
        End If
        ' The two-argument constructor passes "", which is not Nothing, so a single space is still
        ' appended.
        If Not addMsg Is Nothing Then
            msg = msg & " " & addMsg
        End If

        If Not ex Is Nothing Then
            msg = msg & " " & ex.Message & " " & ex.StackTrace & ControlChars.NewLine
        End If

        Dim ExceptionTraceFile As ExceptionTraceFile = ExceptionTraceFile.GetInstance()
        Trace.WriteLine(msg)
        Trace.Flush()
    End Sub
End Class
