Imports MimeRia.Infrastructure.Library

Partial Public Class frmWorkOrder
    Inherits ViewWin

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgWO As System.Windows.Forms.DataGrid

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWorkOrder))
        Me.dgWO = New System.Windows.Forms.DataGrid
        CType(Me.dgWO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgWO
        '
        Me.dgWO.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.dgWO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgWO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgWO.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgWO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgWO.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.dgWO.CaptionForeColor = System.Drawing.Color.MidnightBlue
        Me.dgWO.DataMember = ""
        Me.dgWO.FlatMode = True
        Me.dgWO.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dgWO.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgWO.GridLineColor = System.Drawing.Color.Gainsboro
        Me.dgWO.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.dgWO.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.dgWO.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dgWO.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.dgWO.LinkColor = System.Drawing.Color.Teal
        Me.dgWO.Location = New System.Drawing.Point(0, 0)
        Me.dgWO.Name = "dgWO"
        Me.dgWO.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.dgWO.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.dgWO.ReadOnly = True
        Me.dgWO.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgWO.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.dgWO.Size = New System.Drawing.Size(792, 568)
        Me.dgWO.TabIndex = 9
        '
        'frmWorkOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.dgWO)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWorkOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scheduled WorkOrder"
        Me.TopMost = True
        CType(Me.dgWO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
