Partial Class FrmRecipeResultsScenario
    Inherits FrmRecipeResultsBase

    ' Overrides dispose so it can clean up the component list
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub 'Dispose

#Region "Windows Form Designer generated code"
    Friend WithEvents chBxEnforceSort As System.Windows.Forms.CheckBox
    Friend WithEvents btnMasterCutPatternDetail As System.Windows.Forms.Button
    Friend WithEvents UserCtrlBoardsCutDirectionLegendRight As UserCtrlBoardsCutDirectionLegend
    Friend WithEvents UserCtrlBoardsCutDirectionLegendLeft As UserCtrlBoardsCutDirectionLegend
    Friend WithEvents UserCtrlBoardsCutDirectionLegendTop As UserCtrlBoardsCutDirectionLegend
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents pnlInventory As System.Windows.Forms.Panel
    Friend WithEvents dgInventoryAtAllSelectedLocations As System.Windows.Forms.DataGrid
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCreateNewScenario As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRecipeResultsScenario))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlInventory = New System.Windows.Forms.Panel
        Me.dgInventoryAtAllSelectedLocations = New System.Windows.Forms.DataGrid
        Me.btnCreateNewScenario = New System.Windows.Forms.Button
        Me.btnMasterCutPatternDetail = New System.Windows.Forms.Button
        Me.UserCtrlBoardsCutDirectionLegendLeft = New UserCtrlBoardsCutDirectionLegend()
        Me.UserCtrlBoardsCutDirectionLegendTop = New UserCtrlBoardsCutDirectionLegend()
        Me.UserCtrlBoardsCutDirectionLegendRight = New UserCtrlBoardsCutDirectionLegend()
        Me.chBxEnforceSort = New System.Windows.Forms.CheckBox
        Me.pnlInventory.SuspendLayout()
        CType(Me.dgInventoryAtAllSelectedLocations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UserCtrlRecipeResultsStats
        '
        Me.UserCtrlRecipeResultsStats.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UserCtrlRecipeResultsStats.Location = New System.Drawing.Point(0, 314)
        Me.UserCtrlRecipeResultsStats.Size = New System.Drawing.Size(576, 91)
        '
        'UserCtrlRecipeResultsCutPatterns
        '
        Me.UserCtrlRecipeResultsCutPatterns.Location = New System.Drawing.Point(31, 41)
        Me.UserCtrlRecipeResultsCutPatterns.Size = New System.Drawing.Size(606, 313)
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(440, 411)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel Changes"
        '
        'pnlInventory
        '
        Me.pnlInventory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInventory.Controls.Add(Me.dgInventoryAtAllSelectedLocations)
        Me.pnlInventory.Location = New System.Drawing.Point(256, 0)
        Me.pnlInventory.Name = "pnlInventory"
        Me.pnlInventory.Size = New System.Drawing.Size(305, 391)
        Me.pnlInventory.TabIndex = 9
        '
        'dgInventoryAtAllSelectedLocations
        '
        Me.dgInventoryAtAllSelectedLocations.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgInventoryAtAllSelectedLocations.CaptionVisible = False
        Me.dgInventoryAtAllSelectedLocations.DataMember = ""
        Me.dgInventoryAtAllSelectedLocations.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgInventoryAtAllSelectedLocations.Location = New System.Drawing.Point(8, 8)
        Me.dgInventoryAtAllSelectedLocations.Name = "dgInventoryAtAllSelectedLocations"
        Me.dgInventoryAtAllSelectedLocations.ReadOnly = True
        Me.dgInventoryAtAllSelectedLocations.Size = New System.Drawing.Size(289, 375)
        Me.dgInventoryAtAllSelectedLocations.TabIndex = 10
        '
        'btnCreateNewScenario
        '
        Me.btnCreateNewScenario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreateNewScenario.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCreateNewScenario.Location = New System.Drawing.Point(304, 411)
        Me.btnCreateNewScenario.Name = "btnCreateNewScenario"
        Me.btnCreateNewScenario.Size = New System.Drawing.Size(120, 23)
        Me.btnCreateNewScenario.TabIndex = 10
        Me.btnCreateNewScenario.Text = "Create New Scenario"
        '
        'btnMasterCutPatternDetail
        '
        Me.btnMasterCutPatternDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMasterCutPatternDetail.Location = New System.Drawing.Point(12, 411)
        Me.btnMasterCutPatternDetail.Name = "btnMasterCutPatternDetail"
        Me.btnMasterCutPatternDetail.Size = New System.Drawing.Size(136, 23)
        Me.btnMasterCutPatternDetail.TabIndex = 12
        Me.btnMasterCutPatternDetail.Text = "Master Cut Pattern Detail"
        Me.btnMasterCutPatternDetail.Visible = False
        '
        'UserCtrlBoardsCutDirectionLegendLeft
        '
        Me.UserCtrlBoardsCutDirectionLegendLeft.IMVPUserCtrlPresenter = Nothing
        Me.UserCtrlBoardsCutDirectionLegendLeft.IRenderer = Nothing
        Me.UserCtrlBoardsCutDirectionLegendLeft.Location = New System.Drawing.Point(0, 0)
        Me.UserCtrlBoardsCutDirectionLegendLeft.Name = "UserCtrlBoardsCutDirectionLegendLeft"
        Me.UserCtrlBoardsCutDirectionLegendLeft.Size = New System.Drawing.Size(100, 100)
        Me.UserCtrlBoardsCutDirectionLegendLeft.TabIndex = 13
        '
        'UserCtrlBoardsCutDirectionLegendTop
        '
        Me.UserCtrlBoardsCutDirectionLegendTop.IMVPUserCtrlPresenter = Nothing
        Me.UserCtrlBoardsCutDirectionLegendTop.IRenderer = Nothing
        Me.UserCtrlBoardsCutDirectionLegendTop.Location = New System.Drawing.Point(106, 0)
        Me.UserCtrlBoardsCutDirectionLegendTop.Name = "UserCtrlBoardsCutDirectionLegendTop"
        Me.UserCtrlBoardsCutDirectionLegendTop.Size = New System.Drawing.Size(100, 100)
        Me.UserCtrlBoardsCutDirectionLegendTop.TabIndex = 14
        '
        'UserCtrlBoardsCutDirectionLegendRight
        '
        Me.UserCtrlBoardsCutDirectionLegendRight.IMVPUserCtrlPresenter = Nothing
        Me.UserCtrlBoardsCutDirectionLegendRight.IRenderer = Nothing
        Me.UserCtrlBoardsCutDirectionLegendRight.Location = New System.Drawing.Point(212, 0)
        Me.UserCtrlBoardsCutDirectionLegendRight.Name = "UserCtrlBoardsCutDirectionLegendRight"
        Me.UserCtrlBoardsCutDirectionLegendRight.Size = New System.Drawing.Size(100, 100)
        Me.UserCtrlBoardsCutDirectionLegendRight.TabIndex = 15
        '
        'chBxEnforceSort
        '
        Me.chBxEnforceSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chBxEnforceSort.AutoSize = True
        Me.chBxEnforceSort.Checked = True
        Me.chBxEnforceSort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chBxEnforceSort.Location = New System.Drawing.Point(169, 415)
        Me.chBxEnforceSort.Name = "chBxEnforceSort"
        Me.chBxEnforceSort.Size = New System.Drawing.Size(114, 17)
        Me.chBxEnforceSort.TabIndex = 16
        Me.chBxEnforceSort.Text = "Enforce Sort Order"
        Me.chBxEnforceSort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chBxEnforceSort.UseVisualStyleBackColor = True
        '
        'FrmRecipeResultsScenario
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(598, 445)
        Me.Controls.Add(Me.btnMasterCutPatternDetail)
        Me.Controls.Add(Me.chBxEnforceSort)
        Me.Controls.Add(Me.btnCreateNewScenario)
        Me.Controls.Add(Me.pnlInventory)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.UserCtrlBoardsCutDirectionLegendRight)
        Me.Controls.Add(Me.UserCtrlBoardsCutDirectionLegendTop)
        Me.Controls.Add(Me.UserCtrlBoardsCutDirectionLegendLeft)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRecipeResultsScenario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Controls.SetChildIndex(Me.UserCtrlBoardsCutDirectionLegendLeft, 0)
        Me.Controls.SetChildIndex(Me.UserCtrlBoardsCutDirectionLegendTop, 0)
        Me.Controls.SetChildIndex(Me.UserCtrlBoardsCutDirectionLegendRight, 0)
        Me.Controls.SetChildIndex(Me.UserCtrlRecipeResultsCutPatterns, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlInventory, 0)
        Me.Controls.SetChildIndex(Me.btnCreateNewScenario, 0)
        Me.Controls.SetChildIndex(Me.chBxEnforceSort, 0)
        Me.Controls.SetChildIndex(Me.btnMasterCutPatternDetail, 0)
        Me.Controls.SetChildIndex(Me.UserCtrlRecipeResultsStats, 0)
        Me.pnlInventory.ResumeLayout(False)
        CType(Me.dgInventoryAtAllSelectedLocations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
