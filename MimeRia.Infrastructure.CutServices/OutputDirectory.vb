' Resolves and creates the folders where production reports are written. GetInstance recomputes
' the shared base path from configuration on each call and returns the single instance.
' FinalDirectory then creates a timestamped run folder under that base, and FinalTempDirectory
' creates a Temp folder inside it. Changing OutputFolderName marks both as stale, so the next
' reads create new folders with a fresh timestamp.
Imports System.Text
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

Public Class OutputDirectory

       Public Const WHATIFFOLDER As String = "WhatIfs"
	
	Private _outputFolderName As String = "DEFAULT"

	Private _finalDirectory, _finalTempDirectory As String
	Private _hasStalePath As Boolean = True

	''' <summary>
	''' Shared and overwritten by every GetInstance call, so a changed configuration affects the
	''' next folder built.
	''' </summary>
	Private Shared _path As String

	' Explicit private constructor prevents class from being instantiated publicly.
	Private Sub New()
		MyBase.New()
	End Sub

	Public Shared Function GetInstance() As OutputDirectory
		' GetPath runs before the instance is returned, reading configuration and possibly
		' creating the main folder on each call.
		_path = GetPath()
           Return NestedInstance.INSTANCE
	End Function

	Private Class NestedInstance
		Friend Shared ReadOnly INSTANCE As OutputDirectory = New OutputDirectory
	End Class


	Public ReadOnly Property FinalDirectory() As String
		Get
               ' Rebuilt after OutputFolderName changes. Each rebuild takes the current time, so
               ' it makes a new folder. FinalTempDirectory is cached separately and is rebuilt
               ' on its next read after OutputFolderName changes.
               If _finalDirectory Is Nothing Or _hasStalePath Then
                   CreateFinalDirectory()
               End If

			Return _finalDirectory
		End Get
	End Property

	Public ReadOnly Property FinalTempDirectory() As String
		Get
			' Built at first access, and again after OutputFolderName changes, under the current FinalDirectory.
			If _finalTempDirectory Is Nothing Then
				CreateFinalTempDirectory("Temp")
			End If
			Return _finalTempDirectory
		End Get
	End Property

	Public ReadOnly Property Path() As String
		Get
			Return _path
		End Get
	End Property

	Public Property OutputFolderName() As String
		Get
			Return _outputFolderName
		End Get
		Set(ByVal Value As String)
               ' Only marks the folders stale, and nothing is created until FinalDirectory or
               ' FinalTempDirectory is next read.
               _outputFolderName = Value
               _hasStalePath = True
               _finalTempDirectory = Nothing
		End Set
	End Property

       Public ReadOnly Property ReportOutputFolderName() As String
           Get
               ' Builds a new name from the current time on each read, so it can differ from the
               ' name inside FinalDirectory.
               Return GetFinalDirectoryName()
           End Get
       End Property

       Private Shared Function GetPath() As String
           Dim reportsPath As String = ConfigValueFacade.GetInstance.GetConfigValue( _
                                           Constants.Configs.ProductionReportsDirectory.Name).Value
           ' An empty setting and a directory that does not exist both fall back to the
           ' application base directory.
           If String.IsNullOrEmpty(reportsPath) Then
               reportsPath = AppDomain.CurrentDomain.BaseDirectory
           End If

           If Not New System.IO.DirectoryInfo(reportsPath).Exists Then
               reportsPath = AppDomain.CurrentDomain.BaseDirectory
           End If

           If Not reportsPath.EndsWith("\") Then reportsPath &= "\"
           ' With reports directory X:\Reports and MainFolder Saw, the result is X:\Reports\Saw\,
           ' and the Saw folder is created when absent.
           Dim mainFolder As String = AppConfig.GetInstance.SawFile("MainFolder")

           'Make sure the main folder from the config file exists below the reports directory
           If New System.IO.DirectoryInfo(reportsPath & mainFolder).Exists() Then
               reportsPath &= mainFolder
           Else
               System.IO.Directory.CreateDirectory(reportsPath & mainFolder)
               reportsPath &= mainFolder
           End If

           If Not reportsPath.EndsWith("\") Then reportsPath &= "\"
           Return reportsPath
       End Function

	Private Sub CreateFinalDirectory()
           Dim finalDir As New StringBuilder
		finalDir.Append(_path)

           Dim isProductionRun As Boolean = True
           If Not isProductionRun Then
               finalDir.Append(WHATIFFOLDER)
               finalDir.Append("\")
           End If

		' The path is the base path, the folder name, a space and the run name, for example
		' X:\Reports\Saw\DEFAULT Run yyyy-MM-dd HH.mm.ss\ when OutputFileDirectoryName is Run.
		finalDir.Append(_outputFolderName)
		finalDir.Append(" ")
		finalDir.Append(GetFinalDirectoryName())

		' The timestamp has one-second resolution, so two rebuilds within the same second reuse a
		' folder; CreateDirectory does nothing for an existing folder, and only this warning is
		' traced.
		If System.IO.Directory.Exists(finalDir.ToString) Then
			DebugTrace.WriteLine("*** WARNING: overwriting already existing saw files; older files not overwritten will continue to exist ***")
		End If

		System.IO.Directory.CreateDirectory(finalDir.ToString)
		If Not finalDir.ToString.EndsWith("\") Then
			finalDir.Append("\")
		End If

		_finalDirectory = finalDir.ToString
		_hasStalePath = False
	End Sub

	Private Sub CreateFinalTempDirectory(ByVal tempDir As String)
		Dim finalTempDir As New StringBuilder
		' Reads the property, not the field, so a stale or unbuilt final directory is created
		' first and Temp lands under the current one.
		finalTempDir.Append(FinalDirectory)
           finalTempDir.Append(tempDir)
		If System.IO.Directory.Exists(finalTempDir.ToString) Then
			DebugTrace.WriteLine("*** WARNING: overwriting already existing saw files; older files not overwritten will continue to exist ***")
		End If

		System.IO.Directory.CreateDirectory(finalTempDir.ToString)
		If Not finalTempDir.ToString.EndsWith("\") Then
			finalTempDir.Append("\")
		End If

		_finalTempDirectory = finalTempDir.ToString
	End Sub

	Private Function GetFinalDirectoryName() As String
		Dim finalDirectoryName As New StringBuilder
		Dim report_output As String = AppConfig.GetInstance.SawFile("OutputFileDirectoryName")
		finalDirectoryName.Append(report_output)
		finalDirectoryName.Append(" ")
		finalDirectoryName.Append(Format(Today(), "yyyy-MM-dd"))
		finalDirectoryName.Append(" ")
		finalDirectoryName.Append(Format(TimeOfDay(), "HH.mm.ss"))
		Return finalDirectoryName.ToString
	End Function

	Public Function ReplaceSpecialChars(ByVal name As String) As String
		' Only these six characters change, and a colon becomes a dot, so "a/b:c?" becomes
		' "a-b.c-".
		name = name.Replace("""", "-")
		name = name.Replace("/", "-")
		name = name.Replace("\", "-")
		name = name.Replace("*", "-")
		name = name.Replace("?", "-")
		name = name.Replace(":", ".")
		Return name
	End Function


End Class
