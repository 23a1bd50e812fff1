' Compares two DataRows by their decimallength, location and lengthuom values: the result is -1
' when all three match and 0 otherwise. Instances come only from GetInstance.
Option Explicit On
Option Strict On
Imports System.Collections

Public Class InvConsiderRowComparer
    Implements IComparer

    Private Sub New()
        ' private
    End Sub

    Public Shared Function GetInstance() As InvConsiderRowComparer
        Return New InvConsiderRowComparer
    End Function

    Public Function Compare(ByVal firstProd As Object, ByVal secondProd As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Nothing also fails this TypeOf test, so a null argument throws the same
        ' ArgumentException.
        If Not TypeOf firstProd Is DataRow Then Throw New ArgumentException("Compare parameter must be of type 'DataRow'")
        If Not TypeOf secondProd Is DataRow Then Throw New ArgumentException("Compare parameter must be of type 'DataRow'")

        Dim prdRow1, prdRow2 As DataRow

        prdRow1 = CType(firstProd, DataRow)
        prdRow2 = CType(secondProd, DataRow)

        ' Each value is compared with Object.Equals on its boxed value, so a Double matches only
        ' another equal Double. And is not short-circuiting, so all three columns are always read.
        If prdRow1.Item("decimallength").Equals(prdRow2.Item("decimallength")) And _
           prdRow1.Item("location").Equals(prdRow2.Item("location")) And _
           prdRow1.Item("lengthuom").Equals(prdRow2.Item("lengthuom")) Then Return -1

        Return 0
    End Function
End Class
