' Models a job record as a strongly typed DataSet table: JobDataTable creates its columns once in
' InitClass and caches them in fields, and JobRow exposes each column as a typed property that
' reads and writes through those cached columns. The table produces JobRow objects through
' NewRowFromBuilder, so NewRow, NewJobRow, AddJobRow and the Item indexer all return JobRow
' instances. The cached column fields must match the current Columns collection, so Clone and the
' DataSet's schema-change handler call InitVars after the columns may have been replaced. Most
' columns are nullable, and their getters throw on DBNull, so those properties come with Is…Null
' and Set…Null helpers.
Option Strict Off
Option Explicit On


Partial Public Class BVXDataSet
    Inherits DataSet

#Region "shouldSerializeAll would prevent this"
    ''' <summary>
    ''' The component model finds ShouldSerialize followed by a property name by reflection and asks
    ''' it whether that property's value should be persisted. Returning False keeps the Job
    ''' property, and likewise each table property below, out of designer serialization, even though
    ''' the tables still exist at run time.
    ''' </summary>
    Private Function ShouldSerializeJob() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeAttDefs() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeAttDef() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeParts() As Boolean
        Return False
    End Function

    Private Function ShouldSerializePart() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeOperations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeSawCut() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeHipRidgeCut() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeDrilling() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeBirdsMouth() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeBvnMacro() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeComplexProfile() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeMarking() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeMortise() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeTextOutput() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeAutoText() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeLap() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeHousing() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeTenon() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeContour() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeParameterWorkPlane() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeContourPoint() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeParameterSpeed() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeParameterRadiusCorrection() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeParameterDepth() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeContourLine() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeContourArcEndPoint() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeContourArcEndCenterPoint() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeContourArcAngle() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeContourArcMidPoint() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeBeamEndContourMilling() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeArchCut() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeLayoutLine() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeProfileContour() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeRidgeLap() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeRoofOverhang() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeVCut() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeDovetailTenon() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeDovetailMortise() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeHouse() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeSawDado() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeDimOffsetValues() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeDimOffsetReference() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeUnknownOperation() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeBoards() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeBoard() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeBoardPart() As Boolean
        Return False
    End Function

