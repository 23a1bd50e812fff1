' Process-wide logger for board-labeling messages, where a single lazily created instance routes
' each message by level to a log file, a debug sink, or both. Init must set the file path before
' the first file write. File output happens only while the BLIPDoLogging setting is true, and the
' file is opened on the first such write.
Imports MimeRia.Infrastructure.Library

Public Class BLIPLogging
    Inherits EventLoggingBase

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As BLIPLogging
        Return NestedInstance.INSTANCE
    End Function

    Private Class NestedInstance
        Shared Sub New()

        End Sub
        ''' <summary>
        ''' The nested holder defers creating the instance until GetInstance first touches it.
        ''' </summary>
        Friend Shared ReadOnly INSTANCE As New BLIPLogging
    End Class

    Public Overloads Function Init(ByVal path As String) As Boolean
        Me.pFilename = path
    End Function

    Public Overloads Function Write(ByVal msg As String, ByVal level As Integer) As Boolean
        If (level = LogLevel.LogToLogOnly Or level = LogLevel.LogInBoth) Then
            WriteToLogFile(msg)
        End If

        If (level = LogLevel.LogToDebugOnly Or level = LogLevel.LogInBoth) Then
            WriteToDebug(msg)
        End If

    End Function

    Private Function WriteToLogFile(ByVal msg As String) As Boolean
        If CType(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.BLIPDoLogging.Name).Value, Boolean) = True Then
            If Not Me.pIsOpen Then Me.Open()
            MyBase.Write(msg & vbCrLf)
        End If
    End Function

    Private Function WriteToDebug(ByVal msg As String) As Boolean

    End Function
End Class
