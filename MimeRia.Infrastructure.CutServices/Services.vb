' Provides data-access and XML helpers for product and cutting data. BoardPartDataTable makes each
' row a BoardPartRow and raises its row events again with typed arguments. Several classes hand
' out one lazily built shared instance through a nested class: they run stored procedures for the
' product list, product depth and width, and run or work-order sequences, or hold named DataPipe
' objects. CompressMaterialListStrategyViaNodeIter flattens materialList XML into one DataTable.
' ConvertProductIDs rewrites productDetail nodes using a product table it loads only when handed
' Nothing. GetPETpreCutFromImportedDesignDrawing counts cut, mark and label elements into
' PETPreCutDataModel.Counts.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.Library
Imports System.IO
Imports System.Web
Imports MimeRia.Infrastructure.Services

Partial Public Class BVXDataSet
    Inherits System.Data.DataSet

    Partial Public Class BoardPartDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable


        ''' <summary>
        ''' Raised from OnRowChanged after the base class has notified the standard RowChanged
        ''' subscribers, with the row already cast to BoardPartRow.
        ''' </summary>
        Public Event BoardPartRowChanged As BoardPartRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowChanging, before the new values are committed to the row.
        ''' </summary>
        Public Event BoardPartRowChanging As BoardPartRowChangeEventHandler

        Public Event BoardPartRowDeleted As BoardPartRowChangeEventHandler

        Public Event BoardPartRowDeleting As BoardPartRowChangeEventHandler

        ''' <summary>
        ''' NewRow goes through the NewRowFromBuilder override below, so this cast cannot fail; the
        ''' row stays detached until it is added to Rows.
        ''' </summary>
        Public Function NewBoardPartRow() As BoardPartRow

            Return CType(Me.NewRow, BoardPartRow)

        End Function


        ''' <summary>
        ''' DataTable calls this for every row it creates, including rows made while loading or
        ''' merging, so every row in this table is a BoardPartRow and the casts in the event
        ''' overrides hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

            Return New BoardPartRow(builder)

        End Function


        ''' <summary>
        ''' Tells the base table which row class to use when it builds typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type

            Return GetType(BoardPartRow)

        End Function


        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)

            ' The base call comes first, so the untyped RowChanged event fires before the typed
            ' one.
            MyBase.OnRowChanged(e)

            RaiseEvent BoardPartRowChanged(Me, New BoardPartRowChangeEvent(CType(e.Row, BoardPartRow), e.Action))


        End Sub


        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)


            MyBase.OnRowChanging(e)

            RaiseEvent BoardPartRowChanging(Me, New BoardPartRowChangeEvent(CType(e.Row, BoardPartRow), e.Action))


        End Sub


        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)


            ' At this point the row is in the Deleted state, so a handler of the typed event
            ' cannot read column values through the BoardPartRow properties.
            MyBase.OnRowDeleted(e)

            RaiseEvent BoardPartRowDeleted(Me, New BoardPartRowChangeEvent(CType(e.Row, BoardPartRow), e.Action))

        End Sub


        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)


            ' Raised while the row's values can still be read, before the delete takes effect.
            MyBase.OnRowDeleting(e)

            RaiseEvent BoardPartRowDeleting(Me, New BoardPartRowChangeEvent(CType(e.Row, BoardPartRow), e.Action))


        End Sub


        Public Sub RemoveBoardPartRow(ByVal row As BoardPartRow)

            ' Rows.Remove takes the row out of the collection entirely, unlike Delete, which only
            ' marks it for deletion; no Deleted row is kept for a later update.
            Me.Rows.Remove(row)

        End Sub


    End Class


    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members instead of into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BoardPartRow
        Inherits System.Data.DataRow


        ''' <summary>
        ''' Typed reference to the owning table, cached so each property reaches its column object
        ''' without casting Me.Table again.
        ''' </summary>
        Private tableBoardPart As BoardPartDataTable


        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)

            MyBase.New(rb)
            ' The builder has already attached the row to its table, so Me.Table is available
            ' here; the cast relies on the row being built by BoardPartDataTable.
            Me.tableBoardPart = CType(Me.Table, BoardPartDataTable)


        End Sub


        Public Property Rotations() As String

            Get
                ' A DBNull cell makes this cast throw InvalidCastException rather than return
                ' Nothing.
                Return CType(Me(Me.tableBoardPart.RotationsColumn), String)
            End Get


            Set(ByVal value As String)


                ' Writing a cell raises RowChanging and RowChanged on the table, so the typed
                ' events above fire for each property set.
                Me(Me.tableBoardPart.RotationsColumn) = value


            End Set


        End Property


        Public Property ActualQuantity() As Integer

            Get
                ' A DBNull cell makes this cast throw InvalidCastException.
                Return CType(Me(Me.tableBoardPart.ActualQuantityColumn), Integer)
            End Get


            Set(ByVal value As Integer)


                Me(Me.tableBoardPart.ActualQuantityColumn) = value


            End Set


        End Property


        Public Property IsElroTix() As String

            Get
                Return CType(Me(Me.tableBoardPart.IsElroTixColumn), String)
            End Get


            Set(ByVal value As String)


                Me(Me.tableBoardPart.IsElroTixColumn) = value


            End Set


        End Property


        Public Property PartId() As Integer

            Get
                ' A DBNull cell makes this cast throw InvalidCastException.
                Return CType(Me(Me.tableBoardPart.PartIdColumn), Integer)
            End Get


            Set(ByVal value As Integer)


                Me(Me.tableBoardPart.PartIdColumn) = value


            End Set


        End Property


        Public Property BoardRow() As BoardRow

            Get
                ' Follows the relation named "Board_BoardPart" from this row's key columns to the
                ' matching Board row; the result is Nothing when no parent row matches.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Board_BoardPart")), BoardRow)
            End Get

            Set(ByVal value As BoardRow)

                ' SetParentRow copies the parent's key values into this row's linking columns,
                ' which raises the change events like any other cell write.
                Me.SetParentRow(value, Me.Table.ParentRelations("Board_BoardPart"))

            End Set

        End Property


    End Class


    ''' <summary>
    ''' Event arguments that stay fixed once built: the row and action are captured when the event
    ''' is raised and exposed read-only.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BoardPartRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As BoardPartRow

        Private eventAction As System.Data.DataRowAction


        Public Sub New(ByVal row As BoardPartRow, ByVal action As System.Data.DataRowAction)

            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action

        End Sub


        Public ReadOnly Property Row() As BoardPartRow

            Get
                Return Me.eventRow
            End Get

        End Property


        ''' <summary>
        ''' Tells handlers what happened to the row, such as Add, Change, Delete or Commit.
        ''' </summary>
        Public ReadOnly Property Action() As System.Data.DataRowAction

            Get
                Return Me.eventAction
            End Get

        End Property


    End Class


    ''' <summary>
    ''' One handler type per table of the dataset, each taking the sender and that table's typed
    ''' event arguments.
    ''' </summary>
    Public Delegate Sub ArchCutRowChangeEventHandler(ByVal sender As Object, ByVal e As ArchCutRowChangeEvent)

    Public Delegate Sub AttDefRowChangeEventHandler(ByVal sender As Object, ByVal e As AttDefRowChangeEvent)

    Public Delegate Sub AttDefsRowChangeEventHandler(ByVal sender As Object, ByVal e As AttDefsRowChangeEvent)

    Public Delegate Sub AutoTextRowChangeEventHandler(ByVal sender As Object, ByVal e As AutoTextRowChangeEvent)

    Public Delegate Sub BeamEndContourMillingRowChangeEventHandler(ByVal sender As Object, ByVal e As BeamEndContourMillingRowChangeEvent)

    Public Delegate Sub BirdsMouthRowChangeEventHandler(ByVal sender As Object, ByVal e As BirdsMouthRowChangeEvent)

    ''' <summary>
    ''' Used by the four events declared on BoardPartDataTable above.
    ''' </summary>
    Public Delegate Sub BoardPartRowChangeEventHandler(ByVal sender As Object, ByVal e As BoardPartRowChangeEvent)

    Public Delegate Sub BoardRowChangeEventHandler(ByVal sender As Object, ByVal e As BoardRowChangeEvent)

    Public Delegate Sub BoardsRowChangeEventHandler(ByVal sender As Object, ByVal e As BoardsRowChangeEvent)

    Public Delegate Sub BvnMacroRowChangeEventHandler(ByVal sender As Object, ByVal e As BvnMacroRowChangeEvent)

    Public Delegate Sub ComplexProfileRowChangeEventHandler(ByVal sender As Object, ByVal e As ComplexProfileRowChangeEvent)

    Public Delegate Sub ContourArcAngleRowChangeEventHandler(ByVal sender As Object, ByVal e As ContourArcAngleRowChangeEvent)

    Public Delegate Sub ContourArcEndCenterPointRowChangeEventHandler(ByVal sender As Object, ByVal e As ContourArcEndCenterPointRowChangeEvent)

    Public Delegate Sub ContourArcEndPointRowChangeEventHandler(ByVal sender As Object, ByVal e As ContourArcEndPointRowChangeEvent)

    Public Delegate Sub ContourArcMidPointRowChangeEventHandler(ByVal sender As Object, ByVal e As ContourArcMidPointRowChangeEvent)

    Public Delegate Sub ContourLineRowChangeEventHandler(ByVal sender As Object, ByVal e As ContourLineRowChangeEvent)

    Public Delegate Sub ContourPointRowChangeEventHandler(ByVal sender As Object, ByVal e As ContourPointRowChangeEvent)

    Public Delegate Sub ContourRowChangeEventHandler(ByVal sender As Object, ByVal e As ContourRowChangeEvent)

    Public Delegate Sub DimOffsetReferenceRowChangeEventHandler(ByVal sender As Object, ByVal e As DimOffsetReferenceRowChangeEvent)

    Public Delegate Sub DimOffsetValuesRowChangeEventHandler(ByVal sender As Object, ByVal e As DimOffsetValuesRowChangeEvent)

    Public Delegate Sub DovetailMortiseRowChangeEventHandler(ByVal sender As Object, ByVal e As DovetailMortiseRowChangeEvent)

    Public Delegate Sub DovetailTenonRowChangeEventHandler(ByVal sender As Object, ByVal e As DovetailTenonRowChangeEvent)

    Public Delegate Sub DrillingRowChangeEventHandler(ByVal sender As Object, ByVal e As DrillingRowChangeEvent)

    Public Delegate Sub HipRidgeCutRowChangeEventHandler(ByVal sender As Object, ByVal e As HipRidgeCutRowChangeEvent)

    Public Delegate Sub HouseRowChangeEventHandler(ByVal sender As Object, ByVal e As HouseRowChangeEvent)

    Public Delegate Sub HousingRowChangeEventHandler(ByVal sender As Object, ByVal e As HousingRowChangeEvent)

    Public Delegate Sub JobRowChangeEventHandler(ByVal sender As Object, ByVal e As JobRowChangeEvent)

    Public Delegate Sub LapRowChangeEventHandler(ByVal sender As Object, ByVal e As LapRowChangeEvent)

    Public Delegate Sub LayoutLineRowChangeEventHandler(ByVal sender As Object, ByVal e As LayoutLineRowChangeEvent)

    Public Delegate Sub MarkingRowChangeEventHandler(ByVal sender As Object, ByVal e As MarkingRowChangeEvent)

    Public Delegate Sub MortiseRowChangeEventHandler(ByVal sender As Object, ByVal e As MortiseRowChangeEvent)

    Public Delegate Sub OperationsRowChangeEventHandler(ByVal sender As Object, ByVal e As OperationsRowChangeEvent)

    Public Delegate Sub ParameterDepthRowChangeEventHandler(ByVal sender As Object, ByVal e As ParameterDepthRowChangeEvent)

    Public Delegate Sub ParameterRadiusCorrectionRowChangeEventHandler(ByVal sender As Object, ByVal e As ParameterRadiusCorrectionRowChangeEvent)

    Public Delegate Sub ParameterSpeedRowChangeEventHandler(ByVal sender As Object, ByVal e As ParameterSpeedRowChangeEvent)

    Public Delegate Sub ParameterWorkPlaneRowChangeEventHandler(ByVal sender As Object, ByVal e As ParameterWorkPlaneRowChangeEvent)

    Public Delegate Sub PartRowChangeEventHandler(ByVal sender As Object, ByVal e As PartRowChangeEvent)

    Public Delegate Sub PartsRowChangeEventHandler(ByVal sender As Object, ByVal e As PartsRowChangeEvent)

    Public Delegate Sub ProfileContourRowChangeEventHandler(ByVal sender As Object, ByVal e As ProfileContourRowChangeEvent)

    Public Delegate Sub RidgeLapRowChangeEventHandler(ByVal sender As Object, ByVal e As RidgeLapRowChangeEvent)

    Public Delegate Sub RoofOverhangRowChangeEventHandler(ByVal sender As Object, ByVal e As RoofOverhangRowChangeEvent)

    Public Delegate Sub SawCutRowChangeEventHandler(ByVal sender As Object, ByVal e As SawCutRowChangeEvent)

    Public Delegate Sub SawDadoRowChangeEventHandler(ByVal sender As Object, ByVal e As SawDadoRowChangeEvent)

    Public Delegate Sub TenonRowChangeEventHandler(ByVal sender As Object, ByVal e As TenonRowChangeEvent)

    Public Delegate Sub TextOutputRowChangeEventHandler(ByVal sender As Object, ByVal e As TextOutputRowChangeEvent)

    Public Delegate Sub UnknownOperationRowChangeEventHandler(ByVal sender As Object, ByVal e As UnknownOperationRowChangeEvent)

    Public Delegate Sub VCutRowChangeEventHandler(ByVal sender As Object, ByVal e As VCutRowChangeEvent)


