''' <summary>
''' A plain holder pairing a string key with an integer sort value. Its constructor is protected, so
''' outside code creates instances through GetInstance while subclasses can still derive from it.
''' </summary>
Public Class CartSort
	Public Key As String
	Public Sort As Integer

#Region "CartSort Constructor helpers "
	' ============================================================================================================
	Protected Sub New()
		' force users to use factory method GetInstance 
	End Sub
	' --------------------------------------------------------------------------------------------------------
	Public Shared Function GetInstance() As CartSort
		Return New CartSort
	End Function
	' ============================================================================================================
#End Region


End Class
