''' <summary>
''' Off is 0 and so the default. On is bracketed because On is a Visual Basic keyword.
''' </summary>
Public Enum PublisherMode
    Off
    [On]
End Enum
