' Places labels across a work order. For each material-list detail, it builds a part model, lets
' every configured labeler add labels, and writes the result back into the work-order XML.
' Subclasses adjust marking labelers through the DoMarkingInit hook. Progress and timing go to a
' collision log that is opened before the loop and closed even if placement fails.
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library

''' <summary>
''' Base class for placing labels on the parts of a work order.
''' </summary>
Public MustInherit Class BLIPBase : Implements IBLIP

    ''' <summary>
    ''' Joined directly to GetLogPath's result, so that directory text must end with a path
    ''' separator.
    ''' </summary>
    Private Const BLIP_LOG_FILE As String = "LabelCollisions.log"
    'Instances for logging and updating labels
    Protected pThisLogger As BLIPLogging

    Protected pMyPartModel As IPartModel

    Public Sub New()
        pThisLogger = BLIPLogging.GetInstance()
    End Sub

    Public Overridable Sub UpdateLabeling(ByRef WOnodeIter As System.Xml.XPath.XPathNodeIterator) Implements IBLIP.UpdateLabeling
        Dim PartModelFac As PartModelFactory = PartModelFactory.GetInstance()
        Dim BLabelerFac As BoardLabelerFactory = BoardLabelerFactory.GetInstance()
        ' Labelers come back in the order given by the LabelPriority setting, and each part is
        ' labeled in that order.
        Dim labelers As ArrayList = BLabelerFac.GetLabelers(ConfigValueFacade.GetInstance.GetConfigValue(Configs.LabelPriority.Name).Value)
        Dim MLIterator As System.Xml.XPath.XPathNodeIterator = WorkOrderFacade.GetInstance.GetMaterialListDetailIterator(WOnodeIter)
        ' Opened before the Try, so a failure here skips the Close in Finally.
        LoggerInit()
        Try
        Dim timeStart As DateTime = Now()

        pThisLogger.Write("Starting Label Placement" & vbCrLf, 1)

        ' The current detail node is labeled before MoveNext is first tested.
        Do
            pMyPartModel = PartModelFac.GetPartModel
            pMyPartModel.Init(MLIterator)
            pThisLogger.Write("Placing Labels on Part " & pMyPartModel.PartName & "." & vbCrLf, 3)

            ' Loop through available labelers and place labels:
            For Each labeler As IBoardLabeler In labelers
                ' Only marking labelers get the hook, and it runs again before each part.
                If labeler.LabelerType Is LabelerTypes.SingleMarkingLabeler _
                Or labeler.LabelerType Is LabelerTypes.DoubleMarkingLabeler Then
                    DoMarkingInit(labeler)
                End If
                labeler.AddLabels(pMyPartModel, MLIterator)
            Next
            'Update XML with labels
            LabelUpdater.GetInstance.UpdateWorkOrder(WOnodeIter, MLIterator, pMyPartModel)

            pThisLogger.Write("", 1)

        Loop While MLIterator.MoveNext()
        Dim timeEnd As DateTime = Now()
        pThisLogger.Write("----------------------------------------------------------", 3)
        pThisLogger.Write("Labels Placed in " & timeEnd.Subtract(timeStart).TotalSeconds.ToString & " seconds." & vbCrLf, 3)

        Finally
            pThisLogger.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing by default; overrides set labeler options before marking labels are added.
    ''' </summary>
    Protected Overridable Sub DoMarkingInit(ByRef labeler As IBoardLabeler)
    End Sub

    Protected Function LoggerInit() As Boolean
        Dim blRetValue As Boolean

        pThisLogger.Init(GetLogPath() & BLIP_LOG_FILE)
        Return blRetValue
    End Function
    ''' <summary>
    ''' Returns the log path
    ''' </summary>
    Protected Function GetLogPath() As String
        ' The flag chooses between the run's output directory and the dedicated label logging
        ' directory.
        If ConfigValueFacade.GetInstance.GetConfigValue(Configs.BLIPUseOutputDirectory.Name).Value Then
            Dim outputdir As OutputDirectory = OutputDirectory.GetInstance
            Return outputdir.FinalDirectory
        Else
            Dim loggingDir As BLIPLoggingDirectory = BLIPLoggingDirectory.GetInstance()
            Return loggingDir.LoggingDirectory

        End If
    End Function
End Class
