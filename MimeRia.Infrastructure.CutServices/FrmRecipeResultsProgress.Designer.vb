<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRecipeResultsProgress
    Inherits FrmRecipeResultsBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Public WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents lblOptimizerProgress As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRecipeResultsProgress))
        Me.btnStop = New System.Windows.Forms.Button
        Me.lblOptimizerProgress = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'UserCtrlRecipeResultsStats
        '
        Me.UserCtrlRecipeResultsStats.Location = New System.Drawing.Point(0, 318)
        Me.UserCtrlRecipeResultsStats.Size = New System.Drawing.Size(600, 66)
        '
        'UserCtrlRecipeResultsCutPatterns
        '
        Me.UserCtrlRecipeResultsCutPatterns.Size = New System.Drawing.Size(606, 317)
        '
        'btnStop
        '
        Me.btnStop.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStop.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStop.Location = New System.Drawing.Point(212, 422)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(200, 23)
        Me.btnStop.TabIndex = 8
        Me.btnStop.Text = "Accept Optimization and Continue"
        '
        'lblOptimizerProgress
        '
        Me.lblOptimizerProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOptimizerProgress.Location = New System.Drawing.Point(0, 390)
        Me.lblOptimizerProgress.Name = "lblOptimizerProgress"
        Me.lblOptimizerProgress.Size = New System.Drawing.Size(104, 24)
        Me.lblOptimizerProgress.TabIndex = 13
        Me.lblOptimizerProgress.Text = "Optimizer Progress"
        Me.lblOptimizerProgress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(110, 391)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(476, 23)
        Me.ProgressBar.TabIndex = 14
        '
        'FrmRecipeResultsProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(598, 452)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.lblOptimizerProgress)
        Me.Controls.Add(Me.btnStop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRecipeResultsProgress"
        Me.Controls.SetChildIndex(Me.UserCtrlRecipeResultsCutPatterns, 0)
        Me.Controls.SetChildIndex(Me.UserCtrlRecipeResultsStats, 0)
        Me.Controls.SetChildIndex(btnStop, 0)
        Me.Controls.SetChildIndex(lblOptimizerProgress, 0)
        Me.Controls.SetChildIndex(Me.ProgressBar, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