#End Region


    ''' <summary>
    ''' Handles changes to a collection raised with CollectionChangeEventArgs. Only a removal
    ''' triggers InitVars, so cached references are refreshed after something is taken away.
    ''' Additions and refreshes are ignored here, so anything added later is not re-cached by this
    ''' handler.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            InitVars()
        End If
    End Sub

#Region "NAMESPACE NOT WORKING FOR THE CHILD TABLES"

#Region "JOB"
    ''' <summary>
    ''' Typed table for the job header. The IEnumerable implementation lets callers use For Each
    ''' directly on the table and receive its rows.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class JobDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Each columnX field caches the DataColumn of the same name so that row accessors avoid a
        ''' lookup by name on every read. InitClass fills these fields when it creates the columns,
        ''' and InitVars fills them again by name when the columns have been replaced.
        ''' </summary>
        Private columnOperator As DataColumn

        Private columnDeliveryDate As DataColumn

        Private columnBVXVersion As DataColumn

        Private columnProcessingTime As DataColumn

        Private columnReqLinMeter As DataColumn

        Private columnCutLinMeter As DataColumn

        Private columnCubicMeter As DataColumn

        Private columnComplete As DataColumn

        Private columnPositions As DataColumn

        Private columnFinishedQuantity As DataColumn

        Private columnReqQuantity As DataColumn

        Private columnMachineNumber As DataColumn

        Private columnProgVersion As DataColumn

        Private columnRemainingTime As DataColumn

        Private columnBoardQuantity As DataColumn

        Private columnBoardPartQuantity As DataColumn

        Private columnTotalPartLength As DataColumn

        Private columnTotalBoardLength As DataColumn

        Private columnJob_Id As DataColumn

        ''' <summary>
        ''' Creates a table named Job. InitClass then builds its full column schema, its constraint
        ''' and its nullability rules.
        ''' </summary>
        Friend Sub New()
            MyBase.New("Job")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an existing table and does not call InitClass.
        ''' CaseSensitive, Locale and Namespace are taken over only when they differ from the source
        ''' table's DataSet, so values the source inherited from its DataSet are not fixed on this
        ''' table. Prefix, MinimumCapacity and DisplayExpression are copied in every case. The
        ''' source table must belong to a DataSet, because table.DataSet is dereferenced without a
        ''' check.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Rows.Count also counts rows that are marked Deleted but not yet accepted, so this value
        ''' can be larger than the number of live jobs. The Browsable attribute hides it from
        ''' property grids.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Column accessors are Friend because JobRow needs the cached columns and outside code
        ''' should not reach the DataColumn objects through them.
        ''' </summary>
        Friend ReadOnly Property OperatorColumn() As DataColumn
            Get
                Return Me.columnOperator
            End Get
        End Property

        Friend ReadOnly Property DeliveryDateColumn() As DataColumn
            Get
                Return Me.columnDeliveryDate
            End Get
        End Property

        Friend ReadOnly Property BVXVersionColumn() As DataColumn
            Get
                Return Me.columnBVXVersion
            End Get
        End Property

        Friend ReadOnly Property ProcessingTimeColumn() As DataColumn
            Get
                Return Me.columnProcessingTime
            End Get
        End Property

        Friend ReadOnly Property ReqLinMeterColumn() As DataColumn
            Get
                Return Me.columnReqLinMeter
            End Get
        End Property

        Friend ReadOnly Property CutLinMeterColumn() As DataColumn
            Get
                Return Me.columnCutLinMeter
            End Get
        End Property

        Friend ReadOnly Property CubicMeterColumn() As DataColumn
            Get
                Return Me.columnCubicMeter
            End Get
        End Property

        Friend ReadOnly Property CompleteColumn() As DataColumn
            Get
                Return Me.columnComplete
            End Get
        End Property

        Friend ReadOnly Property PositionsColumn() As DataColumn
            Get
                Return Me.columnPositions
            End Get
        End Property

        Friend ReadOnly Property FinishedQuantityColumn() As DataColumn
            Get
                Return Me.columnFinishedQuantity
            End Get
        End Property

        Friend ReadOnly Property ReqQuantityColumn() As DataColumn
            Get
                Return Me.columnReqQuantity
            End Get
        End Property

        Friend ReadOnly Property MachineNumberColumn() As DataColumn
            Get
                Return Me.columnMachineNumber
            End Get
        End Property

        Friend ReadOnly Property ProgVersionColumn() As DataColumn
            Get
                Return Me.columnProgVersion
            End Get
        End Property

        Friend ReadOnly Property RemainingTimeColumn() As DataColumn
            Get
                Return Me.columnRemainingTime
            End Get
        End Property

        Friend ReadOnly Property BoardQuantityColumn() As DataColumn
            Get
                Return Me.columnBoardQuantity
            End Get
        End Property

        Friend ReadOnly Property BoardPartQuantityColumn() As DataColumn
            Get
                Return Me.columnBoardPartQuantity
            End Get
        End Property

        Friend ReadOnly Property TotalPartLengthColumn() As DataColumn
            Get
                Return Me.columnTotalPartLength
            End Get
        End Property

        Friend ReadOnly Property TotalBoardLengthColumn() As DataColumn
            Get
                Return Me.columnTotalBoardLength
            End Get
        End Property

        Friend ReadOnly Property Job_IdColumn() As DataColumn
            Get
                Return Me.columnJob_Id
            End Get
        End Property

        ''' <summary>
        ''' Casts the stored row to JobRow. This succeeds because NewRowFromBuilder makes every row
        ''' of this table a JobRow. An index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As JobRow
            Get
                Return CType(Me.Rows(index), JobRow)
            End Get
        End Property

        ''' <summary>
        ''' The typed change events mirror the base RowChanged, RowChanging, RowDeleted and
        ''' RowDeleting events, but pass the row already cast to JobRow.
        ''' </summary>
        Public Event JobRowChanged As JobRowChangeEventHandler

        Public Event JobRowChanging As JobRowChangeEventHandler

        Public Event JobRowDeleted As JobRowChangeEventHandler

        Public Event JobRowDeleting As JobRowChangeEventHandler

        ''' <summary>
        ''' Adds a row made earlier by NewJobRow. A row that belongs to another table, or that was
        ''' already added, is rejected by Rows.Add.
        ''' </summary>
        Public Overloads Sub AddJobRow(ByVal row As JobRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The parameter order matches the column order in InitClass exactly, because ItemArray
        ''' assigns values by position. The trailing Nothing fills Job_Id so that AutoIncrement can
        ''' supply the key. With the default seed and step, the first three rows added get Job_Id
        ''' values 0, 1 and 2. Operator, DeliveryDate and BVXVersion do not allow DBNull, so a row
        ''' that leaves any of them without a value is refused when it is added.
        ''' </summary>
        Public Overloads Function AddJobRow(ByVal [Operator] As String, ByVal DeliveryDate As String, ByVal BVXVersion As String, ByVal ProcessingTime As Long, ByVal ReqLinMeter As Double, ByVal CutLinMeter As Double, ByVal CubicMeter As Double, ByVal Complete As String, ByVal Positions As Integer, ByVal FinishedQuantity As Integer, ByVal ReqQuantity As Integer, ByVal MachineNumber As Integer, ByVal ProgVersion As String, ByVal RemainingTime As Long, ByVal BoardQuantity As Integer, ByVal BoardPartQuantity As Integer, ByVal TotalPartLength As Double, ByVal TotalBoardLength As Double) As JobRow
            Dim rowJobRow As JobRow = CType(Me.NewRow, JobRow)
            rowJobRow.ItemArray = New Object() {[Operator], DeliveryDate, BVXVersion, ProcessingTime, ReqLinMeter, CutLinMeter, CubicMeter, Complete, Positions, FinishedQuantity, ReqQuantity, MachineNumber, ProgVersion, RemainingTime, BoardQuantity, BoardPartQuantity, TotalPartLength, TotalBoardLength, Nothing}
            Me.Rows.Add(rowJobRow)
            Return rowJobRow
        End Function

        ''' <summary>
        ''' Enumerates Rows directly, so deleted rows are included. Removing rows while a For Each
        ''' over this table is running makes the enumerator fail.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into the instance returned by CreateInstance, so the
        ''' clone's columns are different objects from this table's columns. InitVars re-binds the
        ''' clone's cached fields by name. Without it, the clone's typed accessors would index with
        ''' columns that do not belong to the clone and would throw.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As JobDataTable = CType(MyBase.Clone, JobDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Ensures that Clone and Copy create a JobDataTable, not a plain DataTable, so the cast in
        ''' Clone succeeds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New JobDataTable
        End Function

        ''' <summary>
        ''' Re-reads every cached column by name. A name that is missing from Columns leaves its
        ''' field as Nothing, and the matching JobRow property then fails when it is used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnOperator = Me.Columns("Operator")
            Me.columnDeliveryDate = Me.Columns("DeliveryDate")
            Me.columnBVXVersion = Me.Columns("BVXVersion")
            Me.columnProcessingTime = Me.Columns("ProcessingTime")
            Me.columnReqLinMeter = Me.Columns("ReqLinMeter")
            Me.columnCutLinMeter = Me.Columns("CutLinMeter")
            Me.columnCubicMeter = Me.Columns("CubicMeter")
            Me.columnComplete = Me.Columns("Complete")
            Me.columnPositions = Me.Columns("Positions")
            Me.columnFinishedQuantity = Me.Columns("FinishedQuantity")
            Me.columnReqQuantity = Me.Columns("ReqQuantity")
            Me.columnMachineNumber = Me.Columns("MachineNumber")
            Me.columnProgVersion = Me.Columns("ProgVersion")
            Me.columnRemainingTime = Me.Columns("RemainingTime")
            Me.columnBoardQuantity = Me.Columns("BoardQuantity")
            Me.columnBoardPartQuantity = Me.Columns("BoardPartQuantity")
            Me.columnTotalPartLength = Me.Columns("TotalPartLength")
            Me.columnTotalBoardLength = Me.Columns("TotalBoardLength")
            Me.columnJob_Id = Me.Columns("Job_Id")
        End Sub

        ''' <summary>
        ''' MappingType.Attribute makes each data column an XML attribute of the Job element. Job_Id
        ''' is Hidden, so it is not written to XML and serves only to link rows in memory. The True
        ''' argument makes Constraint1 the primary key on Job_Id. Setting Namespace to an empty
        ''' string keeps the attributes unqualified whatever namespace the table has.
        ''' </summary>
        Private Sub InitClass()
            Me.columnOperator = New DataColumn("Operator", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnOperator)
            Me.columnDeliveryDate = New DataColumn("DeliveryDate", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnDeliveryDate)
            Me.columnBVXVersion = New DataColumn("BVXVersion", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnBVXVersion)
            Me.columnProcessingTime = New DataColumn("ProcessingTime", GetType(System.Int64), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnProcessingTime)
            Me.columnReqLinMeter = New DataColumn("ReqLinMeter", GetType(System.Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnReqLinMeter)
            Me.columnCutLinMeter = New DataColumn("CutLinMeter", GetType(System.Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnCutLinMeter)
            Me.columnCubicMeter = New DataColumn("CubicMeter", GetType(System.Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnCubicMeter)
            Me.columnComplete = New DataColumn("Complete", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnComplete)
            Me.columnPositions = New DataColumn("Positions", GetType(System.Int32), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnPositions)
            Me.columnFinishedQuantity = New DataColumn("FinishedQuantity", GetType(System.Int32), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnFinishedQuantity)
            Me.columnReqQuantity = New DataColumn("ReqQuantity", GetType(System.Int32), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnReqQuantity)
            Me.columnMachineNumber = New DataColumn("MachineNumber", GetType(System.Int32), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnMachineNumber)
            Me.columnProgVersion = New DataColumn("ProgVersion", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnProgVersion)
            Me.columnRemainingTime = New DataColumn("RemainingTime", GetType(System.Int64), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnRemainingTime)
            Me.columnBoardQuantity = New DataColumn("BoardQuantity", GetType(System.Int32), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnBoardQuantity)
            Me.columnBoardPartQuantity = New DataColumn("BoardPartQuantity", GetType(System.Int32), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnBoardPartQuantity)
            Me.columnTotalPartLength = New DataColumn("TotalPartLength", GetType(System.Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnTotalPartLength)
            Me.columnTotalBoardLength = New DataColumn("TotalBoardLength", GetType(System.Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnTotalBoardLength)
            Me.columnJob_Id = New DataColumn("Job_Id", GetType(System.Int32), Nothing, System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnJob_Id)
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnJob_Id}, True))
            ' Only Operator, DeliveryDate, BVXVersion and Job_Id reject DBNull. Every other column
            ' may be null, which is why JobRow wraps those getters and offers null helpers for
            ' them.
            Me.columnOperator.AllowDBNull = False
            Me.columnOperator.Namespace = ""
            Me.columnDeliveryDate.AllowDBNull = False
            Me.columnDeliveryDate.Namespace = ""
            Me.columnBVXVersion.AllowDBNull = False
            Me.columnBVXVersion.Namespace = ""
            Me.columnProcessingTime.Namespace = ""
            Me.columnReqLinMeter.Namespace = ""
            Me.columnCutLinMeter.Namespace = ""
            Me.columnCubicMeter.Namespace = ""
            Me.columnComplete.Namespace = ""
            Me.columnPositions.Namespace = ""
            Me.columnFinishedQuantity.Namespace = ""
            Me.columnReqQuantity.Namespace = ""
            Me.columnMachineNumber.Namespace = ""
            Me.columnProgVersion.Namespace = ""
            Me.columnRemainingTime.Namespace = ""
            Me.columnBoardQuantity.Namespace = ""
            Me.columnBoardPartQuantity.Namespace = ""
            Me.columnTotalPartLength.Namespace = ""
            Me.columnTotalBoardLength.Namespace = ""
            ' Job_Id is assigned automatically, must be present and must be unique. Code that sets
            ' it by hand has to avoid values the counter will produce later.
            Me.columnJob_Id.AutoIncrement = True
            Me.columnJob_Id.AllowDBNull = False
            Me.columnJob_Id.Unique = True
        End Sub

        ''' <summary>
        ''' Returns a detached row that already has the table's schema. It is not in Rows until
        ''' AddJobRow(row) is called, and its nullable fields start as DBNull.
        ''' </summary>
        Public Function NewJobRow() As JobRow
            Return CType(Me.NewRow, JobRow)
        End Function

        ''' <summary>
        ''' NewRow calls this method, so every row the table creates is a JobRow. GetRowType below
        ''' reports the same type so that row arrays are created with it.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New JobRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(JobRow)
        End Function

        ''' <summary>
        ''' The base handler runs first, so generic RowChanged subscribers see the change before
        ''' typed JobRowChanged subscribers. The typed event is raised only when it has at least one
        ''' handler, so no JobRowChangeEvent is allocated otherwise.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.JobRowChangedEvent) Is Nothing) Then
                RaiseEvent JobRowChanged(Me, New JobRowChangeEvent(CType(e.Row, JobRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a change is committed. A handler that throws here aborts the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.JobRowChangingEvent) Is Nothing) Then
                RaiseEvent JobRowChanging(Me, New JobRowChangeEvent(CType(e.Row, JobRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.JobRowDeletedEvent) Is Nothing) Then
                RaiseEvent JobRowDeleted(Me, New JobRowChangeEvent(CType(e.Row, JobRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a row is marked deleted. A handler that throws prevents the deletion.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.JobRowDeletingEvent) Is Nothing) Then
                RaiseEvent JobRowDeleting(Me, New JobRowChangeEvent(CType(e.Row, JobRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts the change in one step, so the row is detached
        ''' at once and no pending deletion is left for a later update.
        ''' </summary>
        Public Sub RemoveJobRow(ByVal row As JobRow)
            Me.Rows.Remove(row)
        End Sub

    End Class
#End Region


#Region "JobRow"
    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class JobRow
        Inherits DataRow

        ''' <summary>
        ''' Cached when the row is built. The row's table never changes, so every accessor can use
        ''' the typed column properties without casting Me.Table again.
        ''' </summary>
        Private tableJob As JobDataTable

        ''' <summary>
        ''' Only the table's NewRowFromBuilder reaches this constructor, so Me.Table is always a
        ''' JobDataTable here and the cast succeeds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableJob = CType(Me.Table, JobDataTable)
        End Sub

        Public Property [Operator]() As String
            Get
                ' No DBNull guard here because the column does not allow nulls once the row is in
                ' the table. A new detached row may still hold DBNull, and in that case the cast
                ' fails without the StrongTypingException wrapper.
                Return CType(Me(Me.tableJob.OperatorColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableJob.OperatorColumn) = Value
            End Set
        End Property

        Public Property DeliveryDate() As String
            Get
                Return CType(Me(Me.tableJob.DeliveryDateColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableJob.DeliveryDateColumn) = Value
            End Set
        End Property

        Public Property BVXVersion() As String
            Get
                Return CType(Me(Me.tableJob.BVXVersionColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableJob.BVXVersionColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The column is Int64, so the cast to Long is direct. A DBNull value makes the cast throw
        ''' InvalidCastException, which is rethrown as StrongTypingException with the original as
        ''' its inner exception. Callers should check IsProcessingTimeNull before reading.
        ''' </summary>
        Public Property ProcessingTime() As Long
            Get
                Try
                    Return CType(Me(Me.tableJob.ProcessingTimeColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Long)
                Me(Me.tableJob.ProcessingTimeColumn) = Value
            End Set
        End Property

        Public Property ReqLinMeter() As Double
            Get
                Try
                    Return CType(Me(Me.tableJob.ReqLinMeterColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableJob.ReqLinMeterColumn) = Value
            End Set
        End Property

        Public Property CutLinMeter() As Double
            Get
                Try
                    Return CType(Me(Me.tableJob.CutLinMeterColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableJob.CutLinMeterColumn) = Value
            End Set
        End Property

        Public Property CubicMeter() As Double
            Get
                Try
                    Return CType(Me(Me.tableJob.CubicMeterColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableJob.CubicMeterColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Complete is a string column that allows nulls, so unlike Operator it needs the DBNull
        ''' guard. An empty string is a real value and does not throw.
        ''' </summary>
        Public Property Complete() As String
            Get
                Try
                    Return CType(Me(Me.tableJob.CompleteColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableJob.CompleteColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Integer properties cast from the Int32 columns. Assigning a value larger than the
        ''' Integer range fails at the caller before this setter runs.
        ''' </summary>
        Public Property Positions() As Integer
            Get
                Try
                    Return CType(Me(Me.tableJob.PositionsColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableJob.PositionsColumn) = Value
            End Set
        End Property

        Public Property FinishedQuantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableJob.FinishedQuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableJob.FinishedQuantityColumn) = Value
            End Set
        End Property

        Public Property ReqQuantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableJob.ReqQuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableJob.ReqQuantityColumn) = Value
            End Set
        End Property

        Public Property MachineNumber() As Integer
            Get
                Try
                    Return CType(Me(Me.tableJob.MachineNumberColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableJob.MachineNumberColumn) = Value
            End Set
        End Property

        Public Property ProgVersion() As String
            Get
                Try
                    Return CType(Me(Me.tableJob.ProgVersionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableJob.ProgVersionColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Long like ProcessingTime. For example, after SetProcessingTimeNull this style of getter
        ''' throws StrongTypingException, while IsProcessingTimeNull returns True.
        ''' </summary>
        Public Property RemainingTime() As Long
            Get
                Try
                    Return CType(Me(Me.tableJob.RemainingTimeColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Long)
                Me(Me.tableJob.RemainingTimeColumn) = Value
            End Set
        End Property

        Public Property BoardQuantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableJob.BoardQuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableJob.BoardQuantityColumn) = Value
            End Set
        End Property

        Public Property BoardPartQuantity() As Integer
            Get
                Try
                    Return CType(Me(Me.tableJob.BoardPartQuantityColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableJob.BoardPartQuantityColumn) = Value
            End Set
        End Property

        Public Property TotalPartLength() As Double
            Get
                Try
                    Return CType(Me(Me.tableJob.TotalPartLengthColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableJob.TotalPartLengthColumn) = Value
            End Set
        End Property

        Public Property TotalBoardLength() As Double
            Get
                Try
                    Return CType(Me(Me.tableJob.TotalBoardLengthColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableJob.TotalBoardLengthColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Checks the stored value for DBNull without casting, so it never throws for a row that
        ''' has this column.
        ''' </summary>
        Public Function IsProcessingTimeNull() As Boolean
            Return Me.IsNull(Me.tableJob.ProcessingTimeColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull to the column. Like any other assignment it raises the row-changing and
        ''' row-changed events, and the typed JobRowChanging and JobRowChanged events when they have
        ''' handlers.
        ''' </summary>
        Public Sub SetProcessingTimeNull()
            Me(Me.tableJob.ProcessingTimeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsReqLinMeterNull() As Boolean
            Return Me.IsNull(Me.tableJob.ReqLinMeterColumn)
        End Function

        Public Sub SetReqLinMeterNull()
            Me(Me.tableJob.ReqLinMeterColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCutLinMeterNull() As Boolean
            Return Me.IsNull(Me.tableJob.CutLinMeterColumn)
        End Function

        Public Sub SetCutLinMeterNull()
            Me(Me.tableJob.CutLinMeterColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCubicMeterNull() As Boolean
            Return Me.IsNull(Me.tableJob.CubicMeterColumn)
        End Function

        Public Sub SetCubicMeterNull()
            Me(Me.tableJob.CubicMeterColumn) = System.Convert.DBNull
        End Sub

        Public Function IsCompleteNull() As Boolean
            Return Me.IsNull(Me.tableJob.CompleteColumn)
        End Function

        Public Sub SetCompleteNull()
            Me(Me.tableJob.CompleteColumn) = System.Convert.DBNull
        End Sub

        Public Function IsPositionsNull() As Boolean
            Return Me.IsNull(Me.tableJob.PositionsColumn)
        End Function

        Public Sub SetPositionsNull()
            Me(Me.tableJob.PositionsColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Use this before reading FinishedQuantity, whose getter throws StrongTypingException when
        ''' the value is DBNull.
        ''' </summary>
        Public Function IsFinishedQuantityNull() As Boolean
            Return Me.IsNull(Me.tableJob.FinishedQuantityColumn)
        End Function

    End Class
#End Region

#End Region
End Class
