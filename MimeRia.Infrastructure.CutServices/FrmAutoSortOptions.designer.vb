Partial Class FrmAutoSortOptions
    Inherits MVPViewBase

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProduct = New System.Windows.Forms.Label
        Me.rdbtnLength = New System.Windows.Forms.RadioButton
        Me.rdbtnAscending = New System.Windows.Forms.RadioButton
        Me.rdbtnDescending = New System.Windows.Forms.RadioButton
        Me.rdbtnPlotId = New System.Windows.Forms.RadioButton
        Me.rdbtnSquareBundle = New System.Windows.Forms.RadioButton
        Me.rdbtnDoNotSort = New System.Windows.Forms.RadioButton
        Me.btnSort = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.grpBxOrder = New System.Windows.Forms.GroupBox
        Me.grpBxSortBy = New System.Windows.Forms.GroupBox
        Me.cbProducts = New System.Windows.Forms.ComboBox
        Me.grpBxOrder.SuspendLayout()
        Me.grpBxSortBy.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProduct
        '
        Me.lblProduct.Location = New System.Drawing.Point(24, 8)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(56, 23)
        Me.lblProduct.TabIndex = 1
        Me.lblProduct.Text = "Product:"
        '
        'rdbtnLength
        '
        Me.rdbtnLength.Location = New System.Drawing.Point(8, 27)
        Me.rdbtnLength.Name = "rdbtnLength"
        Me.rdbtnLength.Size = New System.Drawing.Size(104, 24)
        Me.rdbtnLength.TabIndex = 3
        Me.rdbtnLength.Text = "Length"
        '
        'rdbtnAscending
        '
        Me.rdbtnAscending.Enabled = False
        Me.rdbtnAscending.ForeColor = System.Drawing.Color.Black
        Me.rdbtnAscending.Location = New System.Drawing.Point(24, 17)
        Me.rdbtnAscending.Name = "rdbtnAscending"
        Me.rdbtnAscending.Size = New System.Drawing.Size(104, 24)
        Me.rdbtnAscending.TabIndex = 4
        Me.rdbtnAscending.Text = "Ascending"
        '
        'rdbtnDescending
        '
        Me.rdbtnDescending.Enabled = False
        Me.rdbtnDescending.ForeColor = System.Drawing.Color.Black
        Me.rdbtnDescending.Location = New System.Drawing.Point(24, 41)
        Me.rdbtnDescending.Name = "rdbtnDescending"
        Me.rdbtnDescending.Size = New System.Drawing.Size(104, 24)
        Me.rdbtnDescending.TabIndex = 5
        Me.rdbtnDescending.Text = "Descending"
        '
        'rdbtnPlotId
        '
        Me.rdbtnPlotId.Location = New System.Drawing.Point(8, 67)
        Me.rdbtnPlotId.Name = "rdbtnPlotId"
        Me.rdbtnPlotId.Size = New System.Drawing.Size(104, 24)
        Me.rdbtnPlotId.TabIndex = 6
        Me.rdbtnPlotId.Text = "Plot ID"
        '
        'rdbtnSquareBundle
        '
        Me.rdbtnSquareBundle.Location = New System.Drawing.Point(8, 106)
        Me.rdbtnSquareBundle.Name = "rdbtnSquareBundle"
        Me.rdbtnSquareBundle.Size = New System.Drawing.Size(104, 24)
        Me.rdbtnSquareBundle.TabIndex = 9
        Me.rdbtnSquareBundle.Text = "Square Bundle"
        '
        'rdbtnDoNotSort
        '
        Me.rdbtnDoNotSort.Location = New System.Drawing.Point(8, 146)
        Me.rdbtnDoNotSort.Name = "rdbtnDoNotSort"
        Me.rdbtnDoNotSort.Size = New System.Drawing.Size(168, 24)
        Me.rdbtnDoNotSort.TabIndex = 12
        Me.rdbtnDoNotSort.Text = "Do Not Define Sort Order"
        '
        'btnSort
        '
        Me.btnSort.Location = New System.Drawing.Point(165, 225)
        Me.btnSort.Name = "btnSort"
        Me.btnSort.Size = New System.Drawing.Size(75, 24)
        Me.btnSort.TabIndex = 13
        Me.btnSort.Text = "Sort"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(253, 225)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        '
        'grpBxOrder
        '
        Me.grpBxOrder.Controls.Add(Me.rdbtnDescending)
        Me.grpBxOrder.Controls.Add(Me.rdbtnAscending)
        Me.grpBxOrder.ForeColor = System.Drawing.Color.Black
        Me.grpBxOrder.Location = New System.Drawing.Point(152, 27)
        Me.grpBxOrder.Name = "grpBxOrder"
        Me.grpBxOrder.Size = New System.Drawing.Size(144, 72)
        Me.grpBxOrder.TabIndex = 17
        Me.grpBxOrder.TabStop = False
        Me.grpBxOrder.Text = "Order"
        '
        'grpBxSortBy
        '
        Me.grpBxSortBy.Controls.Add(Me.rdbtnDoNotSort)
        Me.grpBxSortBy.Controls.Add(Me.rdbtnPlotId)
        Me.grpBxSortBy.Controls.Add(Me.rdbtnLength)
        Me.grpBxSortBy.Controls.Add(Me.rdbtnSquareBundle)
        Me.grpBxSortBy.Controls.Add(Me.grpBxOrder)
        Me.grpBxSortBy.Location = New System.Drawing.Point(16, 40)
        Me.grpBxSortBy.Name = "grpBxSortBy"
        Me.grpBxSortBy.Size = New System.Drawing.Size(312, 179)
        Me.grpBxSortBy.TabIndex = 21
        Me.grpBxSortBy.TabStop = False
        Me.grpBxSortBy.Text = "Sort By: "
        '
        'cbProducts
        '
        Me.cbProducts.FormattingEnabled = True
        Me.cbProducts.Location = New System.Drawing.Point(74, 5)
        Me.cbProducts.Name = "cbProducts"
        Me.cbProducts.Size = New System.Drawing.Size(254, 21)
        Me.cbProducts.TabIndex = 22
        '
        'FrmAutoSortOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(342, 254)
        Me.Controls.Add(Me.cbProducts)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSort)
        Me.Controls.Add(Me.lblProduct)
        Me.Controls.Add(Me.grpBxSortBy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAutoSortOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Auto Sort Options"
        Me.grpBxOrder.ResumeLayout(False)
        Me.grpBxSortBy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents rdbtnAscending As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtnDescending As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtnPlotId As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtnSquareBundle As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtnDoNotSort As System.Windows.Forms.RadioButton
    Friend WithEvents btnSort As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grpBxOrder As System.Windows.Forms.GroupBox
    Friend WithEvents rdbtnLength As System.Windows.Forms.RadioButton
    Friend WithEvents grpBxSortBy As System.Windows.Forms.GroupBox
    Friend WithEvents cbProducts As System.Windows.Forms.ComboBox
End Class
