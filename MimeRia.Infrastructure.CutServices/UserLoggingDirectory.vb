' Builds and creates a logging directory from a user path. Setting UserFilePath immediately
' resolves the final directory, and a blank path uses OutputDirectory's run folder instead.
Imports System.Text

Public Class UserLoggingDirectory


	Private _subFolder As String = ""
	Private _finalOutputDirectory As String
	Private _userFilePath As String = ""

       Public WriteOnly Property OutputFolder() As String
           Set(ByVal value As String)
               _subFolder = value
           End Set
       End Property

	Public ReadOnly Property LoggingDirectory() As String
		Get
			Return _finalOutputDirectory
		End Get
	End Property

	Public Property UserFilePath() As String
		Get
			Return _userFilePath
		End Get
		Set(ByVal Value As String)
               _userFilePath = Value
               ' OutputFolder must already be set, because the unique folder name is taken from it
               ' here.
               CreateUserDefinedOptLoggingFilePath()
		End Set
	End Property

	' Explicit private constructor prevents class from being instantiated publicly.
	Private Sub New()
		MyBase.New()
	End Sub

	Public Shared Function GetInstance() As UserLoggingDirectory
		' Each call returns a separate instance, so callers share no state.
		Return New UserLoggingDirectory
	End Function

	Private Sub CreateUserDefinedOptLoggingFilePath()
		Dim finalDir As New StringBuilder
		If _userFilePath.Trim.Length = 0 Then
			_userFilePath = OutputDirectory.GetInstance().FinalDirectory
           Else
               ' For X:\Logs with sub-folder Optimizer Logging this yields X:\Logs\Optimizer
               ' Logging yyyy-MM-dd HH.mm.ss\, and the getter then returns that rewritten path.
               _userFilePath = AddUniqueDirectory(_userFilePath)
		End If

		If Not System.IO.Directory.Exists(_userFilePath) Then
			System.IO.Directory.CreateDirectory(_userFilePath)
		End If

           _finalOutputDirectory = _userFilePath
	End Sub

       Private Function AddUniqueDirectory(ByVal path As String) As String
           Dim buf As New StringBuilder()
           If Not path.EndsWith("\") Then path &= "\"
           buf.Append(_subFolder)
           buf.Append(" ")
           buf.Append(Format(Today(), "yyyy-MM-dd"))
           buf.Append(" ")
           buf.Append(Format(TimeOfDay(), "HH.mm.ss"))
           Return path & buf.ToString & "\"
       End Function

End Class
