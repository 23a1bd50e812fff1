''' <summary>
''' singleton ImportReportDataSet maintains the import report data set.
''' </summary>
''' <remarks></remarks>
Public Class ImportReportDataSet

    ''' <summary>
    ''' Collects an import report in one shared instance: description mismatches and missing
    ''' products, each row an ArrayList of strings, plus the job name and PMD file. The nested
    ''' holder class creates the instance on the first GetInstance call, the Add methods append
    ''' rows, and Clear resets everything.
    ''' </summary>
    Private _arrayDescMismatch As ArrayList
    Private _arrayIDMissing As ArrayList
    Private _jobName As String
    Private _pmdFile As String


#Region " Public Properties "

    ''' <summary>
    ''' Returns the list object itself, so callers can read or change the stored rows directly.
    ''' </summary>
    Public ReadOnly Property DescriptionMismatches() As ArrayList
        Get
            Return _arrayDescMismatch
        End Get
    End Property

    Public ReadOnly Property MissingProducts() As ArrayList
        Get
            Return _arrayIDMissing
        End Get
    End Property

    Public Property JobName() As String
        Get
            Return _jobName
        End Get
        Set(ByVal Value As String)
            _jobName = Value
        End Set
    End Property

    Public Property PMDFile() As String
        Get
            Return _pmdFile
        End Get
        Set(ByVal Value As String)
            _pmdFile = Value
        End Set
    End Property

#End Region


#Region " Private Constructor "

    Private Sub New()
        _arrayDescMismatch = New ArrayList
        _arrayIDMissing = New ArrayList

    End Sub
#End Region


#Region " Public Static Shared = Property Initialization Method - Lazy-Loaded "

    Public Shared Function GetInstance() As ImportReportDataSet
        Return NestedInstance.INSTANCE
    End Function

#End Region

#Region " Nested Class "


    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As ImportReportDataSet

        Shared Sub New()
            INSTANCE = New ImportReportDataSet
        End Sub

    End Class
#End Region


#Region "Public methods - used by population method"
    ''' <summary>
    ''' Each row keeps the order XpertID, import description, TJOF description, so position 0 always
    ''' holds the ID.
    ''' </summary>
    Public Sub AddDescriptionMismatch(ByVal XpertID As String, ByVal importDescription As String, ByVal TJOFDescription As String)
        Dim arrayDes As New ArrayList
        arrayDes.Add(XpertID)
        arrayDes.Add(importDescription)
        arrayDes.Add(TJOFDescription)
        _arrayDescMismatch.Add(arrayDes)
    End Sub

    Public Sub AddMissingProduct(ByVal XpertID As String, ByVal importDescription As String)
        Dim arrayMiss As New ArrayList
        arrayMiss.Add(XpertID)
        arrayMiss.Add(importDescription)
        _arrayIDMissing.Add(arrayMiss)
    End Sub
#End Region

#Region " Public methods - the rest "
    ''' <summary>
    ''' Job name and PMD file become empty strings, not Nothing as they are before first being set.
    ''' </summary>
    Public Sub Clear()
        _arrayDescMismatch.Clear()
        _arrayIDMissing.Clear()
        _jobName = ""
        _pmdFile = ""
    End Sub

#End Region

End Class
