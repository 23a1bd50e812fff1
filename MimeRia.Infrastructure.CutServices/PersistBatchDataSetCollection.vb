' Serializable wrapper around one ArrayList. GetInstance returns a new instance on every call.
' Items hands out the list itself, so callers add and remove entries directly and Count reflects
' them.
Imports System
Imports System.Collections

<Serializable()> _
Public Class PersistBatchDataSetCollection

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As PersistBatchDataSetCollection
        Return New PersistBatchDataSetCollection
    End Function

    ReadOnly Property Count() As Integer
        Get
            Return _dataSetArray.Count
        End Get
    End Property

    ReadOnly Property Items() As ArrayList
        Get
            Return _dataSetArray
        End Get
    End Property

    Dim _dataSetArray As New ArrayList

End Class
