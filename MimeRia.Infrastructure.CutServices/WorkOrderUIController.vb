' Shows a work order XML file read-only in the form's data grid. The overridden hooks bind the
' typed form and grid references. When the form loads, the schema file is placed beside the work
' order file, and both are loaded into an XMLDataSet bound to the grid.
Imports System.IO
Imports OptiBiz.Schedule.SchedBiz
Imports MimeRia.Infrastructure.Library.AppConfig


Public Class WorkOrderUIController
    Inherits Library.Controller

    Protected WithEvents pView As frmWorkOrder
    Protected WithEvents pDgWO As System.Windows.Forms.DataGrid
    Public WorkOrderFilename As String
    Public Sub New()

    End Sub

    Protected Overrides Sub SetFormReferences()

        pDgWO = pView.dgWO

    End Sub

    Protected Overrides Sub SetTypedModelReferences()

    End Sub

    Protected Overrides Sub SetTypedViewReference()

        pView = mView

    End Sub

    Protected Overrides Sub SetViewDataBindings()

    End Sub

    Protected Overrides Sub SetViewWithEventsReferences()

    End Sub

    ''' <summary>
    ''' WorkOrderFilename must be set before the form loads, as its folder decides where the schema
    ''' is looked for.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles pView.Load

        Dim WorkOrderPath As String
        Dim SchemaFilename As String
        Dim schemaFile As String
        Dim WOds As XMLDataSet

        WorkOrderPath = Path.GetDirectoryName(WorkOrderFilename)
        schemaFile = Library.AppConfig.GetInstance.XmlFilenames("WorkOrderSchema")
        SchemaFilename = WorkOrderPath & "\\" & schemaFile

        ' A schema missing from that folder is copied there from the configured name, which
        ' resolves against the current directory.
        If Not (File.Exists(SchemaFilename)) Then
            FileCopy(schemaFile, SchemaFilename)
        End If

        WOds = New XMLDataSet(SchemaFilename, WorkOrderFilename)
        pDgWO.DataMember = ""
        pDgWO.DataSource = WOds.dataSet
        pDgWO.ReadOnly = True
        ' Passing -1 expands every row of the grid.
        pDgWO.Expand(-1)

    End Sub
End Class
