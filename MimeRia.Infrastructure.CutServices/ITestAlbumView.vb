''' <summary>
''' Album editing view with window title, title, artist, a classical flag, a composer and its
''' enabled state, an album array with a selected index, and apply and cancel enabled states.
''' </summary>
Public Interface ITestAlbumView
    Inherits IMVPView

    Property WindowTitle() As String
    Property Title() As String
    Property Artist() As String
    Property IsClassical() As Boolean
    Property Composer() As String
    Property ComposerEnabled() As Boolean
    Property Albums() As String()
    Property AlbumIndex() As Integer
    Property ApplyEnabled() As Boolean
    Property CancelEnabled() As Boolean

End Interface
