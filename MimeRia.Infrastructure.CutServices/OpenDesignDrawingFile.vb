' Shows a standard open-file dialog for design drawings, set up from configured values. It returns
' True and hands the chosen paths back through the ByRef Filenames array, or returns False when
' the user cancels. Errors while applying settings are caught, so the dialog still opens with
' whatever was set before the failure.
Option Strict On 
Option Explicit On 

Imports System
Imports System.IO
Imports System.Windows.Forms

Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library

Public Class OpenDesignDrawingFile

	Private Sub New()
		' disallow it
	End Sub

	Public Shared Function GetInstance() As OpenDesignDrawingFile
		' Each call makes a new instance; the private constructor leaves this as the only way to
		' get one.
		GetInstance = New OpenDesignDrawingFile
	End Function

	' Public Methods

	Public Sub WriteOutFile(ByRef DesignDrawingReader As StreamReader)
		Dim str As String

		' Lines are read and dropped until ReadLine returns Nothing, so the only effect is moving
		' the reader to the end of its stream.
		str = DesignDrawingReader.ReadLine
		While Not str Is Nothing
			str = DesignDrawingReader.ReadLine
		End While
	End Sub

	Public Function Open(ByRef Filenames() As String, ByVal AllowMultiselect As Boolean) As Boolean
		' pop an Open Dialog

		Dim myStream As Stream
		Dim fileDialog As OpenFileDialog = Nothing

		Try
			fileDialog = New OpenFileDialog
		Catch ex As Exception
		End Try

		Try
			fileDialog.RestoreDirectory = CBool(ConfigValueFacade.GetInstance.GetConfigValue(Configs.OpenDesignDrawingRestoreDirectory.Name).Value)
			' With RestoreDirectory on, the dialog starts in the saved current directory,
			' otherwise in the configured initial one.
			If (fileDialog.RestoreDirectory) Then
				fileDialog.InitialDirectory = ConfigValueFacade.GetInstance.GetConfigValue(Configs.OpenDesignDrawingCurrentDirectory.Name).Value
			Else
				fileDialog.InitialDirectory = ConfigValueFacade.GetInstance.GetConfigValue(Configs.OpenDesignDrawingInitialDirectory.Name).Value
			End If
			' Doubled backslashes collapse to single ones, so "C:\\Designs" becomes
			' "C:\Designs"; a leading network share prefix keeps its two backslashes.
			If fileDialog.InitialDirectory.StartsWith("\\") Then
				fileDialog.InitialDirectory = "\\" & fileDialog.InitialDirectory.TrimStart("\"c).Replace("\\", "\")
			Else
				fileDialog.InitialDirectory = fileDialog.InitialDirectory.Replace("\\", "\")
			End If
			fileDialog.Title = CStr(AppConfig.GetInstance.OpenDesignDrawingDialog("Title"))
			fileDialog.Filter = CStr(AppConfig.GetInstance.OpenDesignDrawingDialog("Filter"))
			fileDialog.FilterIndex = CInt(AppConfig.GetInstance.OpenDesignDrawingDialog("FilterIndex"))
			fileDialog.Multiselect = AllowMultiselect
		Catch ex As Exception
		End Try

		If fileDialog.ShowDialog() = DialogResult.OK Then
			' The first selected file is opened only to show it can be opened; the stream is
			' closed at once and just the names are returned.
			myStream = fileDialog.OpenFile()
			If (myStream IsNot Nothing) Then
				myStream.Close()
				' Get the user selected filenames
				Filenames = fileDialog.FileNames
				fileDialog.Dispose()
				Return True
			End If
		End If
		fileDialog.Dispose()
		Return False
	End Function

End Class
