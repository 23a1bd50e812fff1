''' <summary>
''' This class leverages the UserLoggingDirectory singleton class in order to create
''' a UserLoggingDirectory for use with the BLIP's collision logging.
''' </summary>
Public Class BLIPLoggingDirectory
    ''' <summary>
    ''' Accepts the user's Material List folder path, creates a new logging directory
    ''' if neccessary based on that folder path, and sets it to use for future print-outs.
    ''' This set step should be called once for each TOF that is fabricated for each customer.
    ''' </summary>
    ''' <value>The User's Material List folder path. (string)</value>
    Public WriteOnly Property OutputFolder() As String
        Set(ByVal Value As String)
            ' Both values go to the UserLoggingDirectory instance obtained in the constructor; the
            ' fixed title is assigned before the user path each time.
            Me._userLoggingDirectory.OutputFolder = BLIP_COLLISION_LOGGING_TITLE
            Me._userLoggingDirectory.UserFilePath = Value
        End Set
    End Property
    Private Const BLIP_COLLISION_LOGGING_TITLE As String = "Collision Logging"

    ''' <summary>
    ''' Gets the path to the logging directory for the BLIP's Printer object.
    ''' </summary>
    Public ReadOnly Property LoggingDirectory() As String
        Get
            Return Me._userLoggingDirectory.LoggingDirectory
        End Get
    End Property

    Private Sub New()
        ' Holds whatever instance UserLoggingDirectory.GetInstance returns when this class is
        ' first used.
        Me._userLoggingDirectory = UserLoggingDirectory.GetInstance
    End Sub
    Private Class NestedInstance
        ''' <summary>
        ''' Created once by the nested class's shared initializer, so every caller shares this
        ''' instance, even with concurrent first calls.
        ''' </summary>
        Friend Shared ReadOnly INSTANCE As New BLIPLoggingDirectory
    End Class
    Public Shared Function GetInstance() As BLIPLoggingDirectory
        Return NestedInstance.INSTANCE
    End Function

    Private _userLoggingDirectory As UserLoggingDirectory
End Class
