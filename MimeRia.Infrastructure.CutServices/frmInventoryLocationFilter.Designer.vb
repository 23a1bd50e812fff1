<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventoryLocationFilter
    Inherits Infrastructure.Library.ViewWin

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents chkLstLocations As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnDeselectedAll As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInventoryLocationFilter))
        Me.chkLstLocations = New System.Windows.Forms.CheckedListBox()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnDeselectedAll = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkLstLocations
        '
        Me.chkLstLocations.CheckOnClick = True
        Me.chkLstLocations.Location = New System.Drawing.Point(8, 8)
        Me.chkLstLocations.Name = "chkLstLocations"
        Me.chkLstLocations.Size = New System.Drawing.Size(304, 199)
        Me.chkLstLocations.TabIndex = 0
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(8, 224)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(64, 24)
        Me.btnSelectAll.TabIndex = 1
        Me.btnSelectAll.Text = "Select All"
        '
        'btnDeselectedAll
        '
        Me.btnDeselectedAll.Location = New System.Drawing.Point(80, 224)
        Me.btnDeselectedAll.Name = "btnDeselectedAll"
        Me.btnDeselectedAll.Size = New System.Drawing.Size(64, 24)
        Me.btnDeselectedAll.TabIndex = 2
        Me.btnDeselectedAll.Text = "Clear All"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(176, 224)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(248, 224)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'frmInventoryLocationFilter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 266)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnDeselectedAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.chkLstLocations)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInventoryLocationFilter"
        Me.ShowInTaskbar = False
        Me.Text = "Select Locations"
        Me.ResumeLayout(False)

    End Sub

End Class
