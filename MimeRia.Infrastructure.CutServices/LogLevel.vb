''' <summary>
''' Where a labeling message goes: the log file, the debug output or both.
''' </summary>
Public Enum LogLevel
    LogToLogOnly = 1
    LogToDebugOnly = 2
    LogInBoth = 3
End Enum
