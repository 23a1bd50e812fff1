' Keeps one shared count per PET_PRECUT_FIELDS item, indexed by the item's Key; Counts stays
' Nothing until ResetDataModel runs.
Option Strict On
Option Explicit On

Public Class PETPreCutDataModel
    Public Shared Counts() As Integer

    ' Nested Instance
    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As PETPreCutDataModel = New PETPreCutDataModel
    End Class 'NestedInstance

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As PETPreCutDataModel
        Return NestedInstance.INSTANCE
    End Function 'GetInstance

    Public Shared Sub ResetDataModel()
        ' The upper bound is Size - 1, so the eight fields give indexes 0 to 7, all reset to zero.
        ReDim Counts(PET_PRECUT_FIELDS.Size - 1)
    End Sub

    Public Shared Sub Display()
        Dim s As String = "PETPreCutDataModel: "
        Dim i As Integer

        For i = 0 To PET_PRECUT_FIELDS.Size - 1
            s = s + PET_PRECUT_FIELDS.MatchKey(i).ToString + ": " + CStr(Counts(i)) + ", "
        Next i
    End Sub

End Class