End Class

''' <summary>
''' Shared access point for the product list; DataSet() runs the stored procedure again on every
''' call, so results are not cached between calls.
''' </summary>
Public Class GetProductDataTable

    ''' <summary>
    ''' Holds the latest result only, and because there is one instance, that result is shared by
    ''' all callers.
    ''' </summary>
    Private mDataSet As DataSet

    ''' <summary>
    ''' The private constructor leaves GetInstance as the only way to obtain the object.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As GetProductDataTable

        ' NestedInstance's shared field is built the first time this line runs, and CLR type
        ' initialization makes that creation happen once even across threads.
        Return NestedInstance.INSTANCE

    End Function

    Public Function DataSet() As DataSet

        ' A fresh query each time; callers that want to reuse the table must keep it themselves,
        ' as ConvertProductIDs does through its ByRef parameter.
        mDataSet = StoredProcedures.usp_GetAllProductIDAndProductDescription()

        Return mDataSet

    End Function

    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As New GetProductDataTable
    End Class

End Class

''' <summary>
''' One shared instance whose public fields are filled by Query; a later Query overwrites them, and
''' a query that returns False leaves the previous values in place.
''' </summary>
Public Class GetProductDepthWidth
    Public ProductLabel As String
    Public Depth As String
    Public Width As String

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As GetProductDepthWidth

        Return NestedInstance.INSTANCE

    End Function

    ''' <summary>
    ''' productID is passed ByRef but is not changed; the result is True only when a row was found
    ''' and copied into the fields.
    ''' </summary>
    Public Function Query(ByRef productID As String) As Boolean

        Return GetDepthWidth(productID)

    End Function

    Private Function GetDepthWidth(ByVal productID As String) As Boolean

        ' The id text is converted before the call, for example "42" to 42; text that is not a
        ' number throws InvalidCastException before the database is reached.
        Dim dataSet As DataSet = StoredProcedures.usp_GetProductDepthWidth(CType(productID, Integer))

        ' A missing dataset or an empty first table gives False and leaves the fields untouched.
        If dataSet Is Nothing OrElse dataSet.Tables(0).Rows.Count = 0 Then

            Return False

        End If

        ' Columns are read by position, label then depth then width; a DBNull in any of them makes
        ' the cast throw.
        ProductLabel = CType(dataSet.Tables(0).Rows(0).Item(0), String)
        Depth = CType(dataSet.Tables(0).Rows(0).Item(1), String)
        Width = CType(dataSet.Tables(0).Rows(0).Item(2), String)

        Return True

    End Function

    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As New GetProductDepthWidth
    End Class

