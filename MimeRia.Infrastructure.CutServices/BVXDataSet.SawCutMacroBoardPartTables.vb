Option Strict Off
Option Explicit On

''' <summary>
''' The halves of the SawCut, BvnMacro and BoardPart tables that the other BVXDataSet files
''' leave out.
''' </summary>
Partial Public Class BVXDataSet
    Inherits DataSet

    Partial Public Class SawCutDataTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Of these four events, only SawCutRowChanged is raised by the code here, from
        ''' OnRowChanged below.
        ''' </summary>
        Public Event SawCutRowChanged As SawCutRowChangeEventHandler
        Public Event SawCutRowChanging As SawCutRowChangeEventHandler
        Public Event SawCutRowDeleted As SawCutRowChangeEventHandler
        Public Event SawCutRowDeleting As SawCutRowChangeEventHandler

        ''' <summary>
        ''' Builds the schema: seven required attribute columns, then the hidden key. AddSawCutRow
        ''' relies on this order because it fills the row by position through ItemArray.
        ''' </summary>
        Friend Sub New()
            MyBase.New("SawCut")
            AddColumns(Me, "ReferenceSide", GetType(Integer), "Orientation", GetType(String), "Angle", GetType(Double), _
                       "Bevel", GetType(Double), "LengthMeas", GetType(Double), "CrossMeas1", GetType(Double), "CrossMeas2", GetType(Double))
            ' Hidden mapping keeps the key out of the XML attributes. It holds the first column
            ' value of the parent Operations row, which links each saw cut to its operations.
            Me.Columns.Add("Operations_Id", GetType(Integer)).ColumnMapping = MappingType.Hidden
        End Sub

        ''' <summary>
        ''' Copies only the name, prefix and minimum capacity from the given table. This constructor
        ''' adds no columns.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Each of these properties looks the column up by name on every call. A name that is not
        ''' in Columns gives Nothing.
        ''' </summary>
        Friend ReadOnly Property ReferenceSideColumn() As DataColumn
            Get
                Return Me.Columns("ReferenceSide")
            End Get
        End Property
        Friend ReadOnly Property OrientationColumn() As DataColumn
            Get
                Return Me.Columns("Orientation")
            End Get
        End Property
        Friend ReadOnly Property AngleColumn() As DataColumn
            Get
                Return Me.Columns("Angle")
            End Get
        End Property
        Friend ReadOnly Property BevelColumn() As DataColumn
            Get
                Return Me.Columns("Bevel")
            End Get
        End Property
        Friend ReadOnly Property LengthMeasColumn() As DataColumn
            Get
                Return Me.Columns("LengthMeas")
            End Get
        End Property
        Friend ReadOnly Property CrossMeas1Column() As DataColumn
            Get
                Return Me.Columns("CrossMeas1")
            End Get
        End Property
        Friend ReadOnly Property CrossMeas2Column() As DataColumn
            Get
                Return Me.Columns("CrossMeas2")
            End Get
        End Property
        Friend ReadOnly Property Operations_IdColumn() As DataColumn
            Get
                Return Me.Columns("Operations_Id")
            End Get
        End Property

        ''' <summary>
        ''' The cast to SawCutRow works because NewRowFromBuilder makes every row of this table a
        ''' SawCutRow. An index outside Rows throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As SawCutRow
            Get
                Return CType(Me.Rows(index), SawCutRow)
            End Get
        End Property

        Public Function AddSawCutRow(ByVal ReferenceSide As Integer, ByVal Orientation As String, ByVal Angle As Double, ByVal Bevel As Double, ByVal LengthMeas As Double, ByVal CrossMeas1 As Double, ByVal CrossMeas2 As Double, ByVal parentOperationsRowByOperations_SawCut As OperationsRow) As SawCutRow
            Dim row As SawCutRow = CType(Me.NewRow, SawCutRow)
            ' The eighth value is the parent row's first column and lands in Operations_Id. For
            ' example, a parent whose first column is 4 links this cut to operations 4. A parent
            ' of Nothing throws here.
            row.ItemArray = New Object() {ReferenceSide, Orientation, Angle, Bevel, LengthMeas, CrossMeas1, CrossMeas2, parentOperationsRowByOperations_SawCut(0)}
            ' Every attribute column disallows DBNull, so a DBNull passed in any of the seven
            ' values makes Add throw.
            Me.Rows.Add(row)
            Return row
        End Function

        ''' <summary>
        ''' For Each over the table visits Rows in order and yields SawCutRow objects.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' The framework calls this when it needs a new empty table of the same type, so that table
        ''' is a SawCutDataTable and not a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New SawCutDataTable
        End Function

        ''' <summary>
        ''' This is why NewRow returns a SawCutRow that can be cast safely in AddSawCutRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SawCutRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(SawCutRow)
        End Function

        ''' <summary>
        ''' The base handler runs first, then the typed event passes the same row, cast to
        ''' SawCutRow, with the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SawCutRowChanged(Me, New SawCutRowChangeEvent(CType(e.Row, SawCutRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Adds attribute columns that must hold a value, given as name and type pairs.
    ''' </summary>
    Private Shared Sub AddColumns(ByVal table As DataTable, ByVal ParamArray nameTypePairs() As Object)
        ' The arguments are read in pairs, with the name at i and its type at i + 1. For example,
        ' ("A", Integer, "B", String) visits i = 0 and i = 2. An odd count makes the last i + 1
        ' fall outside the array and throw.
        For i As Integer = 0 To nameTypePairs.Length - 1 Step 2
            Dim col As DataColumn = table.Columns.Add(CStr(nameTypePairs(i)), CType(nameTypePairs(i + 1), Type))
            ' Attribute mapping writes the column as an XML attribute with no namespace.
            ' AllowDBNull False makes a missing value fail when the row is added.
            col.ColumnMapping = MappingType.Attribute
            col.Namespace = ""
            col.AllowDBNull = False
        Next
    End Sub

    Partial Public Class BvnMacroDataTable
        Inherits DataTable
        Implements IEnumerable

        Private Sub InitClass()
            ' There are sixteen attribute columns: Comment, ID, Side, P1 to P10, PAF, PAT and PFF,
            ' in that order. Row values given by position must follow this order.
            AddColumns(Me, "Comment", GetType(String), "ID", GetType(Integer), "Side", GetType(Integer), _
                       "P1", GetType(Double), "P2", GetType(Double), "P3", GetType(Double), "P4", GetType(Double), "P5", GetType(Double), _
                       "P6", GetType(Double), "P7", GetType(Double), "P8", GetType(Double), "P9", GetType(Double), "P10", GetType(Double), _
                       "PAF", GetType(Integer), "PAT", GetType(Integer), "PFF", GetType(Integer))
            ' The hidden Operations_Id comes after the attributes, as in SawCutDataTable, and
            ' links each macro to its parent Operations row.
            Me.Columns.Add("Operations_Id", GetType(Integer)).ColumnMapping = MappingType.Hidden
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Together with GetRowType, this makes every row of this table a BvnMacroRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BvnMacroRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(BvnMacroRow)
        End Function
    End Class

    Public Class BvnMacroRow
        Inherits DataRow

        ''' <summary>
        ''' Rows are created only by the table through a DataRowBuilder and not directly.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Public Class BvnMacroRowChangeEvent
        Inherits BVXRowChangeEventBase

        ''' <summary>
        ''' Passes the row and the change action through to the shared base type.
        ''' </summary>
        Public Sub New(ByVal row As BvnMacroRow, ByVal action As DataRowAction)
            MyBase.New(row, action)
        End Sub
    End Class

    Partial Public Class BoardPartDataTable
        Inherits DataTable
        Implements IEnumerable

        Friend Sub New()
            MyBase.New("BoardPart")
            ' The four attribute columns come first, and then the hidden Board_Id that
            ' AddBoardPartRow fills last.
            AddColumns(Me, "Rotations", GetType(String), "ActualQuantity", GetType(Integer), "IsElroTix", GetType(String), "PartId", GetType(Integer))
            Me.Columns.Add("Board_Id", GetType(Integer)).ColumnMapping = MappingType.Hidden
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Friend ReadOnly Property RotationsColumn() As DataColumn
            Get
                Return Me.Columns("Rotations")
            End Get
        End Property
        Friend ReadOnly Property ActualQuantityColumn() As DataColumn
            Get
                Return Me.Columns("ActualQuantity")
            End Get
        End Property
        Friend ReadOnly Property IsElroTixColumn() As DataColumn
            Get
                Return Me.Columns("IsElroTix")
            End Get
        End Property
        Friend ReadOnly Property PartIdColumn() As DataColumn
            Get
                Return Me.Columns("PartId")
            End Get
        End Property
        Friend ReadOnly Property Board_IdColumn() As DataColumn
            Get
                Return Me.Columns("Board_Id")
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As BoardPartRow
            Get
                Return CType(Me.Rows(index), BoardPartRow)
            End Get
        End Property

        Public Function AddBoardPartRow(ByVal Rotations As String, ByVal ActualQuantity As Integer, ByVal IsElroTix As String, ByVal PartId As Integer, ByVal parentBoardRowByBoard_BoardPart As BoardRow) As BoardPartRow
            Dim row As BoardPartRow = Me.NewBoardPartRow()
            ' The values follow the column order. The fifth value is the parent Board row's first
            ' column and is stored in Board_Id. A parent of Nothing throws.
            row.ItemArray = New Object() {Rotations, ActualQuantity, IsElroTix, PartId, parentBoardRowByBoard_BoardPart(0)}
            Me.Rows.Add(row)
            Return row
        End Function

        ''' <summary>
        ''' Enumerates Rows directly, so rows come back in insertion order.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Returns a BoardPartDataTable built by the parameterless constructor, which already has
        ''' all five columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New BoardPartDataTable
        End Function

    End Class
End Class
