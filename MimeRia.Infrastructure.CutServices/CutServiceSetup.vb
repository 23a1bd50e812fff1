Imports System.Security.Principal
Imports System.Threading
Imports MimeRia.Infrastructure.Library.Helper
''' <summary>
''' Each GetInstance builds a new object. Its constructor sets the thread principal and the
''' connection string, and tests call it only for those side effects.
''' </summary>
Public Class CutServiceSetup
	Private Shared ReadOnly sDbServerName As String = If(System.Configuration.ConfigurationManager.AppSettings("dbServerName"), "dbserver01.example")

	Protected Sub New()
		SetUserID()
		SetDbServerName()
	End Sub

	Public Shared Function GetInstance() As CutServiceSetup
		Return New CutServiceSetup()
	End Function

	Private Sub SetUserID()
		' this sets the user ID for the current thread.  The thread user ID is used in the
		' Dataaccess layer to set the Createdby properties when we set values on the db object.
		Dim connectionIdentity As GenericIdentity
		connectionIdentity = New GenericIdentity("1|999")
		Dim cuPrincipal As GenericPrincipal = New GenericPrincipal(connectionIdentity, New String() {})
		Thread.CurrentPrincipal = cuPrincipal
	End Sub

	' ==================================================================
	Private Sub SetDbServerName()
		bribeLioUtility.ConfigureConnectionString(sDbServerName)
	End Sub
End Class
