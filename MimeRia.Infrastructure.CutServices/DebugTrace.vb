' Gives one shared DebugTrace object through GetInstance, which reads it from the nested class's
' shared read-only field. The shared Write and WriteLine check for a non-empty string and do
' nothing else, so trace calls elsewhere have no visible output.
Option Strict ON

''' <summary>
''' Summary description for DebugTrace.
''' </summary>
Public Class DebugTrace

#Region " NestedInstance "
   Private Class NestedInstance
      Friend Shared ReadOnly INSTANCE As New DebugTrace

      Public Sub New()
      End Sub
   End Class
#End Region

#Region " Constructor - Private "
   Private Sub New()
   End Sub
#End Region

#Region " Method "
   Public Shared Function GetInstance() As DebugTrace
      Return NestedInstance.INSTANCE
   End Function


   Public Shared Sub Write(ByVal s As String)
      If s IsNot Nothing AndAlso s.Length > 0 Then
      End If
   End Sub

   Public Shared Sub WriteLine(ByVal s As String)
      If s IsNot Nothing AndAlso s.Length > 0 Then
      End If
   End Sub


#End Region

End Class