End Class

''' <summary>
''' Six named DataPipe objects held in shared fields, built when the class is first used; the
''' instance from GetInstance has no members of its own, so the pipes are reached through the class
''' name.
''' </summary>
Public Class LocalDataPipe

    Public Shared DataPipeOptiFab As DataPipe = New DataPipe("DataPipeOptiFab")
    Public Shared DataPipeOptiFabBatch As DataPipe = New DataPipe("DataPipeOptiFabBatch")
    Public Shared DataPipeOptiFabProducts As DataPipe = New DataPipe("DataPipeOptiFabProducts")
    Public Shared DataPipeMitek As DataPipe = New DataPipe("DataPipeMitek")
    Public Shared DataPipePosXref As DataPipe = New DataPipe("DataPipePosXref")
    Public Shared DataPipeTest As DataPipe = New DataPipe("DataPipeTest")

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As LocalDataPipe

        Return NestedInstance.INSTANCE

    End Function

    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As New LocalDataPipe
    End Class

End Class

Public Class PersistServices

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As PersistServices

        Return NestedInstance.INSTANCE

    End Function

    Public Function GetProductRunSequence() As Integer
        ' The -1 stays as the result unless usp_productionrunsequence assigns the variable it is
        ' handed.
        Dim productionRunSequence As Integer = -1
        StoredProcedures.usp_productionrunsequence(productionRunSequence)
        Return productionRunSequence
    End Function

    Public Function GetWorkOrderSequence() As Integer
        ' The -1 stays as the result unless usp_workordersequence assigns the variable it is
        ' handed.
        Dim workOrderSequence As Integer = -1
        StoredProcedures.usp_workordersequence(workOrderSequence)
        Return workOrderSequence
    End Function

    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As New PersistServices
    End Class

End Class

''' <summary>
''' Turns every materialList in an XML dataset into rows of one table, with one row per
''' materialListDetail. Each row carries the planLevel of its list's header.
''' </summary>
Public Class CompressMaterialListStrategyViaNodeIter
    Private _compressedDataTable As DataTable
    ReadOnly Property compressedDataTable() As DataTable
        Get
            Return _compressedDataTable
        End Get
    End Property

    ''' <summary>
    ''' The constructor does all the work: it builds the empty target table, walks the materialList
    ''' nodes, merges each list's rows in, and then renders the result.
    ''' </summary>
    Public Sub New(ByRef ML As XMLDataSet)
        _compressedDataTable = GetEmptyGridViewTable()
        ' The Do…Loop While runs ProcessML once before the first MoveNext, so that first call sees
        ' the iterator's starting Current; each MoveNext then moves to the next materialList, and
        ' the loop ends when none remain.
        Dim nodeIter As XPath.XPathNodeIterator = ML.XPathSelect("//materialList", "")
        'foreach MatList
        Do
            ProcessML(nodeIter)
        Loop While nodeIter.MoveNext
        DisplayCompressedDataTable(_compressedDataTable)
    End Sub
    Private Sub ProcessML(ByRef nodeIter As XPath.XPathNodeIterator)
        ' SelectDescendants with matchSelf False searches every level below the current node, in
        ' the empty namespace, for the given name.
        Dim subNodeIter As XPath.XPathNodeIterator = nodeIter.Current.SelectDescendants("materialListHeader", "", False)
        ' The single planLevel found here is stamped onto every detail row of this list.
        Dim planLevel As String = ProcessMLHeader(subNodeIter)
        'gather into a new datatable
        Dim dt As DataTable = GetEmptyGridViewTable()
        ' Reuses the variable for a new iterator over the detail elements; the previous header
        ' iterator is no longer needed.
        subNodeIter = nodeIter.Current.SelectDescendants("materialListDetail", "", False)
        'foreach MLDetail
        Do While subNodeIter.MoveNext
            ' NewRow gives a row with dt's schema; it is filled by ProcessMLDetail and only then
            ' added, so each Add sees a complete row.
            Dim dr As DataRow = dt.NewRow
            dt.Rows.Add(ProcessMLDetail(subNodeIter, dr, planLevel))
        Loop
        ' The table has no primary key, so Merge appends the rows instead of matching them against
        ' existing ones; columns line up by name because both tables come from
        ' GetEmptyGridViewTable.
        _compressedDataTable.Merge(dt)
    End Sub
    ''' <summary>
    ''' Reads from nodeIter.Current as it stands, without advancing, and returns the text of the
    ''' first planLevel below it, or Nothing when there is none.
    ''' </summary>
    Private Function ProcessMLHeader(ByRef nodeIter As XPath.XPathNodeIterator) As String
        Dim valNodeIter As XPath.XPathNodeIterator = nodeIter.Current.SelectDescendants("planLevel", "", False)
        If valNodeIter.MoveNext Then
            Return valNodeIter.Current.Value
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Copies each field from the first descendant element of the same name; an element that is
    ''' absent leaves that cell DBNull.
    ''' </summary>
    Private Function ProcessMLDetail(ByRef nodeIter As XPath.XPathNodeIterator, ByRef dataRow As DataRow, ByVal planLevel As String) As DataRow
        ' Assigning Nothing here stores DBNull in the cell.
        dataRow("planLevel") = planLevel
        Dim valNodeIter As XPath.XPathNodeIterator = nodeIter.Current.SelectDescendants("plotLabel", "", False)
        If valNodeIter.MoveNext Then
            dataRow("plotLabel") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("productQuantity", "", False)
        If valNodeIter.MoveNext Then
            ' productQuantity is an Int32 column, so the element text is converted on assignment:
            ' "12" becomes 12, while text such as "12a" or "" throws ArgumentException.
            dataRow("productQuantity") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("lengthDescription", "", False)
        If valNodeIter.MoveNext Then
            dataRow("lengthDescription") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("productDescription", "", False)
        If valNodeIter.MoveNext Then
            dataRow("productDescription") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("isCuttable", "", False)
        If valNodeIter.MoveNext Then
            dataRow("isCuttable") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("isBlocking", "", False)
        If valNodeIter.MoveNext Then
            dataRow("isBlocking") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("productID", "", False)
        If valNodeIter.MoveNext Then
            dataRow("productID") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("unitOfMeasurement", "", False)
        If valNodeIter.MoveNext Then
            dataRow("unitOfMeasurement") = valNodeIter.Current.Value
        End If
        valNodeIter = nodeIter.Current.SelectDescendants("decimalLength", "", False)
        If valNodeIter.MoveNext Then
            dataRow("decimalLength") = valNodeIter.Current.Value
        End If
        Return dataRow
    End Function
    ''' <summary>
    ''' Builds the shared schema with ten columns, all String except productQuantity as Int32; the
    ''' accumulator and each per-list table use it so that Merge aligns their columns, and two
    ''' columns share the caption "Length".
    ''' </summary>
    Private Function GetEmptyGridViewTable() As DataTable
        Dim dt As New DataTable("materialListDetail")
        Dim column As DataColumn

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "planLevel"
            .AutoIncrement = False
            .Caption = "Plan Level"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "plotLabel"
            .AutoIncrement = False
            .Caption = "Plot Label"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.Int32")
            .ColumnName = "productQuantity"
            .AutoIncrement = False
            .Caption = "Quantity"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "lengthDescription"
            .AutoIncrement = False
            .Caption = "Length"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "productDescription"
            .AutoIncrement = False
            .Caption = "Product"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "isCuttable"
            .AutoIncrement = False
            .Caption = "Is Cuttable"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "isBlocking"
            .AutoIncrement = False
            .Caption = "Is Blocking"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "productID"
            .AutoIncrement = False
            .Caption = "Product ID"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "unitOfMeasurement"
            .AutoIncrement = False
            .Caption = "UOM"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        column = New DataColumn()
        With column
            .DataType = System.Type.GetType("System.String")
            .ColumnName = "decimalLength"
            .AutoIncrement = False
            .Caption = "Length"
            .ReadOnly = False
            .Unique = False
        End With
        dt.Columns.Add(column)

        Return dt
    End Function
    ''' <summary>
    ''' Writes each row's values into one string, each value followed by a comma and each row by a
    ''' line break; DBNull cells come out as empty text through Convert.ToString.
    ''' </summary>
    Private Sub DisplayCompressedDataTable(ByRef dt As DataTable)
        Dim tempStr As String = Nothing
        Dim row As DataRow
        Dim column As DataColumn
        For Each row In dt.Rows
            For Each column In dt.Columns
                ' The first += treats the Nothing starting value as empty text.
                tempStr += Convert.ToString(row(column)) + ","
            Next column
            tempStr += Environment.NewLine
        Next row
    End Sub
