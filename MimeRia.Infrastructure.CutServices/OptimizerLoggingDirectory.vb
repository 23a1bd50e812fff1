''' <summary>
''' Holds one shared wrapper over its own UserLoggingDirectory, exposing only the resulting
''' directory and a setter that fixes the sub-folder label.
''' </summary>
Public Class OptimizerLoggingDirectory
	Private _userLoggingDirectory As UserLoggingDirectory

	Private Sub New()
		_userLoggingDirectory = UserLoggingDirectory.GetInstance()
	End Sub

	Public Shared Function GetInstance() As OptimizerLoggingDirectory
		Return NestedInstance.INSTANCE
	End Function

	Private Class NestedInstance
		Friend Shared ReadOnly INSTANCE As OptimizerLoggingDirectory = New OptimizerLoggingDirectory
	End Class

	Public WriteOnly Property OutputFolder() As String
		Set(ByVal value As String)
			' The label must be set before the path, because setting UserFilePath builds and
			' creates the directory right away from it.
			_userLoggingDirectory.OutputFolder = "Optimizer Logging"
			_userLoggingDirectory.UserFilePath = value
		End Set
	End Property

	Public ReadOnly Property LoggingDirectory() As String
		Get
			Return _userLoggingDirectory.LoggingDirectory
		End Get
	End Property

End Class
