''' <summary>
''' Dialog that shows a header line and a detail text for invalid records, each readable and
''' writable through its own property. Its Save button raises the Save event for a listener and then
''' closes, while its Continue button only closes.
''' </summary>
Public Class FrmValidatePMD
    Inherits MVPViewBase

    Public Event Save() 'This click event will send the presenter back for the save message to the populated file.

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The event is raised before Close, so a handler runs while the form and its text boxes
        ' are still open and readable.
        RaiseEvent Save()
        Me.Close()
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Me.Close()
    End Sub

    Public Property InvalidRecordHeader() As String
        Get
            Return txbxHeader.Text
        End Get
        Set(ByVal value As String)
            txbxHeader.Text = value
        End Set
    End Property

    Public Property InvalidRecordDetail() As String
        Get
            Return rTxBxDetail.Text
        End Get
        Set(ByVal value As String)
            rTxBxDetail.Text = value
        End Set
    End Property

End Class