End Class

''' <summary>
''' Rewrites productID and productDescription in productDetail nodes from a product lookup table.
''' </summary>
Public Class ConvertProductIDs
    ''' <summary>
    ''' Set by ConvertID on a match and read back by ConvertIDs right away, so it carries the
    ''' description found for the current node only.
    ''' </summary>
    Private productDescription As String

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As ConvertProductIDs
        ' Each call creates a new object rather than returning a shared one.
        Return New ConvertProductIDs()
    End Function

    ''' <summary>
    ''' For each productDetail node, a numeric productID found in the table replaces both the id and
    ''' the description. For example, "42" selects the rows with ProductID = 42, and the first match
    ''' supplies column 1 as the new id and column 2 as the description. An id that is not numeric
    ''' or not found is left as it is.
    ''' </summary>
    Public Sub ConvertIDs(ByRef xmlDatadocument As XmlDataDocument, ByRef productDataTable As DataTable)
        Dim productDetailNodeList As XmlNodeList = xmlDatadocument.SelectNodes("//productDetail")
        Dim i As Integer
        Dim productID As String
        For i = 0 To productDetailNodeList.Count() - 1
            productID = ConvertID(productDetailNodeList.Item(i).SelectSingleNode("productID").InnerText, productDataTable)
            ' A failed lookup returns Nothing, and in VB Nothing = "" is True, so this test also
            ' skips that case.
            If productID <> "" Then
                productDetailNodeList.Item(i).SelectSingleNode("productID").InnerText = productID
                productDetailNodeList.Item(i).SelectSingleNode("productDescription").InnerText = productDescription
            End If
            ' Runs after the conversion, so only an id that is still blank gets the
            ' "(ElementHasNoProductID)" placeholder.
            If productDetailNodeList.Item(i).SelectSingleNode("productID").InnerText = "" Then
                productDetailNodeList.Item(i).SelectSingleNode("productID").InnerText = "(ElementHasNoProductID)"
            End If
        Next
    End Sub
    Private Function ConvertID(ByVal productID As String, ByRef productDataTable As DataTable) As String
        ' The IsNumeric check also keeps the Select filter below well formed, because the id is
        ' placed straight into the expression text.
        If IsNumeric(productID) Then
            Dim errMsg As String
            ' The table is loaded only on first need; because it is passed ByRef through
            ' ConvertIDs, the loaded table returns to the caller and is reused for the remaining
            ' nodes and later calls.
            If productDataTable Is Nothing Then
                LoadProductDataTable(productDataTable)
                If productDataTable Is Nothing Then
                    errMsg = "***Error: could not get product data from MSAccess database in ConvertProductIDs.ConvertID"
                    MessageBox.Show(errMsg)
                    ' Returning Nothing here leaves the node's id and description unchanged.
                    Return Nothing
                End If
            End If
            ' DataTable.Select takes a filter expression on the table's ProductID column; when
            ' more than one row matches, only the first is used.
            Dim rows() As DataRow = productDataTable.Select("ProductID = " & productID)
            Dim newProductId As String
            If (rows.Length > 0) Then
                productDescription = Convert.ToString(rows(0)(2)) 'productDescription is the 3rd column in the table
                newProductId = Convert.ToString(rows(0)(1)) 'productID is the 2nd column in the table
                Return newProductId
            End If
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Runs three steps, each guarded by its own Try, and shows a message for whichever step fails;
    ''' after a failure productDataTable stays Nothing, which ConvertID checks right after the call.
    ''' </summary>
    Private Function LoadProductDataTable(ByRef productDataTable As DataTable) As Boolean
        Dim getProductDataTableInstance As GetProductDataTable = Nothing
        Dim products As DataSet = Nothing
        Dim errMsg As String
        Try
            getProductDataTableInstance = GetProductDataTable.GetInstance()
        Catch ex As Exception
            errMsg = "*** could not obtain instance to GetProductDataTable object"
            errMsg += ex.Message + ex.StackTrace
            MessageBox.Show(errMsg)
        End Try
        Try
            ' If the previous step failed, the instance is Nothing, and the NullReferenceException
            ' this raises is caught below.
            products = getProductDataTableInstance.DataSet()
        Catch ex As Exception
            errMsg = "*** empty dataset from GetProductDataTable object"
            errMsg += ex.Message + ex.StackTrace
            MessageBox.Show(errMsg)
        End Try
        Try
            ' A Nothing dataset or one with no tables ends up here, leaving productDataTable
            ' unassigned.
            productDataTable = products.Tables(0)
        Catch ex As Exception
            errMsg = "*** empty table from GetProductDataTable object's dataset"
            errMsg += ex.Message + ex.StackTrace
            MessageBox.Show(errMsg)
        End Try
    End Function
End Class

''' <summary>
''' Loads an imported design drawing with the import schema and tallies how often each cut, mark and
''' label element occurs, storing the tallies in PETPreCutDataModel.Counts and then displaying them.
''' </summary>
Public Class GetPETpreCutFromImportedDesignDrawing
    Private _xmlDataSet As XMLDataSet
    Private _PETpreCutSummaryNodeList As XmlNodeList

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Both overloads load the XML and then share one counting routine; when loading fails, no
    ''' count is changed and nothing is displayed.
    ''' </summary>
    Public Sub GetPETpreCutSummary(ByVal filename As String)
        If Me.LoadFromFile(filename) Then
            GetPETpreCutSummarySubr()
        End If
    End Sub
    Public Sub GetPETpreCutSummary(ByRef memStream As MemoryStream)
        If Me.LoadFromMemoryStream(memStream) Then
            GetPETpreCutSummarySubr()
        End If
    End Sub
    ''' <summary>
    ''' Each XPath starting with // matches elements anywhere in the document. Some tallies sum two
    ''' queries: 3 rectangularCut and 2 roundCut give HoleCuts = 5. count is reset before each new
    ''' tally, and the node list field keeps only the last query's result.
    ''' </summary>
    Private Sub GetPETpreCutSummarySubr()
        Dim count As Integer
        Dim xPath As String = "//rectangularCut"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        xPath = "//roundCut"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count += _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.HoleCuts.Key) = count
        xPath = "//leftEndCut"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        xPath = "//rightEndCut"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count += _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.SpecialEndCuts.Key) = count
        xPath = "//singleMark"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.SingleMarks.Key) = count
        xPath = "//doubleMark"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.DoubleMarks.Key) = count
        xPath = "//accessoryLabel"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.AccessoryLabels.Key) = count
        xPath = "//holeLabel"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.HoleLabels.Key) = count
        xPath = "//intersectLabel"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.IntersectingLabels.Key) = count
        ' Chr(34) puts double quotes around the literal, so this matches holeLabel elements whose
        ' textForLabel child has exactly that text; those labels are also counted in HoleLabels
        ' above.
        xPath = "//holeLabel[textForLabel=" + Chr(34) + "LH" + Chr(34) + "]"
        _PETpreCutSummaryNodeList = _xmlDataSet.XmlDataDoc.SelectNodes(xPath)
        count = _PETpreCutSummaryNodeList.Count
        PETPreCutDataModel.Counts(PET_PRECUT_FIELDS.LiftHoles.Key) = count
        ' Runs only after every count has been set, so the display shows one consistent set of
        ' tallies.
        PETPreCutDataModel.Display()
    End Sub
    Private Function LoadFromFile(ByVal filename As String) As Boolean
        ' The schema path comes from the application configuration under "ImportSchema"; each load
        ' replaces any dataset loaded earlier.
        _xmlDataSet = New XMLDataSet(AppConfig.GetInstance().XmlFilenames.Get("ImportSchema"), filename)
        ' A dataSet() of Nothing signals that the file could not be read into the schema, which
        ' stops the counting.
        If _xmlDataSet.dataSet() Is Nothing Then
            Return False
        End If
        Return True
    End Function
    Private Function LoadFromMemoryStream(ByRef memStream As MemoryStream) As Boolean
        _xmlDataSet = New XMLDataSet(AppConfig.GetInstance().XmlFilenames.Get("ImportSchema"), memStream)
        ' A dataSet() of Nothing signals that the stream could not be read into the schema, which
        ' stops the counting.
        If _xmlDataSet.dataSet() Is Nothing Then
            Return False
        End If
        Return True
    End Function
End Class
