Imports System.IO
Imports System.Text
Imports MimeRia.Infrastructure.CutServices.FrmValidatePMD
Imports System.Windows.Forms


''' <summary>
''' Presenter for the import validation dialog. GetInstance is the only way to create one, because
''' the constructor is private.
''' </summary>
Public Class ValidatePMDPresenter
    Inherits MVPPresenterBase


    ''' <summary>
    ''' save writes this string, not InvalidReasons. InvalidReasons only fills the form's detail
    ''' box, so the two can differ.
    ''' </summary>
    Public InvalidRecords As String  'This is the string containing all the records that failed import
    Private pPMDFilename As String

    Private pFrmValidatePMD As FrmValidatePMD

    ''' <summary>
    ''' This is appended to the whole PMDFilename, so "jobs.pmd" becomes
    ''' "jobs.pmd.InvalidPMDRecords.txt".
    ''' </summary>
    Private Const InvalidImportFilenamePostpend As String = ".InvalidPMDRecords.txt"

    'made it private to avoid default constructor.
    Private Sub New()

    End Sub

    'This Creates a new instance of the presenter whenever called
    Public Shared Function GetInstance() As ValidatePMDPresenter
        Return New ValidatePMDPresenter
    End Function

    'This is the Filename in Question. Maybe useful for the User. The header of the form shows the filename as well
    Public Property PMDFilename() As String
        Get
            Return Me.pPMDFilename
        End Get
        Set(ByVal value As String)
            Me.pPMDFilename = value
            ' Setting the filename also rewrites the form header, so the view must already be
            ' attached.
            Me.InvalidRecordHeader = value
        End Set
    End Property

    'Populate the header of the form with the specific file
    Public Property InvalidRecordHeader() As String
        Get
            Return FrmValidatePMD().InvalidRecordHeader
        End Get
        Set(ByVal value As String)
            ' Only the file name part is shown, so "data\jobs.pmd" gives "Invalid records found in
            ' file jobs.pmd".
            Dim sb As New StringBuilder
            sb.Append("Invalid records found in file ")
            sb.Append(Path.GetFileName(value))
            FrmValidatePMD.InvalidRecordHeader = sb.ToString
        End Set
    End Property

    Public Property InvalidReasons() As String
        Get
            Return FrmValidatePMD.InvalidRecordDetail
        End Get
        Set(ByVal value As String)
            FrmValidatePMD.InvalidRecordDetail = value
        End Set
    End Property




    Protected Overrides Sub init()
        MyBase.init()
        ' Subscribes save to the form's Save event. The attached view must be a FrmValidatePMD by
        ' this point.
        AddHandler FrmValidatePMD().Save, AddressOf save
    End Sub

    Protected Overrides Sub loadViewFromModel()

    End Sub

    Protected Overrides Sub saveToModel()

    End Sub

    Protected Overrides Sub viewUpdated()

    End Sub

    Private Function FrmValidatePMD() As FrmValidatePMD

        ' CType throws InvalidCastException if the attached view is not a FrmValidatePMD.
        Return CType(IMVPView, FrmValidatePMD)

    End Function

    'The user sends back the save event here.
    Private Sub save()
        Dim sd As New SaveFileDialog
        sd.Title = "Save invalid records to file"
        ' The suggested name keeps the PMD file's folder and full name.
        sd.FileName = Me.PMDFilename & InvalidImportFilenamePostpend
        sd.Filter = "Text Documents (*.txt)|*.txt"
        ' Nothing is written if the user cancels the dialog.
        If sd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                Using writer As New StreamWriter(sd.FileName)
                    writer.Write(Me.InvalidRecords)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, sd.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


    End Sub

End Class
