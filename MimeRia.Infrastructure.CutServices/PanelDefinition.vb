' Holds one panel's measurements as text; the computed fields receive the lengths converted to
' total inches by PanelDefinitionArray.Add.
Option Strict On
Option Explicit On

Public Class PanelDefinition
    Public panelNumber As String
    Public panelLength As String
    Public panelWidth As String
    Public panelDepth As String
    Public panelWeight As String
    Public panelArea As String

    ' calculated fields;
    Public computedPanelLength As String
    Public computedPanelWidth As String
    Public computedPanelDepth As String
End Class
