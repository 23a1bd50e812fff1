' Defines strongly typed ADO.NET table, row and event-argument classes for a Job record and its
' AttDefs, AttDef and Parts children, nested in the BVXDataSet partial class. Each table class
' builds its columns in InitClass, or rebinds its cached column fields by name in InitVars after a
' clone. Each table returns its own row type from NewRowFromBuilder and GetRowType, so the CType
' casts to typed rows and typed row arrays succeed. Rows reach their parents and children through
' the named relations Job_AttDefs, Job_Parts, Job_Boards and AttDefs_AttDef, which must exist on
' the owning DataSet for those lookups to work.
Option Strict Off
Option Explicit On

Partial Public Class BVXDataSet
    Inherits System.Data.DataSet

    Partial Public Class JobRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' The Set…Null and Is…Null methods come in pairs for each optional Job column. The setter
        ''' stores DBNull through the column object held in tableJob. The test reads the value back
        ''' through that same column object, so both depend on tableJob's column fields being bound.
        ''' </summary>
        Public Sub SetFinishedQuantityNull()
            Me(Me.tableJob.FinishedQuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsReqQuantityNull() As Boolean
            Return Me.IsNull(Me.tableJob.ReqQuantityColumn)
        End Function

        Public Sub SetReqQuantityNull()
            Me(Me.tableJob.ReqQuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsMachineNumberNull() As Boolean
            Return Me.IsNull(Me.tableJob.MachineNumberColumn)
        End Function

        Public Sub SetMachineNumberNull()
            Me(Me.tableJob.MachineNumberColumn) = System.Convert.DBNull
        End Sub

        Public Function IsProgVersionNull() As Boolean
            Return Me.IsNull(Me.tableJob.ProgVersionColumn)
        End Function

        Public Sub SetProgVersionNull()
            Me(Me.tableJob.ProgVersionColumn) = System.Convert.DBNull
        End Sub

        Public Function IsRemainingTimeNull() As Boolean
            Return Me.IsNull(Me.tableJob.RemainingTimeColumn)
        End Function

        Public Sub SetRemainingTimeNull()
            Me(Me.tableJob.RemainingTimeColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBoardQuantityNull() As Boolean
            Return Me.IsNull(Me.tableJob.BoardQuantityColumn)
        End Function

        Public Sub SetBoardQuantityNull()
            Me(Me.tableJob.BoardQuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsBoardPartQuantityNull() As Boolean
            Return Me.IsNull(Me.tableJob.BoardPartQuantityColumn)
        End Function

        Public Sub SetBoardPartQuantityNull()
            Me(Me.tableJob.BoardPartQuantityColumn) = System.Convert.DBNull
        End Sub

        Public Function IsTotalPartLengthNull() As Boolean
            Return Me.IsNull(Me.tableJob.TotalPartLengthColumn)
        End Function

        Public Sub SetTotalPartLengthNull()
            Me(Me.tableJob.TotalPartLengthColumn) = System.Convert.DBNull
        End Sub

        Public Function IsTotalBoardLengthNull() As Boolean
            Return Me.IsNull(Me.tableJob.TotalBoardLengthColumn)
        End Function

        Public Sub SetTotalBoardLengthNull()
            Me(Me.tableJob.TotalBoardLengthColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Looks up the child relation by name on the Job table. The cast to AttDefsRow() succeeds
        ''' because AttDefsDataTable.GetRowType makes GetChildRows build an array of that element
        ''' type. A job with no children yields an empty array, not Nothing.
        ''' </summary>
        Public Function GetAttDefsRows() As AttDefsRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Job_AttDefs")), AttDefsRow())
        End Function

        ''' <summary>
        ''' Same pattern over the Job_Parts relation; PartsDataTable.GetRowType is what lets the
        ''' array cast to PartsRow().
        ''' </summary>
        Public Function GetPartsRows() As PartsRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Job_Parts")), PartsRow())
        End Function

        ''' <summary>
        ''' Same pattern over the Job_Boards relation, returning the Boards child rows of this job.
        ''' </summary>
        Public Function GetBoardsRows() As BoardsRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Job_Boards")), BoardsRow())
        End Function
    End Class

    ''' <summary>
    ''' Event data pairing the affected JobRow with the DataRowAction that triggered the event.
    ''' DebuggerStepThrough makes the debugger step over these trivial members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class JobRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As JobRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As JobRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As JobRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed table that links one Job row to a group of AttDef rows. It holds only an auto-numbered
    ''' AttDefs_Id key and the owning Job_Id, both hidden from XML.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AttDefsDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references, set by InitClass on normal construction and by InitVars after
        ''' a clone. Until one of them runs, these fields are Nothing.
        ''' </summary>
        Private columnAttDefs_Id As System.Data.DataColumn

        Private columnJob_Id As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("AttDefs")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an existing table but creates no columns, so InitVars
        ''' must run before the column properties are used. table.DataSet must not be Nothing,
        ''' because each comparison reads from it.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the
            ' DataSet's values, so settings the source merely inherited keep following this
            ' table's own DataSet.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix, MinimumCapacity and DisplayExpression are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Browsable(False) keeps Count out of designer property grids; it simply reports
        ''' Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property AttDefs_IdColumn() As System.Data.DataColumn
            Get
                Return Me.columnAttDefs_Id
            End Get
        End Property

        Friend ReadOnly Property Job_IdColumn() As System.Data.DataColumn
            Get
                Return Me.columnJob_Id
            End Get
        End Property

        ''' <summary>
        ''' Indexes Rows by position and casts to AttDefsRow; an index outside 0 to Count-1 throws
        ''' as the DataRowCollection indexer does.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AttDefsRow
            Get
                Return CType(Me.Rows(index), AttDefsRow)
            End Get
        End Property

        ''' <summary>
        ''' The four typed events mirror the base DataTable row events and are raised from the
        ''' OnRow… overrides below.
        ''' </summary>
        Public Event AttDefsRowChanged As AttDefsRowChangeEventHandler

        Public Event AttDefsRowChanging As AttDefsRowChangeEventHandler

        Public Event AttDefsRowDeleted As AttDefsRowChangeEventHandler

        Public Event AttDefsRowDeleting As AttDefsRowChangeEventHandler

        ''' <summary>
        ''' The row must come from this table's NewRow or NewAttDefsRow and must not already be in a
        ''' table; Rows.Add rejects a row that belongs elsewhere.
        ''' </summary>
        Public Overloads Sub AddAttDefsRow(ByVal row As AttDefsRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddAttDefsRow(ByVal parentJobRowByJob_AttDefs As JobRow) As AttDefsRow
            Dim rowAttDefsRow As AttDefsRow = CType(Me.NewRow, AttDefsRow)
            ' ItemArray follows column order AttDefs_Id, Job_Id. Nothing in the first slot keeps
            ' the auto-increment value, so on an empty table the key becomes 0. The second slot
            ' takes whatever the parent row holds at ordinal 18.
            rowAttDefsRow.ItemArray = New Object() {Nothing, parentJobRowByJob_AttDefs(18)}
            Me.Rows.Add(rowAttDefsRow)
            Return rowAttDefsRow
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' MyBase.Clone builds the copy through CreateInstance and then copies the schema. The
        ''' copy's cached column fields stay Nothing until InitVars rebinds them by column name.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As AttDefsDataTable = CType(MyBase.Clone, AttDefsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning the typed class here makes Clone and Copy produce an AttDefsDataTable rather
        ''' than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New AttDefsDataTable
        End Function

        ''' <summary>
        ''' Rebinds by name; a column missing from the schema leaves its field Nothing instead of
        ''' failing here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAttDefs_Id = MyBase.Columns("AttDefs_Id")
            Me.columnJob_Id = MyBase.Columns("Job_Id")
        End Sub

        ''' <summary>
        ''' Column order here fixes ItemArray order and ordinals. AttDefs_Id is ordinal 0, which
        ''' AddAttDefRow relies on when it reads the parent's key.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAttDefs_Id = New System.Data.DataColumn("AttDefs_Id", GetType(System.Int32), Nothing, System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnAttDefs_Id)
            Me.columnJob_Id = New System.Data.DataColumn("Job_Id", GetType(System.Int32), Nothing, System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnJob_Id)
            ' The True argument makes this unique constraint the table's primary key on
            ' AttDefs_Id.
            Me.Constraints.Add(New System.Data.UniqueConstraint("Constraint1", New System.Data.DataColumn() {Me.columnAttDefs_Id}, True))
            ' AutoIncrement with the default seed 0 and step 1 numbers rows 0, 1, 2 and so on.
            ' AllowDBNull False and Unique repeat the key's requirements on the column itself.
            Me.columnAttDefs_Id.AutoIncrement = True
            Me.columnAttDefs_Id.AllowDBNull = False
            Me.columnAttDefs_Id.Unique = True
        End Sub

        Public Function NewAttDefsRow() As AttDefsRow
            Return CType(Me.NewRow, AttDefsRow)
        End Function

        ''' <summary>
        ''' Makes every row created by NewRow an AttDefsRow; the casts in Item and NewAttDefsRow
        ''' depend on this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New AttDefsRow(builder)
        End Function

        ''' <summary>
        ''' DataTable uses this type to allocate row arrays, which is why typed array casts such as
        ''' GetAttDefsRows succeed.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AttDefsRow)
        End Function

        ''' <summary>
        ''' The base handler runs first, then the typed event. Testing the event's backing field
        ''' first avoids building an event-args object when nobody has subscribed.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AttDefsRowChangedEvent) Is Nothing) Then
                RaiseEvent AttDefsRowChanged(Me, New AttDefsRowChangeEvent(CType(e.Row, AttDefsRow), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Same ordering for the changing notification, which fires before the change is committed.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AttDefsRowChangingEvent) Is Nothing) Then
                RaiseEvent AttDefsRowChanging(Me, New AttDefsRowChangeEvent(CType(e.Row, AttDefsRow), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Raised after deletion, so the row in the event args is already in the Deleted or
        ''' Detached state.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AttDefsRowDeletedEvent) Is Nothing) Then
                RaiseEvent AttDefsRowDeleted(Me, New AttDefsRowChangeEvent(CType(e.Row, AttDefsRow), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Raised before deletion, while the row's values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AttDefsRowDeletingEvent) Is Nothing) Then
                RaiseEvent AttDefsRowDeleting(Me, New AttDefsRowChangeEvent(CType(e.Row, AttDefsRow), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely, so unlike Delete it leaves no
        ''' Deleted row behind for a later update pass.
        ''' </summary>
        Public Sub RemoveAttDefsRow(ByVal row As AttDefsRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AttDefsRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Typed table this row belongs to, cast once when the row is built from the
        ''' DataRowBuilder.
        ''' </summary>
        Private tableAttDefs As AttDefsDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAttDefs = CType(Me.Table, AttDefsDataTable)
        End Sub

        ''' <summary>
        ''' Resolves the parent through the Job_AttDefs relation and returns Nothing when no Job row
        ''' matches Job_Id. The setter rewrites Job_Id from the given parent.
        ''' </summary>
        Public Property JobRow() As JobRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Job_AttDefs")), JobRow)
            End Get
            Set(ByVal Value As JobRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("Job_AttDefs"))
            End Set
        End Property

        ''' <summary>
        ''' Children through the AttDefs_AttDef relation; AttDefDataTable.GetRowType makes the
        ''' AttDefRow() cast valid.
        ''' </summary>
        Public Function GetAttDefRows() As AttDefRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("AttDefs_AttDef")), AttDefRow())
        End Function
    End Class

    ''' <summary>
    ''' Event data pairing the affected AttDefsRow with the DataRowAction that triggered the event.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AttDefsRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As AttDefsRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As AttDefsRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AttDefsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed table of attribute definitions. Each row carries Name, Title and an optional Hint, and
    ''' points to its AttDefs group through AttDefs_Id.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AttDefDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references used by the AttDefRow properties, bound by InitClass or by
        ''' InitVars after a clone.
        ''' </summary>
        Private columnName As System.Data.DataColumn

        Private columnTitle As System.Data.DataColumn

        Private columnHint As System.Data.DataColumn

        Private columnAttDefs_Id As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("AttDef")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Same copy-construction rules as AttDefsDataTable. No columns are created, so InitVars
        ''' must run before the column properties are used.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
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

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property NameColumn() As System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        Friend ReadOnly Property TitleColumn() As System.Data.DataColumn
            Get
                Return Me.columnTitle
            End Get
        End Property

        Friend ReadOnly Property HintColumn() As System.Data.DataColumn
            Get
                Return Me.columnHint
            End Get
        End Property

        Friend ReadOnly Property AttDefs_IdColumn() As System.Data.DataColumn
            Get
                Return Me.columnAttDefs_Id
            End Get
        End Property

        ''' <summary>
        ''' Positional, typed access to Rows, with the same range rule as the DataRowCollection
        ''' indexer.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AttDefRow
            Get
                Return CType(Me.Rows(index), AttDefRow)
            End Get
        End Property

        Public Event AttDefRowChanged As AttDefRowChangeEventHandler

        Public Event AttDefRowChanging As AttDefRowChangeEventHandler

        Public Event AttDefRowDeleted As AttDefRowChangeEventHandler

        Public Event AttDefRowDeleting As AttDefRowChangeEventHandler

        ''' <summary>
        ''' The row must be a detached row created by this table.
        ''' </summary>
        Public Overloads Sub AddAttDefRow(ByVal row As AttDefRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddAttDefRow(ByVal Name As String, ByVal Title As String, ByVal Hint As String, ByVal parentAttDefsRowByAttDefs_AttDef As AttDefsRow) As AttDefRow
            Dim rowAttDefRow As AttDefRow = CType(Me.NewRow, AttDefRow)
            ' The values follow column order Name, Title, Hint, AttDefs_Id. The parent's ordinal 0
            ' is its AttDefs_Id key, so the new row joins that group. A Nothing Name or Title
            ' fails, because those columns disallow DBNull.
            rowAttDefRow.ItemArray = New Object() {Name, Title, Hint, parentAttDefsRowByAttDefs_AttDef(0)}
            Me.Rows.Add(rowAttDefRow)
            Return rowAttDefRow
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Clone relies on CreateInstance for the typed copy, then InitVars to rebind the four
        ''' column fields by name.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As AttDefDataTable = CType(MyBase.Clone, AttDefDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New AttDefDataTable
        End Function

        Friend Sub InitVars()
            Me.columnName = MyBase.Columns("Name")
            Me.columnTitle = MyBase.Columns("Title")
            Me.columnHint = MyBase.Columns("Hint")
            Me.columnAttDefs_Id = MyBase.Columns("AttDefs_Id")
        End Sub

        ''' <summary>
        ''' Name, Title and Hint map to XML attributes, and AttDefs_Id is hidden. Their order fixes
        ''' ItemArray positions 0 to 3.
        ''' </summary>
        Private Sub InitClass()
            Me.columnName = New System.Data.DataColumn("Name", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            MyBase.Columns.Add(Me.columnName)
            Me.columnTitle = New System.Data.DataColumn("Title", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            MyBase.Columns.Add(Me.columnTitle)
            Me.columnHint = New System.Data.DataColumn("Hint", GetType(System.String), Nothing, System.Data.MappingType.Attribute)
            MyBase.Columns.Add(Me.columnHint)
            Me.columnAttDefs_Id = New System.Data.DataColumn("AttDefs_Id", GetType(System.Int32), Nothing, System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnAttDefs_Id)
            ' Name and Title are mandatory and Hint may be DBNull. Each attribute column gets an
            ' explicit namespace, so it does not follow the table's Namespace.
            Me.columnName.AllowDBNull = False
            Me.columnName.Namespace = ""
            Me.columnTitle.AllowDBNull = False
            Me.columnTitle.Namespace = ""
            Me.columnHint.Namespace = ""
        End Sub

        Public Function NewAttDefRow() As AttDefRow
            Return CType(Me.NewRow, AttDefRow)
        End Function

        ''' <summary>
        ''' Produces AttDefRow instances, so every row in this table can be cast to AttDefRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New AttDefRow(builder)
        End Function

        ''' <summary>
        ''' Allocates typed arrays for GetChildRows and Select, backing the cast in
        ''' AttDefsRow.GetAttDefRows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AttDefRow)
        End Function

        ''' <summary>
        ''' Same pattern as the other tables: the base handler runs first, and typed args are built
        ''' only when a handler is attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AttDefRowChangedEvent) Is Nothing) Then
                RaiseEvent AttDefRowChanged(Me, New AttDefRowChangeEvent(CType(e.Row, AttDefRow), e.Action))
            End If

        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AttDefRowChangingEvent) Is Nothing) Then
                RaiseEvent AttDefRowChanging(Me, New AttDefRowChangeEvent(CType(e.Row, AttDefRow), e.Action))
            End If

        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AttDefRowDeletedEvent) Is Nothing) Then
                RaiseEvent AttDefRowDeleted(Me, New AttDefRowChangeEvent(CType(e.Row, AttDefRow), e.Action))
            End If

        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AttDefRowDeletingEvent) Is Nothing) Then
                RaiseEvent AttDefRowDeleting(Me, New AttDefRowChangeEvent(CType(e.Row, AttDefRow), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Removes the row outright rather than marking it Deleted.
        ''' </summary>
        Public Sub RemoveAttDefRow(ByVal row As AttDefRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    ''' <summary>
    ''' Typed row over AttDefDataTable; its properties read and write through the table's cached
    ''' column objects.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AttDefRow
        Inherits System.Data.DataRow

        Private tableAttDef As AttDefDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAttDef = CType(Me.Table, AttDefDataTable)
        End Sub

        ''' <summary>
        ''' The direct cast to String would fail on DBNull; the column's AllowDBNull False keeps
        ''' stored values non-null.
        ''' </summary>
        Public Property Name() As String
            Get
                Return CType(Me(Me.tableAttDef.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableAttDef.NameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Same direct cast as Name; Title is also declared non-nullable.
        ''' </summary>
        Public Property Title() As String
            Get
                Return CType(Me(Me.tableAttDef.TitleColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableAttDef.TitleColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Hint is nullable, so reading DBNull makes the cast throw InvalidCastException. The catch
        ''' rethrows that as StrongTypingException. Call IsHintNull before reading.
        ''' </summary>
        Public Property Hint() As String
            Get
                Try
                    Return CType(Me(Me.tableAttDef.HintColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableAttDef.HintColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Parent lookup through AttDefs_AttDef, returning Nothing when no AttDefs row has a
        ''' matching AttDefs_Id. Setting it copies the parent's key into this row.
        ''' </summary>
        Public Property AttDefsRow() As AttDefsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("AttDefs_AttDef")), AttDefsRow)
            End Get
            Set(ByVal Value As AttDefsRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("AttDefs_AttDef"))
            End Set
        End Property

        ''' <summary>
        ''' Checks the Hint column for DBNull, so callers can test it before the Hint getter would
        ''' throw.
        ''' </summary>
        Public Function IsHintNull() As Boolean
            Return Me.IsNull(Me.tableAttDef.HintColumn)
        End Function

        ''' <summary>
        ''' Clearing Hint must go through this method, because the Hint setter only accepts a String
        ''' value.
        ''' </summary>
        Public Sub SetHintNull()
            Me(Me.tableAttDef.HintColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data pairing the affected AttDefRow with the DataRowAction that triggered the event.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AttDefRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As AttDefRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As AttDefRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AttDefRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class PartsDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached columns of the Parts table, which, like AttDefs, holds only an auto-numbered key
        ''' and the owning Job_Id.
        ''' </summary>
        Private columnParts_Id As System.Data.DataColumn

        Private columnJob_Id As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Parts")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies table settings without building columns; the DataSet comparisons and the need to
        ''' call InitVars are the same as in the other tables.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        ''' Hidden from designer grids; reports Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property Parts_IdColumn() As System.Data.DataColumn
            Get
                Return Me.columnParts_Id
            End Get
        End Property

        Friend ReadOnly Property Job_IdColumn() As System.Data.DataColumn
            Get
                Return Me.columnJob_Id
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position to PartsRow; valid because NewRowFromBuilder creates
        ''' PartsRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PartsRow
            Get
                Return CType(Me.Rows(index), PartsRow)
            End Get
        End Property

        Public Event PartsRowChanged As PartsRowChangeEventHandler

        Public Event PartsRowChanging As PartsRowChangeEventHandler

        Public Event PartsRowDeleted As PartsRowChangeEventHandler

        Public Event PartsRowDeleting As PartsRowChangeEventHandler

        ''' <summary>
        ''' Adds a detached row created by this table.
        ''' </summary>
        Public Overloads Sub AddPartsRow(ByVal row As PartsRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddPartsRow(ByVal parentJobRowByJob_Parts As JobRow) As PartsRow
            Dim rowPartsRow As PartsRow = CType(Me.NewRow, PartsRow)
            ' Nothing in slot 0 lets Parts_Id auto-number, starting at 0 on an empty table. Slot 1
            ' copies the parent row's value at ordinal 18 into Job_Id.
            rowPartsRow.ItemArray = New Object() {Nothing, parentJobRowByJob_Parts(18)}
            Me.Rows.Add(rowPartsRow)
            Return rowPartsRow
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Rebinds the cached column fields on the typed copy, which MyBase.Clone leaves unset.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As PartsDataTable = CType(MyBase.Clone, PartsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Makes Clone and Copy produce a PartsDataTable rather than a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New PartsDataTable
        End Function

        Friend Sub InitVars()
            Me.columnParts_Id = MyBase.Columns("Parts_Id")
            Me.columnJob_Id = MyBase.Columns("Job_Id")
        End Sub

        ''' <summary>
        ''' Parts_Id is column 0 and Job_Id column 1, and both are hidden from XML. This order is
        ''' what AddPartsRow's ItemArray depends on.
        ''' </summary>
        Private Sub InitClass()
            Me.columnParts_Id = New System.Data.DataColumn("Parts_Id", GetType(System.Int32), Nothing, System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnParts_Id)
            Me.columnJob_Id = New System.Data.DataColumn("Job_Id", GetType(System.Int32), Nothing, System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnJob_Id)
            ' Primary key on Parts_Id. With AutoIncrement, new rows get 0, 1, 2 and so on, and
            ' duplicates are rejected.
            Me.Constraints.Add(New System.Data.UniqueConstraint("Constraint1", New System.Data.DataColumn() {Me.columnParts_Id}, True))
            Me.columnParts_Id.AutoIncrement = True
            Me.columnParts_Id.AllowDBNull = False
            Me.columnParts_Id.Unique = True
        End Sub

        ''' <summary>
        ''' Creates a detached PartsRow; it joins the table only through AddPartsRow or Rows.Add.
        ''' </summary>
        Public Function NewPartsRow() As PartsRow
            Return CType(Me.NewRow, PartsRow)
        End Function

        ''' <summary>
        ''' Returning PartsRow here is what lets the casts in Item, NewPartsRow and
        ''' JobRow.GetPartsRows succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New PartsRow(builder)
        End Function

        ''' <summary>
        ''' Lets GetChildRows return a PartsRow() array for JobRow.GetPartsRows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PartsRow)
        End Function
    End Class

End Class
