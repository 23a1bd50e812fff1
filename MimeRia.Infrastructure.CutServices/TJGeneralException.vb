''' <summary>
''' Serializable exception that carries a numeric ID, a developer message and message parameters.
''' Each constructor passes the message and any inner exception to TJBaseException and then fills
''' the matching properties.
''' </summary>
<Serializable()> Public Class TJGeneralException
	Inherits TJBaseException

	Public Sub New()
		MyBase.New()

	End Sub

	Public Sub New(ByVal tjExceptionID As Int32, ByVal devMessage As String)
		MyBase.New(devMessage)
		' Set through the property rather than the field so that HResult takes the same value.
		Me.TJExceptionID = tjExceptionID
		Me.DevMessage = devMessage

	End Sub

       Public Sub New(ByVal tjExceptionID As Int32, ByVal devMessage As String, ByVal devMessageParameters As TJMessageParameters)
           MyBase.New(devMessage)
           Me.TJExceptionID = tjExceptionID
           Me.DevMessage = devMessage
           Me.DevMessageParameters = devMessageParameters

       End Sub

	Public Sub New(ByVal tjExceptionID As Int32, ByVal devMessage As String, ByVal innerException As Exception)
		MyBase.New(devMessage, innerException)
		Me.TJExceptionID = tjExceptionID
		Me.DevMessage = devMessage

	End Sub

       Public Sub New(ByVal tjExceptionID As Int32, ByVal devMessage As String, ByVal devMessageParameters As TJMessageParameters, ByVal innerException As Exception)
           MyBase.New(devMessage, innerException)
           Me.TJExceptionID = tjExceptionID
           Me.DevMessage = devMessage
           Me.DevMessageParameters = devMessageParameters

       End Sub

	''' <summary>
	''' Constructors without an ID leave TJExceptionID at 0 and do not set HResult.
	''' </summary>
	Public Sub New(ByVal devMessage As String)
		MyBase.New(devMessage)
		' DevMessage keeps its own reference to the text that was also given to the base message.
		Me.DevMessage = devMessage

	End Sub

	Public Sub New(ByVal devMessage As String, ByVal innerException As Exception)
		MyBase.New(devMessage, innerException)
		Me.DevMessage = devMessage

	End Sub

       Public Sub New(ByVal devMessage As String, ByVal devMessageParameters As TJMessageParameters)
           MyBase.New(devMessage)
           Me.DevMessage = devMessage
           Me.DevMessageParameters = devMessageParameters

       End Sub

	Private _tjExceptionID As Int32
       Public Property TJExceptionID() As Int32
           Get
               Return _tjExceptionID
           End Get
           Set(ByVal Value As Int32)
               _tjExceptionID = Value
               ' HResult mirrors the ID, so an ID of 5 also gives an HResult of 5.
               MyBase.HResult = Value
           End Set
       End Property

	Private _devMessage As String
       Public Property DevMessage() As String
           Get
               Return _devMessage
           End Get
           Set(ByVal Value As String)
               _devMessage = Value
           End Set
       End Property

       ''' <summary>
       ''' Starts as a new instance for each exception, so it is Nothing only if a constructor or
       ''' the setter passes Nothing.
       ''' </summary>
       Private _devMessageParameters As New TJMessageParameters
       Public Property DevMessageParameters() As TJMessageParameters
           Get
               Return _devMessageParameters
           End Get
           Set(ByVal Value As TJMessageParameters)
               _devMessageParameters = Value
           End Set
       End Property

End Class
