Imports System.ComponentModel

Partial Public Class UserCtrlBoardsCutDirectionLegend

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

End Class
