' Form around a checked list of reports, with buttons that check or uncheck every entry at once,
' plus two shared report titles.
Option Explicit On 

Imports System.ComponentModel

Public Class ReportSelectorForm

    Public Sub New()
        MyBase.New()


        'This call is required by the Windows Form Designer.
        InitializeComponent()

        

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These titles are shared and writable, so a change made anywhere applies to every use of the
    ''' form.
    ''' </summary>
    Public Shared InventorySummaryReport As String = "Inventory Summary Report"
    Public Shared ReportOfCurrentInventoryByLocation As String = "Report of Current Inventory by Location"

    Private Sub ReportsSelectAllButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportsSelecteAllButton.Click
        Dim i As Integer
        ' On an empty list the loop does not run; otherwise every index is set to Checked.
        For i = 0 To ReportsCheckedListBox.Items.Count - 1
            ReportsCheckedListBox.SetItemCheckState(i, CheckState.Checked)
        Next

    End Sub

    Private Sub ReportsDeselecteAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportsDeselecteAll.Click
        Dim i As Integer
        For i = 0 To ReportsCheckedListBox.Items.Count - 1
            ' Mirrors the select-all handler, setting every index to Unchecked.
            ReportsCheckedListBox.SetItemCheckState(i, CheckState.Unchecked)
        Next
    End Sub

   
End Class
