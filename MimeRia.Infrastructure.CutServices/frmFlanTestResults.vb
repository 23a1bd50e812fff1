Public Class frmFlanTestResults

  ''' <summary>
  ''' TextBox1 exists only after InitializeComponent, so set its text after construction.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

End Class
