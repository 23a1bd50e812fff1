Option Strict Off
Option Explicit On

Partial Public Class BVXDataSet
    Inherits DataSet

    Partial Public Class PartsDataTable
        Inherits DataTable

        '<summary>This method raises the <see cref="PartsRowChanged"> event</see>.
        'Overrides the corresponding method of the base class.
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so generic RowChanged subscribers are notified before the
            ' typed PartsRowChanged subscribers.
            MyBase.OnRowChanged(e)
            ' The hidden event backing field is Nothing when no handler is attached, so no
            ' argument object is allocated in that case. The cast assumes every row in this table
            ' is a PartsRow.
            If Not (PartsRowChangedEvent Is Nothing) Then
                RaiseEvent PartsRowChanged(Me, New PartsRowChangeEvent(CType(e.Row, PartsRow), e.Action))
            End If
        End Sub

        '<summary>This method raises the <see cref="PartsRowChanging"> event</see>.
        'Overrides the corresponding method of the base class.
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Runs during a pending change. If a RowChanging handler throws, the exception
            ' propagates out of the edit and the change is not applied.
            MyBase.OnRowChanging(e)
            If Not (PartsRowChangingEvent Is Nothing) Then
                RaiseEvent PartsRowChanging(Me, New PartsRowChangeEvent(CType(e.Row, PartsRow), e.Action))
            End If
        End Sub

        '<summary>This method raises the <see cref="PartsRowDeleted"> event</see>.
        'Overrides the corresponding method of the base class.
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Runs after the row has been marked deleted, so the row passed on still exists but is
            ' in the Deleted state.
            MyBase.OnRowDeleted(e)
            If Not (PartsRowDeletedEvent Is Nothing) Then
                RaiseEvent PartsRowDeleted(Me, New PartsRowChangeEvent(CType(e.Row, PartsRow), e.Action))
            End If
        End Sub

        '<summary>This method raises the <see cref="PartsRowDeleting"> event</see>.
        'Overrides the corresponding method of the base class.
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Runs before deletion; an exception thrown by a handler here stops the delete.
            MyBase.OnRowDeleting(e)
            If Not (PartsRowDeletingEvent Is Nothing) Then
                RaiseEvent PartsRowDeleting(Me, New PartsRowChangeEvent(CType(e.Row, PartsRow), e.Action))
            End If
        End Sub

        '<summary>This method removes the specified <see cref="PartsRow"> object.</see></summary>
        Public Sub RemovePartsRow(ByVal row As PartsRow)
            ' DataRowCollection.Remove acts like Delete followed by AcceptChanges, so the row
            ' becomes Detached and no pending deletion is left for a later update.
            Me.Rows.Remove(row)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PartsRow
        Inherits DataRow

        ''' <summary>
        ''' Cached once in the constructor; it holds the same object as Me.Table, already cast to
        ''' the typed table.
        ''' </summary>
        Private tableParts As PartsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder attaches the row to the table creating it. This cast throws
            ' InvalidCastException if that table is not a PartsDataTable.
            Me.tableParts = CType(Me.Table, PartsDataTable)
        End Sub

        '<summary>Gets or sets the parent row.</summary>
        Public Property JobRow() As JobRow
            Get
                ' Looks up the "Job_Parts" relation by name on every call and returns Nothing when
                ' the row has no matching parent row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Job_Parts")), JobRow)
            End Get
            Set(ByVal Value As JobRow)
                ' SetParentRow copies the parent's key values into this row's foreign-key columns
                ' for that relation, so it both links the row and changes its data.
                Me.SetParentRow(Value, Me.Table.ParentRelations("Job_Parts"))
            End Set
        End Property

        '<summary>Gets child rows of type PartRow.</summary>
        Public Function GetPartRows() As PartRow()
            ' GetChildRows returns rows matching this row's key in the "Parts_Part" child table.
            ' The array cast succeeds only if the child table allocates its row arrays with the
            ' PartRow type.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Parts_Part")), PartRow())
        End Function
    End Class

    '<summary>Row event argument class</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PartsRowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Both fields are set once by the constructor and exposed read-only, so the argument
        ''' object cannot change while handlers see it.
        ''' </summary>
        Private eventRow As PartsRow
        Private eventAction As DataRowAction

        '<summary>Properties</summary>
        Public Sub New(ByVal row As PartsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        '<summary>Gets the row for which an event was raised.</summary>
        Public ReadOnly Property Row() As PartsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        '<summary>Gets the action that raised the row changed event.</summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '<summary>Represents strongly named DataTable class.</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PartDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' One cached column reference per column, in the order InitClass creates them. The PartRow
        ''' properties read cells through these fields instead of looking up columns by name.
        ''' </summary>
        Private columnPartId As DataColumn
        Private columnWidth As DataColumn
        Private columnHeight As DataColumn
        Private columnLength As DataColumn
        Private columnDimension As DataColumn
        Private columnReqQuantity As DataColumn
        Private columnActualQuantity As DataColumn
        Private columnName As DataColumn
        Private columnJobName As DataColumn
        Private columnTime As DataColumn
        Private columnReqLength As DataColumn
        Private columnProblem As DataColumn
        Private columnStackedParts As DataColumn
        Private columnBoardNumber As DataColumn
        Private columnIdxinStab As DataColumn
        Private columnElroTix As DataColumn
        Private columnUser_Attribut_1 As DataColumn
        Private columnUser_Attribut_2 As DataColumn
        Private columnUser_Attribut_3 As DataColumn
        Private columnUser_Attribut_4 As DataColumn
        Private columnUser_Attribut_5 As DataColumn
        Private columnPart_Id As DataColumn
        Private columnParts_Id As DataColumn

        ''' <summary>
        ''' Builds a fresh table named "Part" with all its columns, keys and constraints.
        ''' </summary>
        Friend Sub New()
            MyBase.New("Part")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies the table-level settings of an existing table but creates no columns. The column
        ''' fields stay Nothing until InitVars runs against columns added elsewhere. Throws
        ''' NullReferenceException if the source table has no DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' CaseSensitive, Locale and Namespace are copied only when the source overrides its
            ' DataSet's value, so an inherited setting keeps following the DataSet.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then _
            Me.CaseSensitive = table.CaseSensitive
            ' Locales are compared by their culture names via ToString rather than by reference.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then _
            Me.Locale = table.Locale
            If table.Namespace <> table.DataSet.Namespace Then _
            Me.Namespace = table.Namespace

            ' Prefix, MinimumCapacity and DisplayExpression are copied unconditionally, because
            ' they have no DataSet-level value to inherit.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        '<summary>Return the count of PartRows</summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows in the Deleted state that are not yet
                ' accepted. It is hidden from designer property grids.
                Return Me.Rows.Count
            End Get
        End Property

        '<summary>Gets the column that holds the PartId values.</summary>
        Friend ReadOnly Property PartIdColumn() As DataColumn
            Get
                ' These Friend accessors exist for PartRow, which reaches each cell through the
                ' table's cached column objects.
                Return Me.columnPartId
            End Get
        End Property

        '<summary>Gets the column that holds the Width values.</summary>
        Friend ReadOnly Property WidthColumn() As DataColumn
            Get
                Return Me.columnWidth
            End Get
        End Property

        '<summary>Gets the column that holds the Height values.</summary>
        Friend ReadOnly Property HeightColumn() As DataColumn
            Get
                Return Me.columnHeight
            End Get
        End Property

        '<summary>Gets the column that holds the Length values.</summary>
        Friend ReadOnly Property LengthColumn() As DataColumn
            Get
                Return Me.columnLength
            End Get
        End Property

        '<summary>Gets the column that holds the Dimension values.</summary>
        Friend ReadOnly Property DimensionColumn() As DataColumn
            Get
                Return Me.columnDimension
            End Get
        End Property

        '<summary>Gets the column that holds the ReqQuantity values.</summary>
        Friend ReadOnly Property ReqQuantityColumn() As DataColumn
            Get
                Return Me.columnReqQuantity
            End Get
        End Property

        '<summary>Gets the column that holds the ActualQuantity values.</summary>
        Friend ReadOnly Property ActualQuantityColumn() As DataColumn
            Get
                Return Me.columnActualQuantity
            End Get
        End Property

        '<summary>Gets the column that holds the Name values.</summary>
        Friend ReadOnly Property NameColumn() As DataColumn
            Get
                Return Me.columnName
            End Get
        End Property

        '<summary>Gets the column that holds the JobName values.</summary>
        Friend ReadOnly Property JobNameColumn() As DataColumn
            Get
                Return Me.columnJobName
            End Get
        End Property

        '<summary>Gets the column that holds the Time values.</summary>
        Friend ReadOnly Property TimeColumn() As DataColumn
            Get
                Return Me.columnTime
            End Get
        End Property

        '<summary>Gets the column that holds the ReqLength values.</summary>
        Friend ReadOnly Property ReqLengthColumn() As DataColumn
            Get
                Return Me.columnReqLength
            End Get
        End Property

        '<summary>Gets the column that holds the Problem values.</summary>
        Friend ReadOnly Property ProblemColumn() As DataColumn
            Get
                Return Me.columnProblem
            End Get
        End Property

        '<summary>Gets the column that holds the StackedParts values.</summary>
        Friend ReadOnly Property StackedPartsColumn() As DataColumn
            Get
                Return Me.columnStackedParts
            End Get
        End Property

        '<summary>Gets the column that holds the BoardNumber values.</summary>
        Friend ReadOnly Property BoardNumberColumn() As DataColumn
            Get
                Return Me.columnBoardNumber
            End Get
        End Property

        '<summary>Gets the column that holds the IdxinStab values.</summary>
        Friend ReadOnly Property IdxinStabColumn() As DataColumn
            Get
                Return Me.columnIdxinStab
            End Get
        End Property

        '<summary>Gets the column that holds the ElroTix values.</summary>
        Friend ReadOnly Property ElroTixColumn() As DataColumn
            Get
                Return Me.columnElroTix
            End Get
        End Property

        '<summary>Gets the column that holds the User_Attribut_1 values.</summary>
        Friend ReadOnly Property User_Attribut_1Column() As DataColumn
            Get
                Return Me.columnUser_Attribut_1
            End Get
        End Property

        '<summary>Gets the column that holds the User_Attribut_2 values.</summary>
        Friend ReadOnly Property User_Attribut_2Column() As DataColumn
            Get
                Return Me.columnUser_Attribut_2
            End Get
        End Property

        '<summary>Gets the column that holds the User_Attribut_3 values.</summary>
        Friend ReadOnly Property User_Attribut_3Column() As DataColumn
            Get
                Return Me.columnUser_Attribut_3
            End Get
        End Property

        '<summary>Gets the column that holds the User_Attribut_4 values.</summary>
        Friend ReadOnly Property User_Attribut_4Column() As DataColumn
            Get
                Return Me.columnUser_Attribut_4
            End Get
        End Property

        '<summary>Gets the column that holds the User_Attribut_5 values.</summary>
        Friend ReadOnly Property User_Attribut_5Column() As DataColumn
            Get
                Return Me.columnUser_Attribut_5
            End Get
        End Property

        '<summary>Gets the column that holds the Part_Id values.</summary>
        Friend ReadOnly Property Part_IdColumn() As DataColumn
            Get
                Return Me.columnPart_Id
            End Get
        End Property

        '<summary>Gets the column that holds the Parts_Id values.</summary>
        Friend ReadOnly Property Parts_IdColumn() As DataColumn
            Get
                Return Me.columnParts_Id
            End Get
        End Property

        '<summary>Gets the row at the specified index.</summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PartRow
            Get
                ' Positional access into Rows. An index outside 0 to Count - 1 throws
                ' IndexOutOfRangeException.
                Return CType(Me.Rows(index), PartRow)
            End Get
        End Property

        '<summary>Occurs when a DataRow of type <see cref="PartRow"></see> has been changed.</summary>
        Public Event PartRowChanged As PartRowChangeEventHandler

        '<summary>Occurs when a DataRow of type <see cref="PartRow"> is being changed. This event can be canceled.</see></summary>
        Public Event PartRowChanging As PartRowChangeEventHandler

        '<summary>Occurs when a DataRow of type <see cref="PartRow"></see> has been deleted.</summary>
        Public Event PartRowDeleted As PartRowChangeEventHandler

        '<summary>Occurs when a DataRow of type <see cref="PartRow"> is being deleted. This event can be canceled.</see></summary>
        Public Event PartRowDeleting As PartRowChangeEventHandler

        '<summary>This method adds a new <see cref="PartRow">PartRow </see> object to this DataTable.</summary>
        Public Sub AddPartRow(ByVal row As PartRow)
            ' The row must be detached and created by this table, normally through NewPartRow.
            ' Adding a row that belongs to another table throws ArgumentException.
            Me.Rows.Add(row)
        End Sub

        '<summary>This method adds a new <see cref="PartRow">PartRow </see>object to this DataTable. It lets the user set
        'all the user-settable values.</summary>
        Public Function AddPartRow(ByVal PartId As Integer, ByVal Width As Double, ByVal Height As Double, ByVal Length As Double, ByVal Dimension As String, ByVal ReqQuantity As Integer, ByVal ActualQuantity As Integer, ByVal Name As String, ByVal JobName As String, ByVal Time As Integer, ByVal ReqLength As Double, ByVal Problem As Integer, ByVal StackedParts As Integer, ByVal BoardNumber As Integer, ByVal IdxinStab As Integer, ByVal ElroTix As String, ByVal User_Attribut_1 As String, ByVal User_Attribut_2 As String, ByVal User_Attribut_3 As String, ByVal User_Attribut_4 As String, ByVal User_Attribut_5 As String, ByVal parentPartsRowByParts_Part As PartsRow) As PartRow
            ' NewRow goes through NewRowFromBuilder, so the result is a PartRow. It is detached
            ' and starts with column defaults.
            Dim rowPartRow As PartRow = CType(Me.NewRow, PartRow)
            ' The values map by ordinal to the 23 columns in InitClass order. Index 21, Part_Id,
            ' gets Nothing, so the auto-increment value stays. Index 22, Parts_Id, gets the
            ' parent's first column value. A Nothing parent throws NullReferenceException here.
            rowPartRow.ItemArray = New Object() {PartId, Width, Height, Length, Dimension, ReqQuantity, ActualQuantity, Name, JobName, Time, ReqLength, Problem, StackedParts, BoardNumber, IdxinStab, ElroTix, User_Attribut_1, User_Attribut_2, User_Attribut_3, User_Attribut_4, User_Attribut_5, Nothing, parentPartsRowByParts_Part(0)}
            ' Adding checks the constraints, so a Nothing value in a non-null column such as Name
            ' or Dimension makes the add fail after the row was built.
            Me.Rows.Add(rowPartRow)
            Return rowPartRow
        End Function

        ''' <summary>
        ''' Enumerates the rows as plain objects, so For Each over the table yields DataRow items
        ''' that callers cast to PartRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        '<summary>Override method Clone to keep a pointer to the DataColumn objects.</summary>
        Public Overrides Function Clone() As DataTable
            ' The base Clone copies the schema into a table obtained from CreateInstance. Its
            ' column fields are not reliable until InitVars re-reads them.
            Dim cln As PartDataTable = CType(MyBase.Clone, PartDataTable)
            ' Without this step, the typed accessors on the clone's rows could use column objects
            ' that are not in the clone's Columns collection.
            cln.InitVars()
            Return cln
        End Function

        '<summary>Create a new instance of the DataTable class.</summary>
        Protected Overrides Function CreateInstance() As DataTable
            ' Called by the base class whenever it needs an empty table of the same type, for
            ' example during Clone, so clones stay PartDataTable instances.
            Return New PartDataTable
        End Function

        '<summary>Set a pointer to the each data column.</summary>
        Friend Sub InitVars()
            ' Lookups are by column name. A column missing from Columns leaves its field Nothing,
            ' and the matching PartRow property then fails.
            Me.columnPartId = Me.Columns("PartId")
            Me.columnWidth = Me.Columns("Width")
            Me.columnHeight = Me.Columns("Height")
            Me.columnLength = Me.Columns("Length")
            Me.columnDimension = Me.Columns("Dimension")
            Me.columnReqQuantity = Me.Columns("ReqQuantity")
            Me.columnActualQuantity = Me.Columns("ActualQuantity")
            Me.columnName = Me.Columns("Name")
            Me.columnJobName = Me.Columns("JobName")
            Me.columnTime = Me.Columns("Time")
            Me.columnReqLength = Me.Columns("ReqLength")
            Me.columnProblem = Me.Columns("Problem")
            Me.columnStackedParts = Me.Columns("StackedParts")
            Me.columnBoardNumber = Me.Columns("BoardNumber")
            Me.columnIdxinStab = Me.Columns("IdxinStab")
            Me.columnElroTix = Me.Columns("ElroTix")
            Me.columnUser_Attribut_1 = Me.Columns("User_Attribut_1")
            Me.columnUser_Attribut_2 = Me.Columns("User_Attribut_2")
            Me.columnUser_Attribut_3 = Me.Columns("User_Attribut_3")
            Me.columnUser_Attribut_4 = Me.Columns("User_Attribut_4")
            Me.columnUser_Attribut_5 = Me.Columns("User_Attribut_5")
            Me.columnPart_Id = Me.Columns("Part_Id")
            Me.columnParts_Id = Me.Columns("Parts_Id")
        End Sub

        '<summary>Initialize class columns.</summary>
        Private Sub InitClass()
            ' Column order here fixes the ordinals that AddPartRow's ItemArray relies on. Adding,
            ' removing or reordering a column requires changing that array too.
            Me.columnPartId = New DataColumn("PartId", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnPartId)
            Me.columnWidth = New DataColumn("Width", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnWidth)
            Me.columnHeight = New DataColumn("Height", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnHeight)
            Me.columnLength = New DataColumn("Length", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnLength)
            Me.columnDimension = New DataColumn("Dimension", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnDimension)
            Me.columnReqQuantity = New DataColumn("ReqQuantity", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnReqQuantity)
            Me.columnActualQuantity = New DataColumn("ActualQuantity", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnActualQuantity)
            Me.columnName = New DataColumn("Name", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnName)
            Me.columnJobName = New DataColumn("JobName", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnJobName)
            Me.columnTime = New DataColumn("Time", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnTime)
            Me.columnReqLength = New DataColumn("ReqLength", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnReqLength)
            Me.columnProblem = New DataColumn("Problem", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnProblem)
            Me.columnStackedParts = New DataColumn("StackedParts", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnStackedParts)
            Me.columnBoardNumber = New DataColumn("BoardNumber", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnBoardNumber)
            Me.columnIdxinStab = New DataColumn("IdxinStab", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnIdxinStab)
            Me.columnElroTix = New DataColumn("ElroTix", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnElroTix)
            Me.columnUser_Attribut_1 = New DataColumn("User_Attribut_1", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnUser_Attribut_1)
            Me.columnUser_Attribut_2 = New DataColumn("User_Attribut_2", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnUser_Attribut_2)
            Me.columnUser_Attribut_3 = New DataColumn("User_Attribut_3", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnUser_Attribut_3)
            Me.columnUser_Attribut_4 = New DataColumn("User_Attribut_4", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnUser_Attribut_4)
            Me.columnUser_Attribut_5 = New DataColumn("User_Attribut_5", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnUser_Attribut_5)
            ' Part_Id and Parts_Id use MappingType.Hidden, so XML read and write operations leave
            ' them out of the visible data. The other columns are written as XML attributes.
            Me.columnPart_Id = New DataColumn("Part_Id", GetType(Integer), Nothing, System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnPart_Id)
            Me.columnParts_Id = New DataColumn("Parts_Id", GetType(Integer), Nothing, System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnParts_Id)
            ' The final True marks this constraint as the primary key, so Part_Id becomes the
            ' table's key and duplicates throw ConstraintException.
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnPart_Id}, True))
            ' Non-null columns are PartId, Width, Height, Dimension, ReqQuantity, ActualQuantity
            ' and Name. Their PartRow getters do not wrap DBNull errors.
            Me.columnPartId.AllowDBNull = False
            Me.columnPartId.Namespace = ""
            Me.columnWidth.AllowDBNull = False
            Me.columnWidth.Namespace = ""
            Me.columnHeight.AllowDBNull = False
            Me.columnHeight.Namespace = ""
            ' Length, unlike Width and Height, allows DBNull, so its getter converts a null cell
            ' into StrongTypingException.
            Me.columnLength.Namespace = ""
            Me.columnDimension.AllowDBNull = False
            Me.columnDimension.Namespace = ""
            Me.columnReqQuantity.AllowDBNull = False
            Me.columnReqQuantity.Namespace = ""
            Me.columnActualQuantity.AllowDBNull = False
            Me.columnActualQuantity.Namespace = ""
            Me.columnName.AllowDBNull = False
            Me.columnName.Namespace = ""
            Me.columnJobName.Namespace = ""
            Me.columnTime.Namespace = ""
            Me.columnReqLength.Namespace = ""
            Me.columnProblem.Namespace = ""
            Me.columnStackedParts.Namespace = ""
            Me.columnBoardNumber.Namespace = ""
            Me.columnIdxinStab.Namespace = ""
            Me.columnElroTix.Namespace = ""
            Me.columnUser_Attribut_1.Namespace = ""
            Me.columnUser_Attribut_2.Namespace = ""
            Me.columnUser_Attribut_3.Namespace = ""
            Me.columnUser_Attribut_4.Namespace = ""
            Me.columnUser_Attribut_5.Namespace = ""
            ' The default seed 0 and step 1 apply, so rows added without a Part_Id get 0, 1, 2 and
            ' so on in insertion order.
            Me.columnPart_Id.AutoIncrement = True
            Me.columnPart_Id.AllowDBNull = False
            Me.columnPart_Id.Unique = True
        End Sub

        '<summary>Create a new PartRow.</summary>
        Public Function NewPartRow() As PartRow
            ' Returns a detached row. It only joins the table once passed to AddPartRow.
            Return CType(Me.NewRow, PartRow)
        End Function

        '<summary>Create a new row from an existing row.</summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The base table creates every row through this method, which is what makes NewRow and
            ' loaded rows PartRow instances.
            Return New PartRow(builder)
        End Function

        '<summary>Get the Type for this DataRow.</summary>
        Protected Overrides Function GetRowType() As System.Type
            ' The base table uses this type when it allocates arrays of rows, such as the
            ' child-row arrays that GetPartRows casts to PartRow().
            Return GetType(PartRow)
        End Function

        '<summary>This method raises the <see cref="PartRowChanged">PartRowChanged </see> event.</summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Same ordering as the other handlers: generic subscribers first, then typed
            ' PartRowChanged handlers if any are attached.
            MyBase.OnRowChanged(e)
            If Not (Me.PartRowChangedEvent Is Nothing) Then
                RaiseEvent PartRowChanged(Me, New PartRowChangeEvent(CType(e.Row, PartRow), e.Action))
            End If
        End Sub

        '<summary>This method raises the <see cref="PartRowChanging">PartRowChanging</see> event.</summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' An exception from a handler here aborts the pending change to the PartRow.
            MyBase.OnRowChanging(e)
            If Not (Me.PartRowChangingEvent Is Nothing) Then
                RaiseEvent PartRowChanging(Me, New PartRowChangeEvent(CType(e.Row, PartRow), e.Action))
            End If
        End Sub

        '<summary>This method raises the <see cref="PartRowDeleted">PartRowDeleted</see> event.</summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' The row is already in the Deleted state when typed handlers see it.
            MyBase.OnRowDeleted(e)
            If Not (Me.PartRowDeletedEvent Is Nothing) Then
                RaiseEvent PartRowDeleted(Me, New PartRowChangeEvent(CType(e.Row, PartRow), e.Action))
            End If
        End Sub

        '<summary>This method raises the <see cref="PartRowDeleting">PartRowDeleting</see> event.</summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Typed handlers run before the deletion takes effect and can stop it by throwing.
            MyBase.OnRowDeleting(e)
            If Not (Me.PartRowDeletingEvent Is Nothing) Then
                RaiseEvent PartRowDeleting(Me, New PartRowChangeEvent(CType(e.Row, PartRow), e.Action))
            End If
        End Sub

        '<summary>This method removes the specified <see cref="PartRow">PartRow </see> object.</summary>
        Public Sub RemovePartRow(ByVal row As PartRow)
            ' Removes the row at once and leaves it Detached. No Deleted state is kept for a later
            ' update.
            Me.Rows.Remove(row)
        End Sub
    End Class

    '<summary>Represents strongly named DataRow class.</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class PartRow
        Inherits DataRow

        Private tablePart As PartDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Cast once so each property can reach the Friend column accessors without recasting
            ' Me.Table.
            Me.tablePart = CType(Me.Table, PartDataTable)
        End Sub

        '<summary>Get or Set value for column PartId</summary>
        Public Property PartId() As Integer
            Get
                ' PartId disallows DBNull, so there is no wrapping. On a fresh NewPartRow row
                ' whose PartId is unset, the raw InvalidCastException from the conversion escapes.
                Return CType(Me(Me.tablePart.PartIdColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.PartIdColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column Width</summary>
        Public Property Width() As Double
            Get
                Return CType(Me(Me.tablePart.WidthColumn), Double)
            End Get
            Set(ByVal Value As Double)
                ' Each setter writes through the DataRow indexer. On an attached row, that raises
                ' the changing and changed events above and enforces column types and constraints.
                Me(Me.tablePart.WidthColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column Height</summary>
        Public Property Height() As Double
            Get
                Return CType(Me(Me.tablePart.HeightColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tablePart.HeightColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column Length</summary>
        Public Property Length() As Double
            Get
                Try
                    ' The conversion of DBNull to Double throws InvalidCastException, which is
                    ' caught below and rethrown.
                    Return CType(Me(Me.tablePart.LengthColumn), Double)
                Catch e As InvalidCastException
                    ' The original exception becomes the inner exception, so callers get a
                    ' StrongTypingException that still carries the conversion failure.
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tablePart.LengthColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column Dimension</summary>
        Public Property Dimension() As String
            Get
                ' Dimension disallows DBNull, so this plain conversion only fails on a row whose
                ' Dimension was never set.
                Return CType(Me(Me.tablePart.DimensionColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.DimensionColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column ReqQuantity</summary>
        Public Property ReqQuantity() As Integer
            Get
                Return CType(Me(Me.tablePart.ReqQuantityColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.ReqQuantityColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column ActualQuantity</summary>
        Public Property ActualQuantity() As Integer
            Get
                Return CType(Me(Me.tablePart.ActualQuantityColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.ActualQuantityColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column Name</summary>
        Public Property Name() As String
            Get
                ' Name is a non-null column, so the getter has no DBNull wrapping, the same as
                ' Dimension.
                Return CType(Me(Me.tablePart.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.NameColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column JobName</summary>
        Public Property JobName() As String
            Get
                Try
                    ' JobName allows DBNull. Under Option Strict Off, converting DBNull to String
                    ' throws InvalidCastException rather than returning Nothing, hence the
                    ' wrapping.
                    Return CType(Me(Me.tablePart.JobNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.JobNameColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column Time</summary>
        Public Property Time() As Integer
            Get
                Try
                    ' Time, Problem, StackedParts, BoardNumber and IdxinStab are nullable Integer
                    ' columns handled the same way: a DBNull cell yields StrongTypingException
                    ' instead of zero.
                    Return CType(Me(Me.tablePart.TimeColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.TimeColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column ReqLength</summary>
        Public Property ReqLength() As Double
            Get
                Try
                    Return CType(Me(Me.tablePart.ReqLengthColumn), Double)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Double)
                Me(Me.tablePart.ReqLengthColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column Problem</summary>
        Public Property Problem() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePart.ProblemColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.ProblemColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column StackedParts</summary>
        Public Property StackedParts() As Integer
            Get
                Try
                    ' A null StackedParts cell is reported as StrongTypingException, so callers
                    ' cannot tell an unset value from a stored 0 without catching it.
                    Return CType(Me(Me.tablePart.StackedPartsColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.StackedPartsColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column BoardNumber</summary>
        Public Property BoardNumber() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePart.BoardNumberColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.BoardNumberColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column IdxinStab</summary>
        Public Property IdxinStab() As Integer
            Get
                Try
                    Return CType(Me(Me.tablePart.IdxinStabColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tablePart.IdxinStabColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column ElroTix</summary>
        Public Property ElroTix() As String
            Get
                Try
                    ' ElroTix and the five User_Attribut columns are nullable strings and share
                    ' this DBNull-to-StrongTypingException pattern.
                    Return CType(Me(Me.tablePart.ElroTixColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.ElroTixColumn) = Value
            End Set
        End Property

        '<summary>Get or Set value for column User_Attribut_1</summary>
        Public Property User_Attribut_1() As String
            Get
                Try
                    ' A null cell throws StrongTypingException, while an empty string set through
                    ' the setter is returned unchanged.
                    Return CType(Me(Me.tablePart.User_Attribut_1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.User_Attribut_1Column) = Value
            End Set
        End Property

        '<summary>Get or Set value for column User_Attribut_2</summary>
        Public Property User_Attribut_2() As String
            Get
                Try
                    Return CType(Me(Me.tablePart.User_Attribut_2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.User_Attribut_2Column) = Value
            End Set
        End Property

        '<summary>Get or Set value for column User_Attribut_3</summary>
        Public Property User_Attribut_3() As String
            Get
                Try
                    Return CType(Me(Me.tablePart.User_Attribut_3Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.User_Attribut_3Column) = Value
            End Set
        End Property

        '<summary>Get or Set value for column User_Attribut_4</summary>
        Public Property User_Attribut_4() As String
            Get
                Try
                    Return CType(Me(Me.tablePart.User_Attribut_4Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tablePart.User_Attribut_4Column) = Value
            End Set
        End Property

        '<summary>Get or Set value for column User_Attribut_5</summary>
        Public Property User_Attribut_5() As String
            Get
                Try
                    Return CType(Me(Me.tablePart.User_Attribut_5Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                ' Assigning Nothing from VB stores the value as given, and the indexer's handling
                ' decides whether the cell becomes null. Reading it back may then throw
                ' StrongTypingException.
                Me(Me.tablePart.User_Attribut_5Column) = Value
            End Set
        End Property
    End Class

End Class
