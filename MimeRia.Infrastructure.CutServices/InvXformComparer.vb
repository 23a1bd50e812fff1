' Orders InvXform records for non-generic sorts such as ArrayList.Sort. Records sort by ascending
' Length first, then by SourceLocation, then by DestLocation, and String.Compare breaks ties
' between the locations.
Imports System.Collections.Generic
Imports System.Collections

Public Class InvXformComparer
    Implements IComparer
    Public Function Compare(ByVal o1 As Object, ByVal o2 As Object) As Integer Implements IComparer.Compare
        Dim RetVal As Integer
        ' CType throws if either argument is not an InvXform, and a Nothing argument fails on
        ' .Length below.
        Dim Inv1 As InvXform = CType(o1, InvXform)
        Dim Inv2 As InvXform = CType(o2, InvXform)
        RetVal = 0

        ' Example: lengths 96 and 120 give a negative result, so the 96 record sorts first; equal
        ' lengths fall through to the locations.
        RetVal = Inv1.Length.CompareTo(Inv2.Length)
        If RetVal <> 0 Then
            Return RetVal
        End If

        ' Sort by source and then Destination
        RetVal = String.Compare(Inv1.SourceLocation, Inv2.SourceLocation)
        If RetVal <> 0 Then
            Return RetVal
        End If
        Return String.Compare(Inv1.DestLocation, Inv2.DestLocation)
    End Function
End Class
