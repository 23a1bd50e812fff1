''' <summary>
''' One exception publisher of the exception management settings: its mode and format.
''' </summary>
Public Class PublisherSettings
    Public Mode As PublisherMode
    Public ExceptionFormat As PublisherFormat
End Class
