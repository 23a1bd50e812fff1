' Log contract that can be opened with a default or given file name, written to with or without an
' integer level, closed, and asked for its path. IsOpen reports its state, and Open and Write
' return a Boolean for success.
Imports System.Exception

Public Interface IEventLogging
    '*************************
    ' *  PROPERTIES
    ' *************************
    ReadOnly Property IsOpen() As Boolean
    '*************************
    ' *  SUB / FUNCTIONS
    ' *************************
    Function Open() As Boolean
    Function Open(ByVal filename As String) As Boolean
    Sub Close()

    Function Write(ByVal msg As String) As Boolean
    Function Write(ByVal msg As String, _
                        ByVal logLevel As Integer) As Boolean
    Function GetLogPath() As String
End Interface
