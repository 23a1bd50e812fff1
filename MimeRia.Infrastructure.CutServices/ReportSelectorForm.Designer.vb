Partial Public Class ReportSelectorForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ReportsCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents ReportsDeselecteAll As System.Windows.Forms.Button
    Friend WithEvents ReportsSelecteAllButton As System.Windows.Forms.Button
    Friend WithEvents GenerateReportsButton As System.Windows.Forms.Button
    Friend WithEvents ReportsCancelButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ReportSelectorForm))
        Me.ReportsCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.ReportsDeselecteAll = New System.Windows.Forms.Button
        Me.ReportsSelecteAllButton = New System.Windows.Forms.Button
        Me.GenerateReportsButton = New System.Windows.Forms.Button
        Me.ReportsCancelButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ReportsCheckedListBox
        '
        Me.ReportsCheckedListBox.CheckOnClick = True
        Me.ReportsCheckedListBox.Items.AddRange(New Object() {"Inventory Summary Report", "Report of Current Inventory by Location"})
        Me.ReportsCheckedListBox.Location = New System.Drawing.Point(8, 6)
        Me.ReportsCheckedListBox.Name = "ReportsCheckedListBox"
        Me.ReportsCheckedListBox.Size = New System.Drawing.Size(360, 214)
        Me.ReportsCheckedListBox.TabIndex = 5
        '
        'ReportsDeselecteAll
        '
        Me.ReportsDeselecteAll.Location = New System.Drawing.Point(88, 238)
        Me.ReportsDeselecteAll.Name = "ReportsDeselecteAll"
        Me.ReportsDeselecteAll.TabIndex = 7
        Me.ReportsDeselecteAll.Text = "Clear All"
        '
        'ReportsSelecteAllButton
        '
        Me.ReportsSelecteAllButton.Location = New System.Drawing.Point(8, 238)
        Me.ReportsSelecteAllButton.Name = "ReportsSelecteAllButton"
        Me.ReportsSelecteAllButton.TabIndex = 6
        Me.ReportsSelecteAllButton.Text = "Select All"
        '
        'GenerateReportsButton
        '
        Me.GenerateReportsButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.GenerateReportsButton.Location = New System.Drawing.Point(184, 238)
        Me.GenerateReportsButton.Name = "GenerateReportsButton"
        Me.GenerateReportsButton.Size = New System.Drawing.Size(104, 23)
        Me.GenerateReportsButton.TabIndex = 8
        Me.GenerateReportsButton.Text = "Generate Reports"
        '
        'ReportsCancelButton
        '
        Me.ReportsCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ReportsCancelButton.Location = New System.Drawing.Point(296, 238)
        Me.ReportsCancelButton.Name = "ReportsCancelButton"
        Me.ReportsCancelButton.TabIndex = 9
        Me.ReportsCancelButton.Text = "Cancel"
        '
        'ReportSelectorForm
        '
        Me.AcceptButton = Me.GenerateReportsButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ReportsCancelButton
        Me.ClientSize = New System.Drawing.Size(376, 266)
        Me.Controls.Add(Me.ReportsCheckedListBox)
        Me.Controls.Add(Me.ReportsDeselecteAll)
        Me.Controls.Add(Me.ReportsSelecteAllButton)
        Me.Controls.Add(Me.GenerateReportsButton)
        Me.Controls.Add(Me.ReportsCancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReportSelectorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Reports"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
