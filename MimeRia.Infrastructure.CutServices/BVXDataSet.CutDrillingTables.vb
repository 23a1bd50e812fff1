' Defines strongly typed ADO.NET tables and rows for three kinds of machining operation records:
' saw cuts, hip/ridge cuts and drillings. Each one hangs off an Operations row through a named
' parent relation. A table builds its columns in InitClass when it is constructed and caches them
' in private fields. InitVars rebinds those fields by column name after Clone, and the typed row
' classes read and write every value through the cached columns with a cast. NewRow reaches
' NewRowFromBuilder, so rows created or loaded by a table are instances of its typed row class.
' Each typed row keeps a reference to its owning table. The table overrides the DataTable
' row-event hooks: it runs the base hook first, then re-raises a typed event carrying the typed
' row and its DataRowAction, but only when a handler is attached.
Partial Public Class BVXDataSet
    Inherits DataSet

#Region "SawCut DataTable"

    Partial Public Class SawCutDataTable
        Inherits DataTable
        Implements IEnumerable


        ''' <summary>
        ''' Calls the base hook first, so ordinary RowDeleting handlers run before the typed one.
        ''' The typed event arguments are only allocated when the VB-generated backing delegate for
        ''' SawCutRowDeleting has a subscriber. The cast requires the deleting row to be a
        ''' SawCutRow.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Not (Me.SawCutRowDeletingEvent Is Nothing) Then
                RaiseEvent SawCutRowDeleting(Me, New SawCutRowChangeEvent(CType(e.Row, SawCutRow), e.Action))
            End If
        End Sub


        ''' <summary>
        ''' Rows.Remove acts like Delete followed by AcceptChanges for this row. The deleting and
        ''' deleted hooks still fire, but the row leaves the table entirely instead of staying in
        ''' Deleted state for later change tracking.
        ''' </summary>
        Public Sub RemoveSawCutRow(ByVal row As SawCutRow)
            Me.Rows.Remove(row)
        End Sub

    End Class


    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SawCutRow
        Inherits DataRow

        ''' <summary>
        ''' Cached owning table, so each property can reach its column objects without casting
        ''' Me.Table on every access.
        ''' </summary>
        Private tableSawCut As SawCutDataTable


        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so Me.Table is set here. The
            ' cast throws InvalidCastException if the owning table is not a SawCutDataTable.
            Me.tableSawCut = CType(Me.Table, SawCutDataTable)
        End Sub


        ''' <summary>
        ''' The getter casts the stored object to Integer, so a DBNull in this column makes CType
        ''' throw InvalidCastException. The setter goes through the DataRow indexer, which raises
        ''' the change events and converts the value to the column type.
        ''' </summary>
        Public Property ReferenceSide() As Integer
            Get
                Return CType(Me(Me.tableSawCut.ReferenceSideColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableSawCut.ReferenceSideColumn) = value
            End Set
        End Property

        Public Property Orientation() As String
            Get
                Return CType(Me(Me.tableSawCut.OrientationColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableSawCut.OrientationColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Values are stored boxed and unboxed with CType. Reading a column that holds DBNull
        ''' throws rather than returning 0.
        ''' </summary>
        Public Property Angle() As Double
            Get
                Return CType(Me(Me.tableSawCut.AngleColumn), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableSawCut.AngleColumn) = value
            End Set
        End Property

        Public Property Bevel() As Double
            Get
                Return CType(Me(Me.tableSawCut.BevelColumn), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableSawCut.BevelColumn) = value
            End Set
        End Property

        Public Property LengthMeas() As Double
            Get
                Return CType(Me(Me.tableSawCut.LengthMeasColumn), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableSawCut.LengthMeasColumn) = value
            End Set
        End Property

        Public Property CrossMeas1() As Double
            Get
                Return CType(Me(Me.tableSawCut.CrossMeas1Column), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableSawCut.CrossMeas1Column) = value
            End Set
        End Property

        Public Property CrossMeas2() As Double
            Get
                Return CType(Me(Me.tableSawCut.CrossMeas2Column), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableSawCut.CrossMeas2Column) = value
            End Set
        End Property

        ''' <summary>
        ''' The relation is looked up by its name "Operations_SawCut" on every access. GetParentRow
        ''' returns Nothing when no Operations row matches the child's key. The setter copies the
        ''' parent's key values into this row's foreign key column(s), and passing Nothing clears
        ''' the link.
        ''' </summary>
        Public Property OperationsRow() As OperationsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Operations_SawCut")), OperationsRow)
            End Get
            Set(ByVal value As OperationsRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("Operations_SawCut"))
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Carries the row and the action from the underlying DataRowChangeEventArgs. Both are fixed at
    ''' construction and exposed read-only.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class SawCutRowChangeEvent
        Inherits EventArgs

        Private eventRow As SawCutRow
        Private eventAction As DataRowAction


        Public Sub New(ByVal row As SawCutRow, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub


        Public ReadOnly Property Row() As SawCutRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

#Region "HipRidgeCut DataTable"

    ''' <summary>
    ''' Schema and typed access for hip/ridge cut records. It has five non-null data columns plus a
    ''' hidden Operations_Id column that links each row to its Operations parent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class HipRidgeCutDataTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Column references filled by InitClass on construction and refreshed by InitVars. Row
        ''' properties and AddHipRidgeCutRow depend on them matching the columns actually in
        ''' Columns.
        ''' </summary>
        Private columnReferenceSide As DataColumn
        Private columnAngle1 As DataColumn
        Private columnAngle2 As DataColumn
        Private columnHipHeight As DataColumn
        Private columnCrossMeas As DataColumn
        Private columnOperations_Id As DataColumn


        ''' <summary>
        ''' Names the table "HipRidgeCut" and builds the full column schema, so a table made this
        ''' way is ready for rows at once.
        ''' </summary>
        Friend Sub New()
            MyBase.New("HipRidgeCut")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from another table but neither columns nor rows, and it does
        ''' not call InitClass, so the column fields stay Nothing until InitVars runs.
        ''' CaseSensitive, Locale and Namespace are only copied when they differ from the source's
        ''' DataSet; otherwise they keep their defaults. A source table with no DataSet throws
        ''' NullReferenceException on table.DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name strings, so two CultureInfo objects for
            ' the same culture count as equal and nothing is copied.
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
        ''' Browsable(False) keeps Count out of designer property grids. It only reports Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Friend accessors used by HipRidgeCutRow to read and write its values. They return the
        ''' cached fields, which are Nothing if neither InitClass nor InitVars has run.
        ''' </summary>
        Friend ReadOnly Property ReferenceSideColumn() As DataColumn
            Get
                Return Me.columnReferenceSide
            End Get
        End Property

        Friend ReadOnly Property Angle1Column() As DataColumn
            Get
                Return Me.columnAngle1
            End Get
        End Property

        Friend ReadOnly Property Angle2Column() As DataColumn
            Get
                Return Me.columnAngle2
            End Get
        End Property

        Friend ReadOnly Property HipHeightColumn() As DataColumn
            Get
                Return Me.columnHipHeight
            End Get
        End Property

        Friend ReadOnly Property CrossMeasColumn() As DataColumn
            Get
                Return Me.columnCrossMeas
            End Get
        End Property

        Friend ReadOnly Property Operations_IdColumn() As DataColumn
            Get
                Return Me.columnOperations_Id
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count-1 throws IndexOutOfRangeException from Rows. The cast
        ''' assumes every stored row is a HipRidgeCutRow, which NewRowFromBuilder ensures.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As HipRidgeCutRow
            Get
                Return CType(Me.Rows(index), HipRidgeCutRow)
            End Get
        End Property

        ''' <summary>
        ''' The four typed events are raised only from the OnRow* overrides below, after the
        ''' matching base DataTable event.
        ''' </summary>
        Public Event HipRidgeCutRowChanged As HipRidgeCutRowChangeEventHandler

        Public Event HipRidgeCutRowChanging As HipRidgeCutRowChangeEventHandler

        Public Event HipRidgeCutRowDeleted As HipRidgeCutRowChangeEventHandler

        Public Event HipRidgeCutRowDeleting As HipRidgeCutRowChangeEventHandler


        ''' <summary>
        ''' The row must be detached and created by this table (for example by NewHipRidgeCutRow).
        ''' Adding a row that already belongs to a table throws ArgumentException, and
        ''' null-disallowed columns left at DBNull throw NoNullAllowedException.
        ''' </summary>
        Public Sub AddHipRidgeCutRow(ByVal row As HipRidgeCutRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The ItemArray order must match the column order in InitClass: ReferenceSide, Angle1,
        ''' Angle2, HipHeight, CrossMeas, Operations_Id. The foreign key is taken as the parent's
        ''' first column value. For example, AddHipRidgeCutRow(1, 45.0, 30.0, 120.0, 50.0, op) with
        ''' op(0) = 7 yields a row whose Operations_Id is 7. A Nothing parent throws
        ''' NullReferenceException before anything is added.
        ''' </summary>
        Public Function AddHipRidgeCutRow(ByVal ReferenceSide As Integer, ByVal Angle1 As Double, ByVal Angle2 As Double, ByVal HipHeight As Double, ByVal CrossMeas As Double, ByVal parentOperationsRowByOperations_HipRidgeCut As OperationsRow) As HipRidgeCutRow
            Dim rowHipRidgeCutRow As HipRidgeCutRow = CType(Me.NewRow, HipRidgeCutRow)
            rowHipRidgeCutRow.ItemArray = New Object() {ReferenceSide, Angle1, Angle2, HipHeight, CrossMeas, parentOperationsRowByOperations_HipRidgeCut(0)}
            Me.Rows.Add(rowHipRidgeCutRow)
            Return rowHipRidgeCutRow
        End Function

        ''' <summary>
        ''' Enumerates Rows directly, so items come out as DataRow and need a cast to
        ''' HipRidgeCutRow. Changing Rows during the loop invalidates the enumerator.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function


        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance and then copies this table's
        ''' schema into it. The clone's cached column fields are therefore rebound by name through
        ''' InitVars; without this step its row properties could use column objects that are not the
        ''' clone's own.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As HipRidgeCutDataTable = CType(MyBase.Clone, HipRidgeCutDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets the base Clone and Copy produce a HipRidgeCutDataTable instead of a plain
        ''' DataTable, which keeps the typed row factory and the typed events.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New HipRidgeCutDataTable
        End Function

        ''' <summary>
        ''' Each lookup is by exact column name. A name missing from Columns leaves that field
        ''' Nothing, and the matching row property then fails when used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferenceSide = Me.Columns("ReferenceSide")
            Me.columnAngle1 = Me.Columns("Angle1")
            Me.columnAngle2 = Me.Columns("Angle2")
            Me.columnHipHeight = Me.Columns("HipHeight")
            Me.columnCrossMeas = Me.Columns("CrossMeas")
            Me.columnOperations_Id = Me.Columns("Operations_Id")
        End Sub

        ''' <summary>
        ''' The order of the Columns.Add calls fixes the ItemArray order relied on by
        ''' AddHipRidgeCutRow. MappingType.Attribute writes the five data columns as XML attributes,
        ''' and MappingType.Hidden keeps Operations_Id out of XML output while it still holds the
        ''' parent key.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferenceSide = New DataColumn("ReferenceSide", GetType(Integer), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnReferenceSide)
            Me.columnAngle1 = New DataColumn("Angle1", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnAngle1)
            Me.columnAngle2 = New DataColumn("Angle2", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnAngle2)
            Me.columnHipHeight = New DataColumn("HipHeight", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnHipHeight)
            Me.columnCrossMeas = New DataColumn("CrossMeas", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnCrossMeas)
            Me.columnOperations_Id = New DataColumn("Operations_Id", GetType(Integer), Nothing, MappingType.Hidden)
            Me.Columns.Add(Me.columnOperations_Id)
            ' AllowDBNull = False is set on the five data columns but not on Operations_Id, so a
            ' row can exist without a parent link. Because these columns have no DefaultValue they
            ' start as DBNull, and all five must be assigned before Rows.Add or it throws
            ' NoNullAllowedException.
            Me.columnReferenceSide.AllowDBNull = False
            Me.columnReferenceSide.Namespace = ""
            Me.columnAngle1.AllowDBNull = False
            Me.columnAngle1.Namespace = ""
            Me.columnAngle2.AllowDBNull = False
            Me.columnAngle2.Namespace = ""
            Me.columnHipHeight.AllowDBNull = False
            Me.columnHipHeight.Namespace = ""
            Me.columnCrossMeas.AllowDBNull = False
            Me.columnCrossMeas.Namespace = ""
        End Sub

        ''' <summary>
        ''' Returns a detached row that has this table's schema but is not yet in Rows. It only
        ''' becomes part of the table through AddHipRidgeCutRow(row) or Rows.Add.
        ''' </summary>
        Public Function NewHipRidgeCutRow() As HipRidgeCutRow
            Return CType(Me.NewRow, HipRidgeCutRow)
        End Function

        ''' <summary>
        ''' Called by NewRow and when rows are loaded or imported, so every row this table creates
        ''' is a HipRidgeCutRow that caches this table.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New HipRidgeCutRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(HipRidgeCutRow)
        End Function

        ''' <summary>
        ''' The base hook runs first, so untyped RowChanged handlers see the change before typed
        ''' ones. The check on the VB-generated HipRidgeCutRowChangedEvent field skips building
        ''' event arguments when nobody has subscribed.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If Not (Me.HipRidgeCutRowChangedEvent Is Nothing) Then
                RaiseEvent HipRidgeCutRowChanged(Me, New HipRidgeCutRowChangeEvent(CType(e.Row, HipRidgeCutRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before a proposed change is committed. Following the base DataTable behaviour, an
        ''' exception thrown by a handler propagates out of the call that changed the row.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If Not (Me.HipRidgeCutRowChangingEvent Is Nothing) Then
                RaiseEvent HipRidgeCutRowChanging(Me, New HipRidgeCutRowChangeEvent(CType(e.Row, HipRidgeCutRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' By now the row is in Deleted state. Handlers that read its current values through the
        ''' typed properties get DeletedRowInaccessibleException, so they should use e.Row.RowState
        ''' or the Original version instead.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If Not (Me.HipRidgeCutRowDeletedEvent Is Nothing) Then
                RaiseEvent HipRidgeCutRowDeleted(Me, New HipRidgeCutRowChangeEvent(CType(e.Row, HipRidgeCutRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before the delete takes effect, while the row's current values can still be read
        ''' through the typed properties.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Not (Me.HipRidgeCutRowDeletingEvent Is Nothing) Then
                RaiseEvent HipRidgeCutRowDeleting(Me, New HipRidgeCutRowChangeEvent(CType(e.Row, HipRidgeCutRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Removes the row outright rather than marking it Deleted, so DataSet.GetChanges will not
        ''' report it as a deletion.
        ''' </summary>
        Public Sub RemoveHipRidgeCutRow(ByVal row As HipRidgeCutRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    ''' <summary>
    ''' Typed view over one HipRidgeCut row. Each property reads and writes one column of the owning
    ''' table, with casts that fail on DBNull.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class HipRidgeCutRow
        Inherits DataRow

        Private tableHipRidgeCut As HipRidgeCutDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws InvalidCastException if the builder's table is not a
            ' HipRidgeCutDataTable.
            Me.tableHipRidgeCut = CType(Me.Table, HipRidgeCutDataTable)
        End Sub


        ''' <summary>
        ''' AllowDBNull = False on this column means a committed row holds a value here. A detached
        ''' row that was never assigned one still makes this getter throw InvalidCastException.
        ''' </summary>
        Public Property ReferenceSide() As Integer
            Get
                Return CType(Me(Me.tableHipRidgeCut.ReferenceSideColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableHipRidgeCut.ReferenceSideColumn) = value
            End Set
        End Property

        Public Property Angle1() As Double
            Get
                Return CType(Me(Me.tableHipRidgeCut.Angle1Column), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableHipRidgeCut.Angle1Column) = value
            End Set
        End Property

        Public Property Angle2() As Double
            Get
                Return CType(Me(Me.tableHipRidgeCut.Angle2Column), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableHipRidgeCut.Angle2Column) = value
            End Set
        End Property

        Public Property HipHeight() As Double
            Get
                Return CType(Me(Me.tableHipRidgeCut.HipHeightColumn), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableHipRidgeCut.HipHeightColumn) = value
            End Set
        End Property

        Public Property CrossMeas() As Double
            Get
                Return CType(Me(Me.tableHipRidgeCut.CrossMeasColumn), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableHipRidgeCut.CrossMeasColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Resolved by relation name on every call. If the relation "Operations_HipRidgeCut" is not
        ''' registered on the table, the lookup yields Nothing and the parent access fails.
        ''' </summary>
        Public Property OperationsRow() As OperationsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Operations_HipRidgeCut")), OperationsRow)
            End Get
            Set(ByVal value As OperationsRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("Operations_HipRidgeCut"))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Immutable pair of the affected HipRidgeCutRow and the DataRowAction passed by the underlying
    ''' DataTable event.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class HipRidgeCutRowChangeEvent
        Inherits EventArgs

        Private eventRow As HipRidgeCutRow
        Private eventAction As DataRowAction


        Public Sub New(ByVal row As HipRidgeCutRow, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As HipRidgeCutRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

#Region "Drilling DataTable"

    ''' <summary>
    ''' Schema and typed access for drilling records. It has eleven non-null data columns, one of
    ''' them the string column SplinterFree, plus a hidden Operations_Id parent key.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DrillingDataTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Cached column references, set in InitClass and rebound by InitVars after Clone.
        ''' DrillingRow and AddDrillingRow read and write through them.
        ''' </summary>
        Private columnReferenceSide As DataColumn
        Private columnDrillDiam As DataColumn
        Private columnCountersinkDiam As DataColumn
        Private columnAngle As DataColumn
        Private columnBevel As DataColumn
        Private columnLengthMeas As DataColumn
        Private columnCrossMeas1 As DataColumn
        Private columnCrossMeas2 As DataColumn
        Private columnHoleDepth As DataColumn
        Private columnCountersinkDepth As DataColumn
        Private columnSplinterFree As DataColumn
        Private columnOperations_Id As DataColumn


        Friend Sub New()
            MyBase.New("Drilling")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings. Columns and column fields are left empty until
        ''' InitVars runs, and the source table must belong to a DataSet or table.DataSet throws.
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


        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property ReferenceSideColumn() As DataColumn
            Get
                Return Me.columnReferenceSide
            End Get
        End Property

        Friend ReadOnly Property DrillDiamColumn() As DataColumn
            Get
                Return Me.columnDrillDiam
            End Get
        End Property

        Friend ReadOnly Property CountersinkDiamColumn() As DataColumn
            Get
                Return Me.columnCountersinkDiam
            End Get
        End Property

        Friend ReadOnly Property AngleColumn() As DataColumn
            Get
                Return Me.columnAngle
            End Get
        End Property

        Friend ReadOnly Property BevelColumn() As DataColumn
            Get
                Return Me.columnBevel
            End Get
        End Property

        Friend ReadOnly Property LengthMeasColumn() As DataColumn
            Get
                Return Me.columnLengthMeas
            End Get
        End Property

        Friend ReadOnly Property CrossMeas1Column() As DataColumn
            Get
                Return Me.columnCrossMeas1
            End Get
        End Property

        Friend ReadOnly Property CrossMeas2Column() As DataColumn
            Get
                Return Me.columnCrossMeas2
            End Get
        End Property

        Friend ReadOnly Property HoleDepthColumn() As DataColumn
            Get
                Return Me.columnHoleDepth
            End Get
        End Property

        Friend ReadOnly Property CountersinkDepthColumn() As DataColumn
            Get
                Return Me.columnCountersinkDepth
            End Get
        End Property

        Friend ReadOnly Property SplinterFreeColumn() As DataColumn
            Get
                Return Me.columnSplinterFree
            End Get
        End Property

        Friend ReadOnly Property Operations_IdColumn() As DataColumn
            Get
                Return Me.columnOperations_Id
            End Get
        End Property

        ''' <summary>
        ''' The cast assumes every stored row is a DrillingRow. An index outside 0 to Count-1 throws
        ''' from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As DrillingRow
            Get
                Return CType(Me.Rows(index), DrillingRow)
            End Get
        End Property

        Public Event DrillingRowChanged As DrillingRowChangeEventHandler

        Public Event DrillingRowChanging As DrillingRowChangeEventHandler

        Public Event DrillingRowDeleted As DrillingRowChangeEventHandler

        Public Event DrillingRowDeleting As DrillingRowChangeEventHandler


        Public Sub AddDrillingRow(ByVal row As DrillingRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The ItemArray must follow InitClass column order: ReferenceSide, DrillDiam,
        ''' CountersinkDiam, Angle, Bevel, LengthMeas, CrossMeas1, CrossMeas2, HoleDepth,
        ''' CountersinkDepth, SplinterFree, Operations_Id. With parent(0) = 3, for example, the new
        ''' row gets Operations_Id 3. A Nothing SplinterFree becomes DBNull and Rows.Add throws
        ''' NoNullAllowedException.
        ''' </summary>
        Public Function AddDrillingRow(ByVal ReferenceSide As Integer, ByVal DrillDiam As Double, ByVal CountersinkDiam As Double, ByVal Angle As Double, ByVal Bevel As Double, ByVal LengthMeas As Double, ByVal CrossMeas1 As Double, ByVal CrossMeas2 As Double, ByVal HoleDepth As Double, ByVal CountersinkDepth As Double, ByVal SplinterFree As String, ByVal parentOperationsRowByOperations_Drilling As OperationsRow) As DrillingRow
            Dim rowDrillingRow As DrillingRow = CType(Me.NewRow, DrillingRow)
            rowDrillingRow.ItemArray = New Object() {ReferenceSide, DrillDiam, CountersinkDiam, Angle, Bevel, LengthMeas, CrossMeas1, CrossMeas2, HoleDepth, CountersinkDepth, SplinterFree, parentOperationsRowByOperations_Drilling(0)}
            Me.Rows.Add(rowDrillingRow)
            Return rowDrillingRow
        End Function

        ''' <summary>
        ''' Returns Rows' own enumerator, so items are DataRow objects that need a cast to
        ''' DrillingRow.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function


        ''' <summary>
        ''' Rebinds the cached column fields by name after the base Clone copies the schema into the
        ''' CreateInstance result, so typed properties on the clone's rows use the clone's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As DrillingDataTable = CType(MyBase.Clone, DrillingDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New DrillingDataTable
        End Function

        ''' <summary>
        ''' A column name missing from Columns leaves its field Nothing, and the property that reads
        ''' that field then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferenceSide = Me.Columns("ReferenceSide")
            Me.columnDrillDiam = Me.Columns("DrillDiam")
            Me.columnCountersinkDiam = Me.Columns("CountersinkDiam")
            Me.columnAngle = Me.Columns("Angle")
            Me.columnBevel = Me.Columns("Bevel")
            Me.columnLengthMeas = Me.Columns("LengthMeas")
            Me.columnCrossMeas1 = Me.Columns("CrossMeas1")
            Me.columnCrossMeas2 = Me.Columns("CrossMeas2")
            Me.columnHoleDepth = Me.Columns("HoleDepth")
            Me.columnCountersinkDepth = Me.Columns("CountersinkDepth")
            Me.columnSplinterFree = Me.Columns("SplinterFree")
            Me.columnOperations_Id = Me.Columns("Operations_Id")
        End Sub

        ''' <summary>
        ''' The Columns.Add order defines the ItemArray layout used by AddDrillingRow. All eleven
        ''' data columns are mapped as XML attributes, and Operations_Id is hidden from XML output.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferenceSide = New DataColumn("ReferenceSide", GetType(Integer), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnReferenceSide)
            Me.columnDrillDiam = New DataColumn("DrillDiam", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnDrillDiam)
            Me.columnCountersinkDiam = New DataColumn("CountersinkDiam", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnCountersinkDiam)
            Me.columnAngle = New DataColumn("Angle", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnAngle)
            Me.columnBevel = New DataColumn("Bevel", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnBevel)
            Me.columnLengthMeas = New DataColumn("LengthMeas", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnLengthMeas)
            Me.columnCrossMeas1 = New DataColumn("CrossMeas1", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnCrossMeas1)
            Me.columnCrossMeas2 = New DataColumn("CrossMeas2", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnCrossMeas2)
            Me.columnHoleDepth = New DataColumn("HoleDepth", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnHoleDepth)
            Me.columnCountersinkDepth = New DataColumn("CountersinkDepth", GetType(Double), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnCountersinkDepth)
            Me.columnSplinterFree = New DataColumn("SplinterFree", GetType(String), Nothing, MappingType.Attribute)
            Me.Columns.Add(Me.columnSplinterFree)
            Me.columnOperations_Id = New DataColumn("Operations_Id", GetType(Integer), Nothing, MappingType.Hidden)
            Me.Columns.Add(Me.columnOperations_Id)
            ' Every column except Operations_Id is made non-nullable, so a drilling row needs all
            ' eleven values, including SplinterFree, before it can be added.
            Me.columnReferenceSide.AllowDBNull = False
            Me.columnReferenceSide.Namespace = ""
            Me.columnDrillDiam.AllowDBNull = False
            Me.columnDrillDiam.Namespace = ""
            Me.columnCountersinkDiam.AllowDBNull = False
            Me.columnCountersinkDiam.Namespace = ""
            Me.columnAngle.AllowDBNull = False
            Me.columnAngle.Namespace = ""
            Me.columnBevel.AllowDBNull = False
            Me.columnBevel.Namespace = ""
            Me.columnLengthMeas.AllowDBNull = False
            Me.columnLengthMeas.Namespace = ""
            Me.columnCrossMeas1.AllowDBNull = False
            Me.columnCrossMeas1.Namespace = ""
            Me.columnCrossMeas2.AllowDBNull = False
            Me.columnCrossMeas2.Namespace = ""
            Me.columnHoleDepth.AllowDBNull = False
            Me.columnHoleDepth.Namespace = ""
            Me.columnCountersinkDepth.AllowDBNull = False
            Me.columnCountersinkDepth.Namespace = ""
            Me.columnSplinterFree.AllowDBNull = False
            Me.columnSplinterFree.Namespace = ""
        End Sub

        ''' <summary>
        ''' Returns a detached DrillingRow whose columns are all DBNull. Each non-null column must
        ''' be set before adding it.
        ''' </summary>
        Public Function NewDrillingRow() As DrillingRow
            Return CType(Me.NewRow, DrillingRow)
        End Function

        ''' <summary>
        ''' Ensures NewRow and row loading produce DrillingRow instances, which the indexer, the
        ''' events and the enumerator casts rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DrillingRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DrillingRow)
        End Function

        ''' <summary>
        ''' Runs the base hook first, then raises the typed event only when a handler is attached,
        ''' wrapping the row and action in DrillingRowChangeEvent.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If Not (Me.DrillingRowChangedEvent Is Nothing) Then
                RaiseEvent DrillingRowChanged(Me, New DrillingRowChangeEvent(CType(e.Row, DrillingRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before the change is committed. Following the base DataTable behaviour, an
        ''' exception from a handler propagates to the code that changed the row.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If Not (Me.DrillingRowChangingEvent Is Nothing) Then
                RaiseEvent DrillingRowChanging(Me, New DrillingRowChangeEvent(CType(e.Row, DrillingRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The row is already in Deleted state here, so reading its current values through
        ''' DrillingRow properties throws DeletedRowInaccessibleException.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If Not (Me.DrillingRowDeletedEvent Is Nothing) Then
                RaiseEvent DrillingRowDeleted(Me, New DrillingRowChangeEvent(CType(e.Row, DrillingRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before the delete, while the row's current values are still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Not (Me.DrillingRowDeletingEvent Is Nothing) Then
                RaiseEvent DrillingRowDeleting(Me, New DrillingRowChangeEvent(CType(e.Row, DrillingRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Removing acts as Delete plus AcceptChanges for this row, so no pending deletion remains
        ''' for change tracking.
        ''' </summary>
        Public Sub RemoveDrillingRow(ByVal row As DrillingRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class DrillingRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table cached at construction. The typed properties reach their columns through
        ''' it.
        ''' </summary>
        Private tableDrilling As DrillingDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Fails with InvalidCastException if the row is built for a table that is not a
            ' DrillingDataTable.
            Me.tableDrilling = CType(Me.Table, DrillingDataTable)
        End Sub


        ''' <summary>
        ''' Casting a DBNull value to Integer throws InvalidCastException, which can happen on a
        ''' detached row that was never assigned a value.
        ''' </summary>
        Public Property ReferenceSide() As Integer
            Get
                Return CType(Me(Me.tableDrilling.ReferenceSideColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDrilling.ReferenceSideColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes go through the DataRow indexer, so setting the value raises
        ''' DrillingRowChanging and DrillingRowChanged when handlers are attached.
        ''' </summary>
        Public Property DrillDiam() As Double
            Get
                Return CType(Me(Me.tableDrilling.DrillDiamColumn), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.tableDrilling.DrillDiamColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class
