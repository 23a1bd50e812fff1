''' <summary>
''' Exception is 0 and so the default, and Xml is 1.
''' </summary>
Public Enum PublisherFormat
    Exception
    Xml
End Enum
