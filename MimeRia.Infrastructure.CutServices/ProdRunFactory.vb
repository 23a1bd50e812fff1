Imports System
''' <summary>
''' Creates production runs by class name through reflection.
''' </summary>
Public Class ProdRunFactory
	'Obtain specialized template methods object...
	Private Sub New()

	End Sub

	Public Shared Function GetInstance() As ProdRunFactory
		Return New ProdRunFactory()
	End Function

	Public Function GetProdRun(ByVal prodRunType As String) As IProdRun
		Return InvokePRInstance(prodRunType)
	End Function
       Private Function InvokePRInstance(ByVal labelTypeVal As String) As IProdRun
           Dim prodRun As IProdRun
           Dim myType As Type
           Dim assemblyName As String
           Dim method As System.Reflection.MethodInfo

           Try
               ' Builds a name such as "MimeRia.Infrastructure.CutServices.ProduceProdRun". The
               ' type needs a public shared parameterless GetInstance.
               assemblyName = (GetType(ProdRunFactory).Namespace.ToString + "." + labelTypeVal)
               myType = Type.GetType(assemblyName)
               method = myType.GetMethod("GetInstance", System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static)
               prodRun = CType(method.Invoke(Nothing, Nothing), IProdRun)
           Catch ex As Exception
               ' An unknown name, a missing GetInstance or a failed cast all end here, and the
               ' method throws with the original exception as the inner cause.
               Throw New InvalidOperationException("Could not create production run of type '" + labelTypeVal + "'.", ex)
           End Try

           Return prodRun

       End Function

   End Class
