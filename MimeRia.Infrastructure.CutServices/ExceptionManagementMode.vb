''' <summary>
''' Two-state switch: Off is 0 and therefore the default, and On is bracketed because On is a Visual
''' Basic keyword.
''' </summary>
Public Enum ExceptionManagementMode
    Off
    [On]
End Enum
