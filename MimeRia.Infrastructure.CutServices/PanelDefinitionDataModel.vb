' Owns the shared PanelDefinition list that PanelDefinitionArray instances append to;
' ResetDataModel replaces it with a new empty list, and instances made before that keep the old
' one.
Option Strict On
Option Explicit On

Imports System.Collections

Public Class PanelDefinitionDataModel

    ' Nested Instance
    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As PanelDefinitionDataModel = New PanelDefinitionDataModel
    End Class

    Public Shared PanelDefinition As ArrayList

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As PanelDefinitionDataModel
        Return NestedInstance.INSTANCE
    End Function

    Public Shared Sub ResetDataModel()
        PanelDefinition = New ArrayList
    End Sub

End Class
