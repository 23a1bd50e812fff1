' Typed DataSet classes for drilling, birds-mouth and macro records. Each row property reads or
' writes one cell through a DataColumn that the table caches in a field, and casts the cell with
' CType. A table builds its columns when it is constructed and binds them again by name in
' InitVars after Clone, because cloning creates new column objects. Row notifications from
' DataTable are raised again as typed events. Rows reach their parent OperationsRow through a
' relation looked up by name.
Imports System.ComponentModel

Partial Public Class BVXDataSet
    Inherits DataSet

    Partial Public Class DrillingRow
        Inherits DataRow

        ''' <summary>
        ''' CType on a cell holding DBNull throws InvalidCastException, so reading this or any other
        ''' Double accessor on a row whose cell was never set fails rather than returning 0.
        ''' </summary>
        Public Property CountersinkDiam() As Double
            Get
                Return CType(Me(Me.tableDrilling.CountersinkDiamColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.CountersinkDiamColumn) = Value
            End Set
        End Property

        Public Property Angle() As Double
            Get
                Return CType(Me(Me.tableDrilling.AngleColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.AngleColumn) = Value
            End Set
        End Property

        Public Property Bevel() As Double
            Get
                Return CType(Me(Me.tableDrilling.BevelColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.BevelColumn) = Value
            End Set
        End Property

        Public Property LengthMeas() As Double
            Get
                Return CType(Me(Me.tableDrilling.LengthMeasColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.LengthMeasColumn) = Value
            End Set
        End Property

        Public Property CrossMeas1() As Double
            Get
                Return CType(Me(Me.tableDrilling.CrossMeas1Column), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.CrossMeas1Column) = Value
            End Set
        End Property

        Public Property CrossMeas2() As Double
            Get
                Return CType(Me(Me.tableDrilling.CrossMeas2Column), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.CrossMeas2Column) = Value
            End Set
        End Property

        Public Property HoleDepth() As Double
            Get
                Return CType(Me(Me.tableDrilling.HoleDepthColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.HoleDepthColumn) = Value
            End Set
        End Property

        Public Property CountersinkDepth() As Double
            Get
                Return CType(Me(Me.tableDrilling.CountersinkDepthColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableDrilling.CountersinkDepthColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull cell makes this getter throw InvalidCastException, the same as the numeric
        ''' accessors.
        ''' </summary>
        Public Property SplinterFree() As String
            Get
                Return CType(Me(Me.tableDrilling.SplinterFreeColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableDrilling.SplinterFreeColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns Nothing when no parent row matches this row's key values. The setter
        ''' copies the parent's key into this row's foreign key columns through the
        ''' "Operations_Drilling" relation.
        ''' </summary>
        Public Property OperationsRow() As OperationsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Operations_Drilling")), OperationsRow)
            End Get
            Set(ByVal Value As OperationsRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("Operations_Drilling"))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the row and the action for the typed drilling change events. Both values are fixed
    ''' by the constructor and exposed only through read-only properties.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DrillingRowChangeEvent
        Inherits EventArgs

        Private eventRow As DrillingRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As DrillingRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DrillingRow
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

    ''' <summary>
    ''' Typed table named "BirdsMouth" that holds eight data columns and a hidden Operations_Id key
    ''' linking each row to an operation.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BirdsMouthDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The column fields let the row accessors reach a cell without a name lookup. They must
        ''' point at the columns currently in this table, which InitClass and InitVars ensure.
        ''' </summary>
        Private columnReferenceSide As DataColumn

        Private columnSplinterFree As DataColumn

        Private columnLengthMeas As DataColumn

        Private columnRidgeOrientation As DataColumn

        Private columnDepth As DataColumn

        Private columnPurlinWidth As DataColumn

        Private columnRafterSpikeDrilling As DataColumn

        Private columnRoofSlopeAngle As DataColumn

        Private columnOperations_Id As DataColumn

        ''' <summary>
        ''' Builds the table with its full column schema through InitClass.
        ''' </summary>
        Friend Sub New()
            MyBase.New("BirdsMouth")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies CaseSensitive, Locale and Namespace only when they differ from the source's
        ''' DataSet, so values the table would inherit stay inherited. The source table must belong
        ''' to a DataSet, or the comparisons throw NullReferenceException. No columns are added
        ''' here, so the column fields stay Nothing until InitVars binds them.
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
        ''' Browsable(False) hides this property from designer property grids. The value equals
        ''' Rows.Count, which still counts rows marked Deleted until changes are accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The Friend column accessors exist so BirdsMouthRow can index its cells by DataColumn.
        ''' </summary>
        Friend ReadOnly Property ReferenceSideColumn() As DataColumn
            Get
                Return Me.columnReferenceSide
            End Get
        End Property

        Friend ReadOnly Property SplinterFreeColumn() As DataColumn
            Get
                Return Me.columnSplinterFree
            End Get
        End Property

        Friend ReadOnly Property LengthMeasColumn() As DataColumn
            Get
                Return Me.columnLengthMeas
            End Get
        End Property

        Friend ReadOnly Property RidgeOrientationColumn() As DataColumn
            Get
                Return Me.columnRidgeOrientation
            End Get
        End Property

        Friend ReadOnly Property DepthColumn() As DataColumn
            Get
                Return Me.columnDepth
            End Get
        End Property

        Friend ReadOnly Property PurlinWidthColumn() As DataColumn
            Get
                Return Me.columnPurlinWidth
            End Get
        End Property

        Friend ReadOnly Property RafterSpikeDrillingColumn() As DataColumn
            Get
                Return Me.columnRafterSpikeDrilling
            End Get
        End Property

        Friend ReadOnly Property RoofSlopeAngleColumn() As DataColumn
            Get
                Return Me.columnRoofSlopeAngle
            End Get
        End Property

        Friend ReadOnly Property Operations_IdColumn() As DataColumn
            Get
                Return Me.columnOperations_Id
            End Get
        End Property

        ''' <summary>
        ''' Valid indexes run from 0 to Count - 1; any other index makes the DataRowCollection
        ''' throw.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As BirdsMouthRow
            Get
                Return CType(Me.Rows(index), BirdsMouthRow)
            End Get
        End Property

        ''' <summary>
        ''' The four typed events are raised from the OnRow overrides below, after the base
        ''' DataTable events.
        ''' </summary>
        Public Event BirdsMouthRowChanged As BirdsMouthRowChangeEventHandler

        Public Event BirdsMouthRowChanging As BirdsMouthRowChangeEventHandler

        Public Event BirdsMouthRowDeleted As BirdsMouthRowChangeEventHandler

        Public Event BirdsMouthRowDeleting As BirdsMouthRowChangeEventHandler

        ''' <summary>
        ''' The row must come from this table's NewRow or NewBirdsMouthRow. Adding a row that
        ''' belongs to another table, or one that is already present, makes Rows.Add throw.
        ''' </summary>
        Public Overloads Sub AddBirdsMouthRow(ByVal row As BirdsMouthRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The values go into ItemArray by position, so their order must match the column order
        ''' InitClass creates. The last slot takes the parent's first column value as Operations_Id.
        ''' For example, a parent whose first cell holds 7 gives the new row Operations_Id 7. The
        ''' parent must not be Nothing, because it is indexed directly.
        ''' </summary>
        Public Overloads Function AddBirdsMouthRow(ByVal ReferenceSide As Integer, ByVal SplinterFree As String, ByVal LengthMeas As Double, ByVal RidgeOrientation As String, ByVal Depth As Double, ByVal PurlinWidth As Double, ByVal RafterSpikeDrilling As String, ByVal RoofSlopeAngle As Double, ByVal parentOperationsRowByOperations_BirdsMouth As OperationsRow) As BirdsMouthRow
            Dim rowBirdsMouthRow As BirdsMouthRow = CType(Me.NewRow, BirdsMouthRow)
            rowBirdsMouthRow.ItemArray = New Object() {ReferenceSide, SplinterFree, LengthMeas, RidgeOrientation, Depth, PurlinWidth, RafterSpikeDrilling, RoofSlopeAngle, parentOperationsRowByOperations_BirdsMouth(0)}
            Me.Rows.Add(rowBirdsMouthRow)
            Return rowBirdsMouthRow
        End Function

        ''' <summary>
        ''' Enumeration yields the rows as DataRow objects, so a For Each over this table needs a
        ''' cast to BirdsMouthRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' MyBase.Clone copies the schema into a new instance from CreateInstance, with new
        ''' DataColumn objects. InitVars then binds the cached fields to those copies, so the
        ''' clone's rows do not read the original table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As BirdsMouthDataTable = CType(MyBase.Clone, BirdsMouthDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returning the typed class lets the CType in Clone succeed and lets the clone create
        ''' BirdsMouthRow objects.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New BirdsMouthDataTable
        End Function

        ''' <summary>
        ''' Each name is looked up in Columns. A name that is not present leaves its field Nothing,
        ''' and the row accessor for that column then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnReferenceSide = Me.Columns("ReferenceSide")
            Me.columnSplinterFree = Me.Columns("SplinterFree")
            Me.columnLengthMeas = Me.Columns("LengthMeas")
            Me.columnRidgeOrientation = Me.Columns("RidgeOrientation")
            Me.columnDepth = Me.Columns("Depth")
            Me.columnPurlinWidth = Me.Columns("PurlinWidth")
            Me.columnRafterSpikeDrilling = Me.Columns("RafterSpikeDrilling")
            Me.columnRoofSlopeAngle = Me.Columns("RoofSlopeAngle")
            Me.columnOperations_Id = Me.Columns("Operations_Id")
        End Sub

        ''' <summary>
        ''' The order of Columns.Add fixes the ordinals that AddBirdsMouthRow relies on:
        ''' ReferenceSide is 0 and Operations_Id is 8. Attribute mapping writes the eight data
        ''' columns as XML attributes. Operations_Id uses Hidden mapping, so it is not mapped to an
        ''' XML attribute or element.
        ''' </summary>
        Private Sub InitClass()
            Me.columnReferenceSide = New DataColumn("ReferenceSide", GetType(Integer), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnReferenceSide)
            Me.columnSplinterFree = New DataColumn("SplinterFree", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnSplinterFree)
            Me.columnLengthMeas = New DataColumn("LengthMeas", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnLengthMeas)
            Me.columnRidgeOrientation = New DataColumn("RidgeOrientation", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnRidgeOrientation)
            Me.columnDepth = New DataColumn("Depth", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnDepth)
            Me.columnPurlinWidth = New DataColumn("PurlinWidth", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnPurlinWidth)
            Me.columnRafterSpikeDrilling = New DataColumn("RafterSpikeDrilling", GetType(String), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnRafterSpikeDrilling)
            Me.columnRoofSlopeAngle = New DataColumn("RoofSlopeAngle", GetType(Double), Nothing, System.Data.MappingType.Attribute)
            Me.Columns.Add(Me.columnRoofSlopeAngle)
            Me.columnOperations_Id = New DataColumn("Operations_Id", GetType(Integer), Nothing, System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnOperations_Id)
            ' Every column except Operations_Id rejects DBNull, so a row from NewBirdsMouthRow
            ' needs all eight values set before Rows.Add, or Add throws NoNullAllowedException. An
            ' empty Namespace keeps the attributes unqualified in XML.
            Me.columnReferenceSide.AllowDBNull = False
            Me.columnReferenceSide.Namespace = ""
            Me.columnSplinterFree.AllowDBNull = False
            Me.columnSplinterFree.Namespace = ""
            Me.columnLengthMeas.AllowDBNull = False
            Me.columnLengthMeas.Namespace = ""
            Me.columnRidgeOrientation.AllowDBNull = False
            Me.columnRidgeOrientation.Namespace = ""
            Me.columnDepth.AllowDBNull = False
            Me.columnDepth.Namespace = ""
            Me.columnPurlinWidth.AllowDBNull = False
            Me.columnPurlinWidth.Namespace = ""
            Me.columnRafterSpikeDrilling.AllowDBNull = False
            Me.columnRafterSpikeDrilling.Namespace = ""
            Me.columnRoofSlopeAngle.AllowDBNull = False
            Me.columnRoofSlopeAngle.Namespace = ""
        End Sub

        ''' <summary>
        ''' The returned row is detached: it has the table's schema but stays outside Rows until it
        ''' is added.
        ''' </summary>
        Public Function NewBirdsMouthRow() As BirdsMouthRow
            Return CType(Me.NewRow, BirdsMouthRow)
        End Function

        ''' <summary>
        ''' NewRow calls this hook, which is why every row the table creates is a BirdsMouthRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BirdsMouthRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BirdsMouthRow)
        End Function

        ''' <summary>
        ''' The base call raises the untyped RowChanged event first. BirdsMouthRowChangedEvent is
        ''' the delegate field Visual Basic creates behind the event, so the typed event args are
        ''' built only when a handler is attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.BirdsMouthRowChangedEvent) Is Nothing) Then
                RaiseEvent BirdsMouthRowChanged(Me, New BirdsMouthRowChangeEvent(CType(e.Row, BirdsMouthRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Changing fires before the change is committed, with the row still holding its current
        ''' values.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.BirdsMouthRowChangingEvent) Is Nothing) Then
                RaiseEvent BirdsMouthRowChanging(Me, New BirdsMouthRowChangeEvent(CType(e.Row, BirdsMouthRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The row passed here is already in the Deleted state, so reading its current values
        ''' through the typed properties throws.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.BirdsMouthRowDeletedEvent) Is Nothing) Then
                RaiseEvent BirdsMouthRowDeleted(Me, New BirdsMouthRowChangeEvent(CType(e.Row, BirdsMouthRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Deleting fires before the row is marked Deleted, so its values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.BirdsMouthRowDeletingEvent) Is Nothing) Then
                RaiseEvent BirdsMouthRowDeleting(Me, New BirdsMouthRowChangeEvent(CType(e.Row, BirdsMouthRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts the change at once. Unlike DataRow.Delete, it
        ''' leaves no Deleted row behind for a later update to find.
        ''' </summary>
        Public Sub RemoveBirdsMouthRow(ByVal row As BirdsMouthRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties cast the untyped cells to the schema's types.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BirdsMouthRow
        Inherits DataRow

        ''' <summary>
        ''' Set once at construction so each accessor reaches its column without a cast of Me.Table.
        ''' </summary>
        Private tableBirdsMouth As BirdsMouthDataTable

        ''' <summary>
        ''' Reached only through NewRowFromBuilder when the table creates a row.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableBirdsMouth = CType(Me.Table, BirdsMouthDataTable)
        End Sub

        ''' <summary>
        ''' A row fresh from NewRow holds DBNull here until a value is assigned, so reading this
        ''' property before setting it throws InvalidCastException.
        ''' </summary>
        Public Property ReferenceSide() As Integer
            Get
                Return CType(Me(Me.tableBirdsMouth.ReferenceSideColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableBirdsMouth.ReferenceSideColumn) = Value
            End Set
        End Property

        Public Property SplinterFree() As String
            Get
                Return CType(Me(Me.tableBirdsMouth.SplinterFreeColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableBirdsMouth.SplinterFreeColumn) = Value
            End Set
        End Property

        Public Property LengthMeas() As Double
            Get
                Return CType(Me(Me.tableBirdsMouth.LengthMeasColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableBirdsMouth.LengthMeasColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' RidgeOrientation and the other string columns reject DBNull once the row is added, but a
        ''' detached row can still hold DBNull and make this getter throw.
        ''' </summary>
        Public Property RidgeOrientation() As String
            Get
                Return CType(Me(Me.tableBirdsMouth.RidgeOrientationColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableBirdsMouth.RidgeOrientationColumn) = Value
            End Set
        End Property

        Public Property Depth() As Double
            Get
                Return CType(Me(Me.tableBirdsMouth.DepthColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableBirdsMouth.DepthColumn) = Value
            End Set
        End Property

        Public Property PurlinWidth() As Double
            Get
                Return CType(Me(Me.tableBirdsMouth.PurlinWidthColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableBirdsMouth.PurlinWidthColumn) = Value
            End Set
        End Property

        Public Property RafterSpikeDrilling() As String
            Get
                Return CType(Me(Me.tableBirdsMouth.RafterSpikeDrillingColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.tableBirdsMouth.RafterSpikeDrillingColumn) = Value
            End Set
        End Property

        Public Property RoofSlopeAngle() As Double
            Get
                Return CType(Me(Me.tableBirdsMouth.RoofSlopeAngleColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.tableBirdsMouth.RoofSlopeAngleColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Uses the "Operations_BirdsMouth" relation, so the parent is found by matching
        ''' Operations_Id against the parent's key. The getter returns Nothing when no parent
        ''' matches.
        ''' </summary>
        Public Property OperationsRow() As OperationsRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Operations_BirdsMouth")), OperationsRow)
            End Get
            Set(ByVal Value As OperationsRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("Operations_BirdsMouth"))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Event args for the typed birds-mouth events. They hold the row and the DataRowAction that
    ''' DataTable reported.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BirdsMouthRowChangeEvent
        Inherits EventArgs

        Private eventRow As BirdsMouthRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As BirdsMouthRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BirdsMouthRow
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Partial Public Class BvnMacroDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached columns for the macro table: a comment, an ID, a side, ten numeric parameters P1
        ''' to P10, three integer flags and the hidden parent key.
        ''' </summary>
        Private columnComment As DataColumn

        Private columnID As DataColumn

        Private columnSide As DataColumn

        Private columnP1 As DataColumn

        Private columnP2 As DataColumn

        Private columnP3 As DataColumn

        Private columnP4 As DataColumn

        Private columnP5 As DataColumn

        Private columnP6 As DataColumn

        Private columnP7 As DataColumn

        Private columnP8 As DataColumn

        Private columnP9 As DataColumn

        Private columnP10 As DataColumn

        Private columnPAF As DataColumn

        Private columnPAT As DataColumn

        Private columnPFF As DataColumn

        Private columnOperations_Id As DataColumn

        ''' <summary>
        ''' Creates the table named "BvnMacro" and builds its columns through InitClass.
        ''' </summary>
        Friend Sub New()
            MyBase.New("BvnMacro")
            Me.InitClass()
        End Sub

        ''' <summary>
        ''' Copies table settings only where they differ from the source's DataSet. It adds no
        ''' columns, so the column fields stay Nothing until InitVars runs, and the source must
        ''' belong to a DataSet.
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
        ''' Counts rows marked Deleted as well, because it reads Rows.Count directly.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The Friend column accessors give the typed macro rows direct DataColumn access.
        ''' </summary>
        Friend ReadOnly Property CommentColumn() As DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property

        Friend ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        Friend ReadOnly Property SideColumn() As DataColumn
            Get
                Return Me.columnSide
            End Get
        End Property

        Friend ReadOnly Property P1Column() As DataColumn
            Get
                Return Me.columnP1
            End Get
        End Property

        Friend ReadOnly Property P2Column() As DataColumn
            Get
                Return Me.columnP2
            End Get
        End Property

        Friend ReadOnly Property P3Column() As DataColumn
            Get
                Return Me.columnP3
            End Get
        End Property

        Friend ReadOnly Property P4Column() As DataColumn
            Get
                Return Me.columnP4
            End Get
        End Property

        Friend ReadOnly Property P5Column() As DataColumn
            Get
                Return Me.columnP5
            End Get
        End Property

        Friend ReadOnly Property P6Column() As DataColumn
            Get
                Return Me.columnP6
            End Get
        End Property

        Friend ReadOnly Property P7Column() As DataColumn
            Get
                Return Me.columnP7
            End Get
        End Property

        Friend ReadOnly Property P8Column() As DataColumn
            Get
                Return Me.columnP8
            End Get
        End Property

        Friend ReadOnly Property P9Column() As DataColumn
            Get
                Return Me.columnP9
            End Get
        End Property

        Friend ReadOnly Property P10Column() As DataColumn
            Get
                Return Me.columnP10
            End Get
        End Property

        Friend ReadOnly Property PAFColumn() As DataColumn
            Get
                Return Me.columnPAF
            End Get
        End Property

        Friend ReadOnly Property PATColumn() As DataColumn
            Get
                Return Me.columnPAT
            End Get
        End Property

        Friend ReadOnly Property PFFColumn() As DataColumn
            Get
                Return Me.columnPFF
            End Get
        End Property

        Friend ReadOnly Property Operations_IdColumn() As DataColumn
            Get
                Return Me.columnOperations_Id
            End Get
        End Property

        ''' <summary>
        ''' Casts the stored row to BvnMacroRow. An index outside 0 to Count - 1 throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As BvnMacroRow
            Get
                Return CType(Me.Rows(index), BvnMacroRow)
            End Get
        End Property

        ''' <summary>
        ''' The typed macro row events, with the same shape as the birds-mouth events.
        ''' </summary>
        Public Event BvnMacroRowChanged As BvnMacroRowChangeEventHandler

        Public Event BvnMacroRowChanging As BvnMacroRowChangeEventHandler

        Public Event BvnMacroRowDeleted As BvnMacroRowChangeEventHandler

        Public Event BvnMacroRowDeleting As BvnMacroRowChangeEventHandler

        ''' <summary>
        ''' The row must come from this table and not be in it yet, or Rows.Add throws.
        ''' </summary>
        Public Overloads Sub AddBvnMacroRow(ByVal row As BvnMacroRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The seventeen values fill ItemArray by position, so their order must match the table's
        ''' column order: Comment, ID, Side, P1 to P10, PAF, PAT, PFF, then Operations_Id. The
        ''' parent's first column supplies the key. For example, a parent whose first cell holds 3
        ''' gives Operations_Id 3. A Nothing parent throws at the index.
        ''' </summary>
        Public Overloads Function AddBvnMacroRow(ByVal Comment As String, ByVal ID As Integer, ByVal Side As Integer, ByVal P1 As Double, ByVal P2 As Double, ByVal P3 As Double, ByVal P4 As Double, ByVal P5 As Double, ByVal P6 As Double, ByVal P7 As Double, ByVal P8 As Double, ByVal P9 As Double, ByVal P10 As Double, ByVal PAF As Integer, ByVal PAT As Integer, ByVal PFF As Integer, ByVal parentOperationsRowByOperations_BvnMacro As OperationsRow) As BvnMacroRow
            Dim rowBvnMacroRow As BvnMacroRow = CType(Me.NewRow, BvnMacroRow)
            rowBvnMacroRow.ItemArray = New Object() {Comment, ID, Side, P1, P2, P3, P4, P5, P6, P7, P8, P9, P10, PAF, PAT, PFF, parentOperationsRowByOperations_BvnMacro(0)}
            Me.Rows.Add(rowBvnMacroRow)
            Return rowBvnMacroRow
        End Function

        ''' <summary>
        ''' Yields untyped DataRow objects in Rows order, so callers must cast each one to
        ''' BvnMacroRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Without InitVars, the clone's cached fields would still point at the source table's
        ''' columns, because MyBase.Clone copies the schema into new column objects.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As BvnMacroDataTable = CType(MyBase.Clone, BvnMacroDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Keeps clones typed, which the CType in Clone requires.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New BvnMacroDataTable
        End Function

        ''' <summary>
        ''' Binds all seventeen fields by column name. Any name missing from Columns leaves its
        ''' field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnComment = Me.Columns("Comment")
            Me.columnID = Me.Columns("ID")
            Me.columnSide = Me.Columns("Side")
            Me.columnP1 = Me.Columns("P1")
            Me.columnP2 = Me.Columns("P2")
            Me.columnP3 = Me.Columns("P3")
            Me.columnP4 = Me.Columns("P4")
            Me.columnP5 = Me.Columns("P5")
            Me.columnP6 = Me.Columns("P6")
            Me.columnP7 = Me.Columns("P7")
            Me.columnP8 = Me.Columns("P8")
            Me.columnP9 = Me.Columns("P9")
            Me.columnP10 = Me.Columns("P10")
            Me.columnPAF = Me.Columns("PAF")
            Me.columnPAT = Me.Columns("PAT")
            Me.columnPFF = Me.Columns("PFF")
            Me.columnOperations_Id = Me.Columns("Operations_Id")
        End Sub

    End Class

End Class
