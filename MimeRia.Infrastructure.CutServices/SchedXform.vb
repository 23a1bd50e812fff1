' Schedule-phase inventory command. Execute stores the collection through the inherited Serialize
' under the given key and returns that key as the file name, for example 42_Schedule, which
' ProduceProdRun and Undo later read back.
Option Strict Off
Option Explicit On 

Imports System
Imports MimeRia.Infrastructure.Library
Imports Sharp3D.Math.Core
Imports MimeRia.Infrastructure.CutServices.Constants.NormalizedValues
Imports OptiFab = MimeRia.Infrastructure.JalriTo
Imports System.Data.SqlClient
Imports System.Timers

#Region "PersistServices"

Public Class SchedXform
    Inherits InvXformCmdBase
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As SchedXform
        Return New SchedXform()
    End Function

    Public Overrides Function Execute(ByVal collection As ProdOrderXformCollection, ByVal prodRun As String) As Object
        Dim fileName As String = Serialize(collection, prodRun)

        Return fileName
    End Function


End Class


#End Region
