Option Strict Off
Option Explicit On

Partial Public Class BVXDataSet
    Inherits DataSet

#Region "Operation, contour and board tables"
    ''' <summary>
    ''' Base of the tables below. Each column is given as "Name:type" (i, d or s); a table with
    ''' children gets its own hidden, auto-numbered key in column 0, and every table ends with the
    ''' hidden key of its parent, as the relations in InitClass expect.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public MustInherit Class BVXTableBase
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Name of the column that holds the parent row's key. AddValues copies the parent row's
        ''' value of the same-named column into it. Both constructors set it, so each instance knows
        ''' it whether it is built fresh or through a schema copy.
        ''' </summary>
        Private _parentKey As String

        ''' <summary>
        ''' Builds the whole schema in one pass: the optional own key first, then the spec columns
        ''' in the given order, then the parent key last. For Contour this gives Contour_Id at 0,
        ''' ReferenceSide through SplinterFree at 1 to 8 and Operations_Id at 9. AddValues and the
        ''' copy constructor both rely on this order, so new columns belong in the spec list, not
        ''' around it.
        ''' </summary>
        Protected Sub New(ByVal name As String, ByVal ownKey As String, ByVal parentKey As String, ByVal ParamArray columns() As String)
            MyBase.New(name)
            ' Nothing means the table gets no own key. Column 0 is then the first spec column or,
            ' for a table without specs, the parent key itself.
            If ownKey IsNot Nothing Then
                Dim key As DataColumn = Me.Columns.Add(ownKey, GetType(Integer))
                key.ColumnMapping = MappingType.Hidden
                ' With the default seed of 0 and step of 1, the first row of a fresh table gets
                ' key 0, the next 1, and so on. NewRow fills in this key, so AddValues never
                ' writes it. Unique makes a duplicate key, such as one set by hand, fail with a
                ' ConstraintException.
                key.AutoIncrement = True
                key.AllowDBNull = False
                key.Unique = True
            End If
            For Each spec As String In columns
                ' A spec without a colon leaves parts with one element, and parts(1) throws
                ' IndexOutOfRangeException. Anything after a second colon is ignored.
                Dim parts() As String = spec.Split(":"c)
                ' Only the exact, case-sensitive letters "i" and "d" pick Integer and Double. "s"
                ' and every other suffix, including "I" or "D", fall through to String. For
                ' example, "Quantity:i" gives an Integer column and "Source:s" a String one.
                Dim col As DataColumn = Me.Columns.Add(parts(0), If(parts(1) = "i", GetType(Integer), If(parts(1) = "d", GetType(Double), GetType(String))))
                ' Attribute mapping writes each value as an XML attribute of the row's element,
                ' and the empty namespace leaves those attributes unqualified. Because AllowDBNull
                ' is False, Rows.Add rejects a row that leaves any spec column unset.
                col.ColumnMapping = MappingType.Attribute
                col.Namespace = ""
                col.AllowDBNull = False
            Next
            ' Unlike the spec columns, this column keeps the default AllowDBNull, so a row can
            ' hold no parent value at all.
            Me.Columns.Add(parentKey, GetType(Integer)).ColumnMapping = MappingType.Hidden
            _parentKey = parentKey
        End Sub

        ''' <summary>
        ''' As the designer's copy constructors: no columns; the schema merge that follows adds them.
        ''' </summary>
        Protected Sub New(ByVal table As DataTable)
            ' Copies only table-level settings from the source. The table has no columns when this
            ' returns; the schema merge supplies them.
            MyBase.New(table.TableName)
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
            ' Relies on the parent key being the source's last column, as the other constructor
            ' places it. For a Board source the last column is Boards_Id, so that becomes
            ' _parentKey. A source with no columns gives index -1, and the lookup throws.
            _parentKey = table.Columns(table.Columns.Count - 1).ColumnName
        End Sub

        ''' <summary>
        ''' Kept out of designer property grids. Rows.Count includes rows marked deleted until their
        ''' changes are accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Each accessor looks its column up by name at call time and returns Nothing when this
        ''' table has no such column. In this file Part_Id exists only on Operations, where it is
        ''' the parent key.
        ''' </summary>
        Friend ReadOnly Property Part_IdColumn() As DataColumn
            Get
                Return Me.Columns("Part_Id")
            End Get
        End Property

        ''' <summary>
        ''' Operations_Id is the own key of Operations and the parent key of Contour and of every
        ''' table hung under Operations, such as Housing or TextOutput.
        ''' </summary>
        Friend ReadOnly Property Operations_IdColumn() As DataColumn
            Get
                Return Me.Columns("Operations_Id")
            End Get
        End Property

        ''' <summary>
        ''' Contour_Id is the own key of Contour and the parent key of the point, line, arc and
        ''' parameter tables.
        ''' </summary>
        Friend ReadOnly Property Contour_IdColumn() As DataColumn
            Get
                Return Me.Columns("Contour_Id")
            End Get
        End Property

        ''' <summary>
        ''' Job_Id exists only on Boards, as its parent key.
        ''' </summary>
        Friend ReadOnly Property Job_IdColumn() As DataColumn
            Get
                Return Me.Columns("Job_Id")
            End Get
        End Property

        ''' <summary>
        ''' Boards_Id is the own key of Boards and the parent key of Board. On a Board table, this
        ''' accessor and Board_IdColumn therefore return different columns.
        ''' </summary>
        Friend ReadOnly Property Boards_IdColumn() As DataColumn
            Get
                Return Me.Columns("Boards_Id")
            End Get
        End Property

        Friend ReadOnly Property Board_IdColumn() As DataColumn
            Get
                Return Me.Columns("Board_Id")
            End Get
        End Property

        ''' <summary>
        ''' Columns are read by name, so nothing needs rebinding after a clone or a merge.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds a row of the values, in column order after any own key, under the parent row.
        ''' </summary>
        Protected Function AddValues(ByVal parent As DataRow, ByVal ParamArray values() As Object) As DataRow
            ' NewRow builds the row through the subclass's NewRowFromBuilder, so tables that
            ' override it yield their typed row. The row already holds the next auto-numbered key.
            Dim row As DataRow = Me.NewRow()
            ' Skips column 0 only when it is an auto-numbered own key. For Board the first value
            ' lands in Index at column 1; for Housing, which has no own key, it lands in Width at
            ' column 0.
            Dim first As Integer = If(Me.Columns(0).AutoIncrement, 1, 0)
            ' Values are matched to columns by position alone, so the argument order must follow
            ' the spec order in the constructor. Extra values run into the parent key column,
            ' which the next step overwrites, or past the last column, where the index throws.
            For i As Integer = 0 To values.Length - 1
                row(first + i) = values(i)
            Next
            ' Reads the parent's column that has the same name as this table's parent key, which
            ' is the parent's own key: for a Contour row, the parent Operations row's
            ' Operations_Id. A parent of Nothing throws NullReferenceException. A parent row whose
            ' table lacks that column throws ArgumentException.
            row(_parentKey) = parent(_parentKey)
            ' Too few values leave some spec columns at DBNull. Rows.Add then throws
            ' NoNullAllowedException, and the row stays out of the table.
            Me.Rows.Add(row)
            Return row
        End Function

        ''' <summary>
        ''' For Each over a table therefore yields its rows: typed rows for tables that override
        ''' NewRowFromBuilder, plain DataRow objects otherwise.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Passing True lets Activator reach the Friend parameterless constructor. Tables that the
        ''' DataTable base creates through this method are then of the same subclass rather than a
        ''' plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return CType(Activator.CreateInstance(Me.GetType(), True), DataTable)
        End Function
    End Class

    ''' <summary>
    ''' Base of the typed row events: the row and what was done to it.
    ''' </summary>
    Public Class BVXRowChangeEventBase
        Inherits EventArgs
        Private eventRow As DataRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Stores the row and action exactly as given, without checks, so Nothing is accepted for
        ''' the row.
        ''' </summary>
        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DataRow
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
    ''' Operations has no spec columns: only the auto-numbered Operations_Id at column 0 and Part_Id
    ''' at column 1.
    ''' </summary>
    Public Class OperationsDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("Operations", "Operations_Id", "Part_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        ''' <summary>
        ''' Passes no values, so AddValues only copies the Part_Id of the given part row. On a fresh
        ''' table the first call creates Operations_Id 0, and contour or housing rows added beneath
        ''' that row then carry Operations_Id 0 as their parent key.
        ''' </summary>
        Public Function AddOperationsRow(ByVal parentPartRow As PartRow) As OperationsRow
            Return CType(AddValues(parentPartRow), OperationsRow)
        End Function

        ''' <summary>
        ''' Makes NewRow return an OperationsRow, which the cast in AddOperationsRow depends on.
        ''' Without this override that cast would throw InvalidCastException.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New OperationsRow(builder)
        End Function

        ''' <summary>
        ''' Reports to the DataTable base the same row class that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(OperationsRow)
        End Function
    End Class

    ''' <summary>
    ''' Adds no typed accessors, so values are read through the DataRow indexer by column name.
    ''' </summary>
    Public Class OperationsRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>
    ''' Takes a plain DataRow, so nothing checks that the row really belongs to Operations.
    ''' </summary>
    Public Class OperationsRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ContourDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' The resulting layout is Contour_Id at 0, the eight spec columns at 1 to 8 and
            ' Operations_Id at 9.
            MyBase.New("Contour", "Contour_Id", "Operations_Id", "ReferenceSide:i", "CrossMeas1:d", "CrossMeas2:d", "LengthMeas:d", "Angle:d", "Bevel:d", "ToolID:s", "SplinterFree:s")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddContourRow(ByVal ReferenceSide As Integer, ByVal CrossMeas1 As Double, ByVal CrossMeas2 As Double, ByVal LengthMeas As Double, ByVal Angle As Double, ByVal Bevel As Double, ByVal ToolID As String, ByVal SplinterFree As String, ByVal parentOperationsRow As OperationsRow) As ContourRow
            ' Arguments fill columns 1 to 8 in order. For example, (1, 20.0, 40.0, 100.0, 90.0,
            ' 0.0, "T1", "no", ops) writes 1 to ReferenceSide and "no" to SplinterFree, then
            ' copies the Operations_Id of ops into column 9. The new row's Contour_Id is the next
            ' auto number, and rows later added to the point, line and parameter tables carry it.
            Return CType(AddValues(parentOperationsRow, ReferenceSide, CrossMeas1, CrossMeas2, LengthMeas, Angle, Bevel, ToolID, SplinterFree), ContourRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ContourRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ContourRow)
        End Function
    End Class

    Public Class ContourRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Public Class ContourRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    ''' <summary>
    ''' Has no own key and no NewRowFromBuilder override, so its rows are plain DataRow objects.
    ''' That is why its Add method returns DataRow.
    ''' </summary>
    Public Class ParameterWorkPlaneDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: Angle, Bevel, X, Y and Z at 0 to 4, Contour_Id at 5. AddValues starts
            ' filling at column 0.
            MyBase.New("ParameterWorkPlane", Nothing, "Contour_Id", "Angle:d", "Bevel:d", "X:d", "Y:d", "Z:d")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddParameterWorkPlaneRow(ByVal Angle As Double, ByVal Bevel As Double, ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal parentContourRow As ContourRow) As DataRow
            ' The given Contour row's Contour_Id ties the new row to that contour.
            Return CType(AddValues(parentContourRow, Angle, Bevel, X, Y, Z), DataRow)
        End Function
    End Class

    Public Class ParameterWorkPlaneRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ContourPointDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: X, Y and Z at 0 to 2, Contour_Id at 3. This matches ContourLine, so
            ' AddValues fills both tables the same way.
            MyBase.New("ContourPoint", Nothing, "Contour_Id", "X:d", "Y:d", "Z:d")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddContourPointRow(ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal parentContourRow As ContourRow) As DataRow
            Return CType(AddValues(parentContourRow, X, Y, Z), DataRow)
        End Function
    End Class

    Public Class ContourPointRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ParameterSpeedDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: Speed at 0, X, Y and Z at 1 to 3, Contour_Id at 4.
            MyBase.New("ParameterSpeed", Nothing, "Contour_Id", "Speed:d", "X:d", "Y:d", "Z:d")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddParameterSpeedRow(ByVal Speed As Double, ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal parentContourRow As ContourRow) As DataRow
            Return CType(AddValues(parentContourRow, Speed, X, Y, Z), DataRow)
        End Function
    End Class

    Public Class ParameterSpeedRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ParameterRadiusCorrectionDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Only the Contour_Id column exists, so column 0 is the parent key. With no Add method
            ' here, rows can only be created through the DataTable base.
            MyBase.New("ParameterRadiusCorrection", Nothing, "Contour_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class ParameterRadiusCorrectionRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ParameterDepthDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: Depth at 0, X, Y and Z at 1 to 3, Contour_Id at 4.
            MyBase.New("ParameterDepth", Nothing, "Contour_Id", "Depth:d", "X:d", "Y:d", "Z:d")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddParameterDepthRow(ByVal Depth As Double, ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal parentContourRow As ContourRow) As DataRow
            Return CType(AddValues(parentContourRow, Depth, X, Y, Z), DataRow)
        End Function
    End Class

    Public Class ParameterDepthRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ContourLineDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: X, Y and Z at 0 to 2, Contour_Id at 3, as in ContourPoint.
            MyBase.New("ContourLine", Nothing, "Contour_Id", "X:d", "Y:d", "Z:d")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddContourLineRow(ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal parentContourRow As ContourRow) As DataRow
            Return CType(AddValues(parentContourRow, X, Y, Z), DataRow)
        End Function
    End Class

    Public Class ContourLineRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ContourArcEndPointDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: Radius, X, Y and Z as Double at 0 to 3, Rotation as String at 4, Contour_Id
            ' at 5.
            MyBase.New("ContourArcEndPoint", Nothing, "Contour_Id", "Radius:d", "X:d", "Y:d", "Z:d", "Rotation:s")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddContourArcEndPointRow(ByVal Radius As Double, ByVal X As Double, ByVal Y As Double, ByVal Z As Double, ByVal Rotation As String, ByVal parentContourRow As ContourRow) As DataRow
            Return CType(AddValues(parentContourRow, Radius, X, Y, Z, Rotation), DataRow)
        End Function
    End Class

    Public Class ContourArcEndPointRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ContourArcEndCenterPointDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Like ParameterRadiusCorrection, this table holds only the Contour_Id column and has
            ' no Add method.
            MyBase.New("ContourArcEndCenterPoint", Nothing, "Contour_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class ContourArcEndCenterPointRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ContourArcAngleDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: Radius, StartAngle and ArcAngle as Double at 0 to 2, Rotation as String at
            ' 3, Contour_Id at 4.
            MyBase.New("ContourArcAngle", Nothing, "Contour_Id", "Radius:d", "StartAngle:d", "ArcAngle:d", "Rotation:s")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddContourArcAngleRow(ByVal Radius As Double, ByVal StartAngle As Double, ByVal ArcAngle As Double, ByVal Rotation As String, ByVal parentContourRow As ContourRow) As DataRow
            Return CType(AddValues(parentContourRow, Radius, StartAngle, ArcAngle, Rotation), DataRow)
        End Function
    End Class

    Public Class ContourArcAngleRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ContourArcMidPointDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Holds only the Contour_Id column and has no Add method.
            MyBase.New("ContourArcMidPoint", Nothing, "Contour_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class ContourArcMidPointRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class HousingDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Hangs under Operations, not Contour, and has no own key. Its twelve spec columns
            ' take 0 to 11, and Operations_Id takes 12.
            MyBase.New("Housing", Nothing, "Operations_Id", "Width:d", "WidthOrientation:s", "ReferenceSide:i", "LengthMeas:d", "CrossMeas1:d", "CrossMeas2:d", "Length:d", "LengthOrientation:s", "Angle:d", "Bevel:d", "Rotation:d", "SplinterFree:s")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddHousingRow(ByVal Width As Double, ByVal WidthOrientation As String, ByVal ReferenceSide As Integer, ByVal LengthMeas As Double, ByVal CrossMeas1 As Double, ByVal CrossMeas2 As Double, ByVal Length As Double, ByVal LengthOrientation As String, ByVal Angle As Double, ByVal Bevel As Double, ByVal Rotation As Double, ByVal SplinterFree As String, ByVal parentOperationsRow As OperationsRow) As DataRow
            ' String, Integer and Double values share one ParamArray. Swapping two arguments of
            ' different kinds puts a value into a column of the wrong type. The DataRow setter
            ' then tries to convert it and throws ArgumentException when it cannot.
            Return CType(AddValues(parentOperationsRow, Width, WidthOrientation, ReferenceSide, LengthMeas, CrossMeas1, CrossMeas2, Length, LengthOrientation, Angle, Bevel, Rotation, SplinterFree), DataRow)
        End Function
    End Class

    Public Class HousingRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class TextOutputDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' No own key: the eleven spec columns take 0 to 10, and Operations_Id takes 11.
            MyBase.New("TextOutput", Nothing, "Operations_Id", "Text:s", "ReferenceSide:i", "CrossMeas:d", "LengthMeas:d", "TextDirection:s", "Alignment:s", "Height:d", "Placement:s", "Angle:d", "Font:s", "Marking:s")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddTextOutputRow(ByVal Text As String, ByVal ReferenceSide As Integer, ByVal CrossMeas As Double, ByVal LengthMeas As Double, ByVal TextDirection As String, ByVal Alignment As String, ByVal Height As Double, ByVal Placement As String, ByVal Angle As Double, ByVal Font As String, ByVal Marking As String, ByVal parentOperationsRow As OperationsRow) As DataRow
            ' Text goes first, into column 0, because this table has no own key.
            Return CType(AddValues(parentOperationsRow, Text, ReferenceSide, CrossMeas, LengthMeas, TextDirection, Alignment, Height, Placement, Angle, Font, Marking), DataRow)
        End Function
    End Class

    Public Class TextOutputRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class MarkingDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' No own key: the five spec columns take 0 to 4, and Operations_Id takes 5.
            MyBase.New("Marking", Nothing, "Operations_Id", "ReferenceSide:i", "CrossMeas:d", "LengthMeas1:d", "Angle:d", "LengthMeas2:d")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddMarkingRow(ByVal ReferenceSide As Integer, ByVal CrossMeas As Double, ByVal LengthMeas1 As Double, ByVal Angle As Double, ByVal LengthMeas2 As Double, ByVal parentOperationsRow As OperationsRow) As DataRow
            Return CType(AddValues(parentOperationsRow, ReferenceSide, CrossMeas, LengthMeas1, Angle, LengthMeas2), DataRow)
        End Function
    End Class

    Public Class MarkingRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class BoardsDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Sits under Job. Boards_Id is auto-numbered at column 0 and Job_Id is at 1; like
            ' Operations, this table holds only keys.
            MyBase.New("Boards", "Boards_Id", "Job_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddBoardsRow(ByVal parentJobRow As JobRow) As BoardsRow
            ' Copies only the parent's Job_Id, so the given job row's table must have a Job_Id
            ' column.
            Return CType(AddValues(parentJobRow), BoardsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoardsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(BoardsRow)
        End Function
    End Class

    Public Class BoardsRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Public Class BoardsRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class BoardDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Layout: Board_Id at 0, the seven spec columns at 1 to 7, Boards_Id at 8.
            MyBase.New("Board", "Board_Id", "Boards_Id", "Index:i", "Width:d", "Length:d", "Height:d", "Source:s", "InitialOffcut:d", "Quantity:i")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Public Function AddBoardRow(ByVal Index As Integer, ByVal Width As Double, ByVal Length As Double, ByVal Height As Double, ByVal Source As String, ByVal InitialOffcut As Double, ByVal Quantity As Integer, ByVal parentBoardsRow As BoardsRow) As BoardRow
            ' For example, AddBoardRow(3, 600.0, 2800.0, 19.0, "stock", 10.0, 2, boards) writes 3
            ' to Index, 600 to Width, 2800 to Length, 19 to Height, "stock" to Source, 10 to
            ' InitialOffcut and 2 to Quantity. It then copies the Boards_Id of boards into column
            ' 8. Board_Id takes the next auto number, starting from 0 in a fresh table.
            Return CType(AddValues(parentBoardsRow, Index, Width, Length, Height, Source, InitialOffcut, Quantity), BoardRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoardRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(BoardRow)
        End Function
    End Class

    ''' <summary>
    ''' Like the other typed rows, it adds no accessors; columns are read by name through the
    ''' DataRow indexer.
    ''' </summary>
    Public Class BoardRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Public Class BoardRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ComplexProfileDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' This table and each operation table after it, down to UnknownOperation, hold only an
            ' Operations_Id parent key. They have no own key and no Add method, and their rows are
            ' plain DataRow objects.
            MyBase.New("ComplexProfile", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class ComplexProfileRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class MortiseDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Same shape as ComplexProfile: the single column at index 0 is the parent key.
            MyBase.New("Mortise", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class MortiseRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class AutoTextDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("AutoText", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class AutoTextRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class LapDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("Lap", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class LapRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class TenonDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Same shape as ComplexProfile. AddValues would start at column 0 here, because that
            ' column is not auto-numbered.
            MyBase.New("Tenon", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class TenonRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class BeamEndContourMillingDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("BeamEndContourMilling", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class BeamEndContourMillingRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ArchCutDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("ArchCut", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class ArchCutRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class LayoutLineDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("LayoutLine", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class LayoutLineRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class ProfileContourDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("ProfileContour", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class ProfileContourRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class RidgeLapDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("RidgeLap", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class RidgeLapRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class RoofOverhangDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("RoofOverhang", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class RoofOverhangRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class VCutDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("VCut", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class VCutRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class DovetailTenonDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("DovetailTenon", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class DovetailTenonRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class DovetailMortiseDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("DovetailMortise", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class DovetailMortiseRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class HouseDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("House", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class HouseRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class SawDadoDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("SawDado", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class SawDadoRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class DimOffsetValuesDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("DimOffsetValues", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class DimOffsetValuesRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class DimOffsetReferenceDataTable
        Inherits BVXTableBase

        Friend Sub New()
            MyBase.New("DimOffsetReference", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class DimOffsetReferenceRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class UnknownOperationDataTable
        Inherits BVXTableBase

        Friend Sub New()
            ' Same shape as the other operation tables: one Operations_Id column and no Add
            ' method.
            MyBase.New("UnknownOperation", Nothing, "Operations_Id")
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub
    End Class

    Public Class UnknownOperationRowChangeEvent
        Inherits BVXRowChangeEventBase

        Public Sub New(ByVal row As DataRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Public Class PartRowChangeEvent
        Inherits BVXRowChangeEventBase

        ''' <summary>
        ''' Unlike the other row events, this constructor takes a typed PartRow, so a row of another
        ''' kind can't be passed.
        ''' </summary>
        Public Sub New(ByVal row As PartRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class
#End Region

End Class
