<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmValidatePMD

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmValidatePMD))
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.txbxHeader = New System.Windows.Forms.TextBox
        Me.rTxBxDetail = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(245, 254)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(123, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save Invalid Records"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnContinue.Location = New System.Drawing.Point(374, 254)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(72, 23)
        Me.btnContinue.TabIndex = 1
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'txbxHeader
        '
        Me.txbxHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txbxHeader.Location = New System.Drawing.Point(13, 13)
        Me.txbxHeader.Name = "txbxHeader"
        Me.txbxHeader.ReadOnly = True
        Me.txbxHeader.Size = New System.Drawing.Size(433, 20)
        Me.txbxHeader.TabIndex = 3
        '
        'rTxBxDetail
        '
        Me.rTxBxDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rTxBxDetail.ForeColor = System.Drawing.Color.Red
        Me.rTxBxDetail.Location = New System.Drawing.Point(13, 40)
        Me.rTxBxDetail.Name = "rTxBxDetail"
        Me.rTxBxDetail.ReadOnly = True
        Me.rTxBxDetail.Size = New System.Drawing.Size(433, 208)
        Me.rTxBxDetail.TabIndex = 4
        Me.rTxBxDetail.Text = ""
        '
        'FrmValidatePMD
        '
        Me.ClientSize = New System.Drawing.Size(458, 289)
        Me.Controls.Add(Me.rTxBxDetail)
        Me.Controls.Add(Me.txbxHeader)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmValidatePMD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validate Import"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents txbxHeader As System.Windows.Forms.TextBox
    Friend WithEvents rTxBxDetail As System.Windows.Forms.RichTextBox
End Class
