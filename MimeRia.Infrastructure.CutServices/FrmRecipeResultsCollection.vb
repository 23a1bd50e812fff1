Option Strict On
Option Explicit On

''' <summary>
''' Plain text window for result details. The caller sets the title and body through FormTitle and
''' DisplayText.
''' </summary>
Public Class FrmRecipeResultsCollection
	Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Property FormTitle() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal newValue As String)
            Me.Text = newValue
        End Set
    End Property

    Public Property DisplayText() As String
        Get
            Return Me.TextBox1.Text
        End Get
        Set(ByVal newValue As String)
            Me.TextBox1.Text = newValue
        End Set
    End Property

End Class
