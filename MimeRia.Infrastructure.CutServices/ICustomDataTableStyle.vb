' Declares one step that applies a style to a Windows Forms DataGrid passed ByRef.
Imports System.Windows.Forms

Public Interface ICustomDataTableStyle

    Sub Implement(ByRef mGrd As System.Windows.Forms.DataGrid)

End Interface
