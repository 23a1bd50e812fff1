' Checks a row against a data table by running the inventory row comparer over each target row.
Imports System.Data

Public Class RowExistsInTable

#Region "Singleton pattern"

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As RowExistsInTable
        Return New RowExistsInTable()
    End Function
#End Region

    Public Function IsExistInTarget(ByVal thisRow As DataRow, ByVal target As DataTable) As Boolean

        Dim thisInvRow As DataRow
        Dim thisInvRowComparer As InvConsiderRowComparer = InvConsiderRowComparer.GetInstance


        For Each thisInvRow In target.Rows
            ' The first target row for which the comparer returns a negative value gives True; an
            ' empty table gives False.
            If (thisInvRowComparer.Compare(thisInvRow, thisRow) < 0) Then
                Return True
            End If
        Next

        Return False
    End Function
End Class
