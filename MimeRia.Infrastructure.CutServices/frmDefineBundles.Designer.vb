<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefineBundles
    Inherits MVPViewBase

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


    Friend WithEvents UserCtrlDefineBundle As MimeRia.Infrastructure.CutServices.UserCtrlRecipeResultsCutPatterns
    Friend WithEvents btnAutoSort As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UserCtrlDisplayBundles As MimeRia.Infrastructure.CutServices.UserCtrlRecipeResultsCutPatterns
    Friend WithEvents btnSaveAndClose As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnScoreBundles As System.Windows.Forms.Button
    Friend WithEvents lblSquarenessScore As System.Windows.Forms.Label
    Friend WithEvents btnSquareBundle As System.Windows.Forms.Button
    Friend WithEvents Images As System.Windows.Forms.ImageList
    Friend WithEvents tvJobProductBundle As System.Windows.Forms.TreeView
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefineBundles))
        Me.UserCtrlDefineBundle = New MimeRia.Infrastructure.CutServices.UserCtrlRecipeResultsCutPatterns
        Me.btnAutoSort = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSaveAndClose = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.UserCtrlDisplayBundles = New MimeRia.Infrastructure.CutServices.UserCtrlRecipeResultsCutPatterns
        Me.tvJobProductBundle = New System.Windows.Forms.TreeView
        Me.Images = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnSquareBundle = New System.Windows.Forms.Button
        Me.btnScoreBundles = New System.Windows.Forms.Button
        Me.lblSquarenessScore = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UserCtrlDefineBundle
        '
        Me.UserCtrlDefineBundle.AutoScroll = True
        Me.UserCtrlDefineBundle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.UserCtrlDefineBundle.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.UserCtrlDefineBundle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserCtrlDefineBundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserCtrlDefineBundle.IMVPUserCtrlPresenter = Nothing
        Me.UserCtrlDefineBundle.IRenderer = Nothing
        Me.UserCtrlDefineBundle.Location = New System.Drawing.Point(254, 198)
        Me.UserCtrlDefineBundle.Name = "UserCtrlDefineBundle"
        Me.UserCtrlDefineBundle.Size = New System.Drawing.Size(642, 294)
        Me.UserCtrlDefineBundle.TabIndex = 0
        '
        'btnAutoSort
        '
        Me.btnAutoSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAutoSort.Location = New System.Drawing.Point(776, 4)
        Me.btnAutoSort.Name = "btnAutoSort"
        Me.btnAutoSort.Size = New System.Drawing.Size(112, 24)
        Me.btnAutoSort.TabIndex = 2
        Me.btnAutoSort.Text = "Auto Sort..."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(254, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Bundles"
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAndClose.Location = New System.Drawing.Point(640, 504)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(112, 24)
        Me.btnSaveAndClose.TabIndex = 10
        Me.btnSaveAndClose.Text = "Save and Close"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(776, 504)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 24)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        '
        'UserCtrlDisplayBundles
        '
        Me.UserCtrlDisplayBundles.AutoScroll = True
        Me.UserCtrlDisplayBundles.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.UserCtrlDisplayBundles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserCtrlDisplayBundles.IMVPUserCtrlPresenter = Nothing
        Me.UserCtrlDisplayBundles.IRenderer = Nothing
        Me.UserCtrlDisplayBundles.Location = New System.Drawing.Point(254, 40)
        Me.UserCtrlDisplayBundles.Name = "UserCtrlDisplayBundles"
        Me.UserCtrlDisplayBundles.Size = New System.Drawing.Size(642, 156)
        Me.UserCtrlDisplayBundles.TabIndex = 12
        '
        'tvJobProductBundle
        '
        Me.tvJobProductBundle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvJobProductBundle.HideSelection = False
        Me.tvJobProductBundle.ImageIndex = 0
        Me.tvJobProductBundle.ImageList = Me.Images
        Me.tvJobProductBundle.Location = New System.Drawing.Point(0, 0)
        Me.tvJobProductBundle.Name = "tvJobProductBundle"
        Me.tvJobProductBundle.SelectedImageIndex = 0
        Me.tvJobProductBundle.Size = New System.Drawing.Size(248, 536)
        Me.tvJobProductBundle.TabIndex = 16
        '
        'Images
        '
        Me.Images.ImageStream = CType(resources.GetObject("Images.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Images.TransparentColor = System.Drawing.Color.Transparent
        Me.Images.Images.SetKeyName(0, "Job.bmp")
        Me.Images.Images.SetKeyName(1, "Product24.bmp")
        Me.Images.Images.SetKeyName(2, "Bundle24.bmp")
        '
        'ToolTip
        '
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UserCtrlDisplayBundles)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(254, 40, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(896, 196)
        Me.Panel1.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSquareBundle)
        Me.Panel2.Controls.Add(Me.btnScoreBundles)
        Me.Panel2.Controls.Add(Me.lblSquarenessScore)
        Me.Panel2.Controls.Add(Me.UserCtrlDefineBundle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(254, 198, 0, 40)
        Me.Panel2.Size = New System.Drawing.Size(896, 532)
        Me.Panel2.TabIndex = 18
        '
        'btnSquareBundle
        '
        Me.btnSquareBundle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSquareBundle.Location = New System.Drawing.Point(254, 503)
        Me.btnSquareBundle.Name = "btnSquareBundle"
        Me.btnSquareBundle.Size = New System.Drawing.Size(70, 23)
        Me.btnSquareBundle.TabIndex = 3
        Me.btnSquareBundle.Text = "Square"
        Me.btnSquareBundle.UseVisualStyleBackColor = True
        '
        'btnScoreBundles
        '
        Me.btnScoreBundles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnScoreBundles.Location = New System.Drawing.Point(330, 503)
        Me.btnScoreBundles.Name = "btnScoreBundles"
        Me.btnScoreBundles.Size = New System.Drawing.Size(70, 23)
        Me.btnScoreBundles.TabIndex = 2
        Me.btnScoreBundles.Text = "Score"
        Me.btnScoreBundles.UseVisualStyleBackColor = True
        '
        'lblSquarenessScore
        '
        Me.lblSquarenessScore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSquarenessScore.AutoSize = True
        Me.lblSquarenessScore.Location = New System.Drawing.Point(406, 508)
        Me.lblSquarenessScore.Name = "lblSquarenessScore"
        Me.lblSquarenessScore.Size = New System.Drawing.Size(100, 13)
        Me.lblSquarenessScore.TabIndex = 1
        Me.lblSquarenessScore.Text = "Squareness Score: "
        '
        'frmDefineBundles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(896, 532)
        Me.Controls.Add(Me.tvJobProductBundle)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveAndClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAutoSort)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDefineBundles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Define Bundles"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
