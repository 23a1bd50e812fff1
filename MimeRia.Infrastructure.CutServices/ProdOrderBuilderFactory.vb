Imports System.Reflection
Public Class ProdOrderBuilderFactory

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As ProdOrderBuilderFactory
        Return New ProdOrderBuilderFactory
    End Function

    Public Function GetProdOrderBuilder(ByVal PRBuilderType As String) As IProdOrderBuilder
        Return InvokePRInstance(PRBuilderType)
    End Function

    Private Function InvokePRInstance(ByVal labelTypeVal As String) As IProdOrderBuilder

        Dim name As String
        Dim method As MethodInfo
        Dim thisObject As Object
        Try
            ' The type name is this factory's namespace, a dot, then the given name. An
            ' unqualified name is looked up only in the calling assembly and mscorlib.
            name = GetType(ProdOrderBuilderFactory).Namespace.ToString & "." & labelTypeVal
            ' The type needs a public shared GetInstance that takes no arguments.
            method = System.Type.GetType(name).GetMethod("GetInstance", BindingFlags.Static Or BindingFlags.Public)
            thisObject = method.Invoke(Nothing, Nothing)
            Return DirectCast(thisObject, IProdOrderBuilder)
        Catch e As Exception
            ' An unknown type, a missing GetInstance, or an object that is not an
            ' IProdOrderBuilder all throw with the original exception as the inner cause.
            Throw New InvalidOperationException("Could not create production order builder of type '" + labelTypeVal + "'.", e)
        End Try
    End Function
End Class
