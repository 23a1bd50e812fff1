Imports System.Windows.Forms
''' <summary>
''' Summary description for CustomDataTableStyleFactory.
''' </summary>
Public Class CustomDataTableStyleFactory
   Friend I_CDTS As ICustomDataTableStyle

   Public Function Build(ByVal CDTS_Type As CUSTOM_DATA_TABLE_STYLE, ByRef grd As DataGrid) As ICustomDataTableStyle
      Dim sClassName As String = Nothing
      I_CDTS = Nothing
      Try
         ' Builds a full type name from the style ID, e.g.
         ' "MimeRia.Infrastructure.CutServices.CustomDataTableStyleAvailableInventory". An
         ' unresolvable name gives Nothing from Type.GetType, and CreateInstance then throws into
         ' the Catch.
         sClassName = GetType(CustomDataTableStyleFactory).Namespace.ToString() & "." & CDTS_Type.ToString()
         I_CDTS = CType(Activator.CreateInstance(Type.GetType(sClassName)), ICustomDataTableStyle)
      Catch ex As Exception
         ' this level of exception is OK. Just means no class for requested CDTS
      End Try

      If I_CDTS Is Nothing Then
         Return Nothing
      Else
         I_CDTS.Implement(grd)
         Return I_CDTS
      End If

   End Function
    ''' <summary>
    ''' Builds every style against the same grid and discards the results.
    ''' </summary>
    Public Sub Test(ByVal grd As DataGrid)
       Dim iter As IEnumerator = CUSTOM_DATA_TABLE_STYLE.Elements()
       While iter.MoveNext()
           Dim curr As CUSTOM_DATA_TABLE_STYLE = CType(iter.Current, CUSTOM_DATA_TABLE_STYLE)
           Dim CDTSF As New CustomDataTableStyleFactory
           Dim CDTS As ICustomDataTableStyle = CDTSF.Build(curr, grd)
       End While
    End Sub

End Class
