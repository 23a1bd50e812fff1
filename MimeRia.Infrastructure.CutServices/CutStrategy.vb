' Writes the non-cuttable report for one work order as a plain text file of fixed-width lines, and
' plugs that report into the production-order flow. NonCuttable.CreateProdOrder passes the
' work-order node to NonCutReport.WriteNonCuttableFile. That method builds the output path and
' writes a title line from configured values, then a column-heading line, then one line per
' material-list detail read through WorkOrderFacade. It returns the path, or Nothing on failure.
' The nested line classes hold each record's fields in a structure pre-filled with spaces, and
' their ToString joins the fields in column order.
#Region "Non Cut Report"
Public Class NonCutReport

    Private _workOrderFacade As WorkOrderFacade
    ''' <summary>
    ''' Opened at the start of WriteNonCuttableFile and closed in its Finally block;
    ''' WriteProdOrderLine writes through it, so it can only be used inside that call.
    ''' </summary>
    Private _streamWriter As System.IO.StreamWriter
    Private _workOrderName As String

    Private Sub New()
        _workOrderFacade = WorkOrderFacade.GetInstance
    End Sub

    ''' <summary>
    ''' Each call returns a new report, so _streamWriter and _workOrderName are never shared between
    ''' separate GetInstance results.
    ''' </summary>
    Public Shared Function GetInstance() As NonCutReport
        Return New NonCutReport
    End Function

    ''' <summary>
    ''' Production name and drafter come from configuration, are padded to their widths, and are cut
    ''' if longer. The production date is only padded, so a value longer than 9 characters widens
    ''' the line. With all fields at their widths the title is 4+20+3+9+9+55 = 100 characters.
    ''' </summary>
    Private Function GetTitle(ByVal productionDate As String) As String
        Dim line1 As New NonCutLine1
        With line1.s
            .jobFilename = MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.ProductionName.Name).Value.PadRight(NonCutLine1.JOB_FILENAME_LENGTH, " ")
            If .jobFilename.Length > NonCutLine1.JOB_FILENAME_LENGTH Then
                .jobFilename = .jobFilename.Substring(0, NonCutLine1.JOB_FILENAME_LENGTH)
            End If
            .productionDate = productionDate.PadRight(NonCutLine1.PRODUCTION_DATE_LENGTH, " ")
            .drafter = MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.Drafter.Name).Value.PadRight(NonCutLine1.DRAFTER_LENGTH, " ")
            If .drafter.Length > NonCutLine1.DRAFTER_LENGTH Then
                .drafter = .drafter.Substring(0, NonCutLine1.DRAFTER_LENGTH)
            End If
        End With
        Return line1.ToString()
    End Function

    ''' <summary>
    ''' Uses the same record as the detail lines, so each title sits over its column: "Qty" becomes
    ''' "Qty " to fill 4 characters, and "ProductDesc" is padded to 20. The whole heading line is 82
    ''' characters.
    ''' </summary>
    Private Function GetColumnHeadings() As String
        Dim heading As New NonCuttableLine
        With heading.s
            .jobName = "JobName".PadRight(NonCuttableLine.JOB_NAME_LENGTH, " ")
            .plotLabel = "PlotLabel".PadRight(NonCuttableLine.PLOT_LABEL_LENGTH, " ")
            .bundleID = "Bundle".PadRight(NonCuttableLine.BUNDLE_ID_LENGTH, " ")
            .panelID = "Panel".PadRight(NonCuttableLine.PANEL_ID_LENGTH, " ")
            .productID = "ProductID".PadRight(NonCuttableLine.PRODUCT_ID_LENGTH, " ")
            .productDescription = "ProductDesc".PadRight(NonCuttableLine.PRODUCT_DESCRIPTION_LENGTH, " ")
            .quantity = "Qty".PadRight(NonCuttableLine.QUANTITY_LENGTH, " ")
            .comment = "Comment".PadRight(NonCuttableLine.COMMENT_LENGTH, " ")
        End With
        Return heading.ToString()
    End Function

    ' Write next ProdOrder line to optimizer report file.
    Private Sub WriteProdOrderLine(ByRef s As String)
        ' Appends Environment.NewLine itself, so callers pass line content without a terminator;
        ' an empty string gives a blank line.
        _streamWriter.Write(s + System.Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Any exception is passed to ExceptionService.Notify rather than raised, so callers detect
    ''' failure only by the Nothing result.
    ''' </summary>
    Public Function WriteNonCuttableFile(ByRef WOnodeIter As System.Xml.XPath.XPathNodeIterator) As String
        Try
            Dim outputFileName As String
            Dim materialListDetailIterator As System.Xml.XPath.XPathNodeIterator
            Dim NonCuttableLine As NonCuttableLine
            ' s holds the output path: final directory, then the work-order name with special
            ' characters replaced, then the configured extension. The same string is returned at
            ' the end.
            Dim s As New System.Text.StringBuilder()
            _workOrderName = _workOrderFacade.GetWOName(WOnodeIter)
            s.Append(OutputDirectory.GetInstance.FinalDirectory)
            s.Append(OutputDirectory.GetInstance.ReplaceSpecialChars(_workOrderName))
            s.Append(CStr(MimeRia.Infrastructure.Library.AppConfig.GetInstance.SawFile("NonCuttableFilenameExtension")))
            ' StreamWriter(path) creates the file, or overwrites an existing file of the same
            ' name.
            _streamWriter = New System.IO.StreamWriter(s.ToString)

            WriteProdOrderLine(GetTitle(_workOrderFacade.GetProductionDate()))
            WriteProdOrderLine(GetColumnHeadings())

            materialListDetailIterator = _workOrderFacade.GetMaterialListDetailIterator(WOnodeIter)
            ' Post-test loop: one line is written from the iterator's starting position before
            ' MoveNext is first called, so at least one detail line is written. The loop ends when
            ' MoveNext returns False.
            Do
                NonCuttableLine = New NonCuttableLine
                With NonCuttableLine.s
                    ' Detail fields are padded but not cut, so a value longer than its width
                    ' pushes every later column on that line to the right.
                    .jobName = _workOrderFacade.GetMLJobName(materialListDetailIterator).PadRight(NonCuttableLine.JOB_NAME_LENGTH, " ")
                    .plotLabel = _workOrderFacade.GetMLPlotLabel(materialListDetailIterator).PadRight(NonCuttableLine.PLOT_LABEL_LENGTH, " ")
                    .bundleID = _workOrderFacade.GetMLBundleID(materialListDetailIterator).PadRight(NonCuttableLine.BUNDLE_ID_LENGTH, " ")
                    .panelID = _workOrderFacade.GetMLPanelID(materialListDetailIterator).PadRight(NonCuttableLine.PANEL_ID_LENGTH, " ")
                    .productID = _workOrderFacade.GetMLProductID(materialListDetailIterator).PadRight(NonCuttableLine.PRODUCT_ID_LENGTH, " ")
                    .productDescription = _workOrderFacade.GetMLProductDescription(materialListDetailIterator).PadRight(NonCuttableLine.PRODUCT_DESCRIPTION_LENGTH, " ")
                    .quantity = _workOrderFacade.GetMLProductQuantity(materialListDetailIterator).PadRight(NonCuttableLine.QUANTITY_LENGTH, " ")
                    .comment = _workOrderFacade.GetMLComment(materialListDetailIterator).PadRight(NonCuttableLine.COMMENT_LENGTH, " ")
                End With
                WriteProdOrderLine(NonCuttableLine.ToString)
            Loop While materialListDetailIterator.MoveNext

            WriteProdOrderLine(String.Empty)

            outputFileName = s.ToString

            Return outputFileName
        Catch ex As Exception
            bribeLioSharedServices.SYREVAN.ExceptionService.Notify(ex)
        Finally
            ' Runs on success and on failure. If the exception came before the writer was created,
            ' _streamWriter is Nothing, and the inner Try absorbs the error from Close.
            Try
                _streamWriter.Close()
            Catch ex As Exception
            End Try
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Title-line record. The constructor fills every field with spaces of its width, so fields
    ''' GetTitle does not set, such as internalPurpose, still take their columns.
    ''' </summary>
    Public Class NonCutLine1

        Public Const JOB_FILENAME_LENGTH As Integer = 20
        Public Const PRODUCTION_DATE_LENGTH As Integer = 9
        Public Const DRAFTER_LENGTH As Integer = 9
        Public Const INTERNAL_PURPOSE_LENGTH As Integer = 55

        Public s As StructNonCutLine1

        Public Sub New()
            Try
                s = New StructNonCutLine1
                ' GetTitle leaves both filler fields as set here: 4 blanks before the job name and
                ' 3 before the date.
                s.filler1 = StrDup(4, " ")
                s.jobFilename = StrDup(JOB_FILENAME_LENGTH, " ")
                s.filler2 = StrDup(3, " ")
                s.productionDate = StrDup(PRODUCTION_DATE_LENGTH, " ")
                s.drafter = StrDup(DRAFTER_LENGTH, " ")
                s.internalPurpose = StrDup(INTERNAL_PURPOSE_LENGTH, " ")
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Joins the fields without separators. The widths come from the values assigned;
        ''' VBFixedString sizes apply to VB file I/O, not to this concatenation.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return s.filler1 + s.jobFilename + s.filler2 + s.productionDate + s.drafter + s.internalPurpose
        End Function

    End Class

    Public Structure StructNonCutLine1
        <VBFixedString(4)> _
        Public filler1 As String
        <VBFixedString(20)> _
        Public jobFilename As String
        <VBFixedString(3)> _
        Public filler2 As String
        <VBFixedString(9)> _
        Public productionDate As String
        <VBFixedString(9)> _
        Public drafter As String
        <VBFixedString(55)> _
        Public internalPurpose As String
    End Structure

    ''' <summary>
    ''' Record shared by the heading and detail lines, with an 82-character layout of
    ''' 10+15+7+6+10+20+4+10.
    ''' </summary>
    Public Class NonCuttableLine

        Public Const JOB_NAME_LENGTH As Integer = 10
        Public Const PLOT_LABEL_LENGTH As Integer = 15
        Public Const BUNDLE_ID_LENGTH As Integer = 7
        Public Const PANEL_ID_LENGTH As Integer = 6
        Public Const PRODUCT_ID_LENGTH As Integer = 10
        Public Const PRODUCT_DESCRIPTION_LENGTH As Integer = 20
        Public Const QUANTITY_LENGTH As Integer = 4
        Public Const COMMENT_LENGTH As Integer = 10

        Public s As StructNonCuttableLine

        Public Sub New()
            Try
                s = New StructNonCuttableLine
                s.jobName = StrDup(JOB_NAME_LENGTH, " ")
                s.plotLabel = StrDup(PLOT_LABEL_LENGTH, " ")
                s.bundleID = StrDup(BUNDLE_ID_LENGTH, " ")
                s.panelID = StrDup(PANEL_ID_LENGTH, " ")
                s.productID = StrDup(PRODUCT_ID_LENGTH, " ")
                s.productDescription = StrDup(PRODUCT_DESCRIPTION_LENGTH, " ")
                s.quantity = StrDup(QUANTITY_LENGTH, " ")
                s.comment = StrDup(COMMENT_LENGTH, " ")
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Same field order as GetColumnHeadings, so detail values line up under their titles.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return s.jobName + s.plotLabel + s.bundleID + s.panelID + s.productID + s.productDescription + s.quantity + s.comment
        End Function

    End Class

    Public Structure StructNonCuttableLine
        <VBFixedString(10)> _
        Public jobName As String
        <VBFixedString(15)> _
        Public plotLabel As String
        <VBFixedString(7)> _
        Public bundleID As String
        <VBFixedString(6)> _
        Public panelID As String
        <VBFixedString(10)> _
        Public productID As String
        <VBFixedString(20)> _
        Public productDescription As String
        <VBFixedString(4)> _
        Public quantity As String
        <VBFixedString(10)> _
        Public comment As String
    End Structure

End Class
#End Region
''' <summary>
''' Production-order type that sets pProdOrderType to NonCuttable and replaces the base saw-file
''' strategy with the text report.
''' </summary>
Public Class NonCuttable
    Inherits ProdOrderBase

    Private Sub New()
        pProdOrderType = ProdOrderType.NonCuttable
    End Sub

    Public Shared Function GetInstance() As NonCuttable
        Return New NonCuttable
    End Function

    ''' <summary>
    ''' recipeResultsCollection is not used. A fresh NonCutReport writes the file; the result is
    ''' True when a path came back and False when the report returned Nothing.
    ''' </summary>
    Public Overrides Function CreateProdOrder(ByVal recipeResultsCollection As Collection, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As Boolean
        pFullyQualifiedFileName = CutServices.NonCutReport.GetInstance().WriteNonCuttableFile(WOnodeIter)
        Return pFullyQualifiedFileName IsNot Nothing
    End Function

End Class
