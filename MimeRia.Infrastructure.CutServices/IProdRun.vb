''' <summary>
''' Production run addressed by a workstation and a run string. DryRun, Execute and Undo each return
''' a Boolean, and read-only members report file names, optimizer rejects, results, the workstation
''' and a run id.
''' </summary>
Public Interface IProdRun
    ReadOnly Property FileNames() As ArrayList
    ReadOnly Property OptimizerRejects() As ArrayList
    ReadOnly Property Results() As ProdOrderXformCollection
    ReadOnly Property Workstation() As String
    ''' <summary>
    ''' The id is an Integer, while the methods take the run as a String.
    ''' </summary>
    ReadOnly Property ProdRunID() As Integer

    Function DryRun(ByVal workstation As String, _
                    ByVal prodRun As String) As Boolean


    Function Execute(ByVal workstation As String, _
                    ByVal prodRun As String) As Boolean

    ''' <summary>
    ''' Undo takes only the run, not the workstation.
    ''' </summary>
    Function Undo(ByVal prodRun As String) As Boolean
End Interface
