Option Explicit On

Public Class InventoryTableBuilder
    Private Sub New()
        ' EMPTY
    End Sub

    Public Shared Function GetInstance() As InventoryTableBuilder
        Return New InventoryTableBuilder
    End Function

    ''' <summary>
    ''' Looks up typeName in this class's namespace and calls its public static GetInstance. For
    ''' example, "OptSummaryTable" becomes MimeRia.Infrastructure.CutServices.OptSummaryTable. Any
    ''' failure returns Nothing instead of throwing.
    ''' </summary>
    Public Function Build(ByVal typeName As String) As IInventoryTable
        Try
            Dim builderType As String = GetType(InventoryTableBuilder).Namespace.ToString + "." + typeName
            Dim pBuilderType As System.Type = System.Type.GetType(builderType)
            Dim ret As Object

            ret = pBuilderType.GetMethod("GetInstance", System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public).Invoke(Nothing, Nothing)
            If Not ret Is Nothing Then Return CType(ret, IInventoryTable)
        Catch ex As Exception
            ' EMPTY
        End Try

        Return Nothing
    End Function
End Class
