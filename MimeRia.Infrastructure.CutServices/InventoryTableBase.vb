' Base class for inventory tables handed out through IInventoryTable. The constructor does
' nothing, so pDtInventory, and with it the InventoryTable property, stays Nothing until a
' subclass calls CreateInventoryTable. That method builds the table, stores it and returns it.
' Subclasses may override CreateInventoryTable to define a different schema, as OptSummaryTable
' does.
Option Explicit On
Option Strict On

Public MustInherit Class InventoryTableBase
    Inherits System.Object
    Implements IInventoryTable

    ''' <summary>
    ''' Shared with subclasses; whichever CreateInventoryTable ran last owns the table that
    ''' InventoryTable returns.
    ''' </summary>
    Protected pDtInventory As DataTable

    Public ReadOnly Property InventoryTable() As DataTable Implements IInventoryTable.InventoryTable
        Get
            Return Me.pDtInventory
        End Get
    End Property

    Protected Sub New()
        ' Do Nothing
    End Sub

    ''' <summary>
    ''' Each call replaces pDtInventory with a fresh, empty table, discarding any rows the previous
    ''' table held.
    ''' </summary>
    Protected Overridable Function CreateInventoryTable() As DataTable
        pDtInventory = New DataTable()

        ' Add columns

        ' prodObj
        Dim col As DataColumn = New DataColumn()
        col.ColumnName = "prodObj"
        col.DataType = GetType(Product)
        ' A ReadOnly column rejects changes once its row belongs to the table, so values such as
        ' this one are set while the row is still detached, before Rows.Add.
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)


        ' quantity
        col = New DataColumn()
        col.ColumnName = "quantity"
        col.DataType = System.Type.GetType("System.Int32")
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' quantityCalculated
        col = New DataColumn()
        col.ColumnName = "quantityCalculated"
        col.DataType = System.Type.GetType("System.Int32")
        ' Along with productid, which sets no ReadOnly flag, this is the only column whose value
        ' can still be changed after the row is added.
        col.ReadOnly = False 'calculated fields
        pDtInventory.Columns.Add(col)

        ' allocated
        col = New DataColumn()
        col.ColumnName = "allocated"
        col.DataType = System.Type.GetType("System.Int32")
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' length
        col = New DataColumn()
        col.ColumnName = "length"
        ' Because the column holds LengthComparable objects, sorting on it goes through
        ' LengthComparable.CompareTo, which compares parsed lengths instead of raw text.
        col.DataType = GetType(LengthComparable)
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' productid
        col = New DataColumn()
        col.ColumnName = "productid"
        col.DataType = System.Type.GetType("System.String")
        ' Hidden mapping keeps this column and the other hidden ones out of the table's normal XML
        ' output, while their data stays available in memory.
        col.ColumnMapping = MappingType.Hidden
        pDtInventory.Columns.Add(col)

        ' product
        col = New DataColumn()
        col.ColumnName = "product"
        col.DataType = System.Type.GetType("System.String")
        col.ColumnMapping = MappingType.Hidden
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' decimallength
        col = New DataColumn()
        col.ColumnName = "decimallength"
        col.DataType = System.Type.GetType("System.Double")
        col.ColumnMapping = MappingType.Hidden
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)
        ' location
        col = New DataColumn()
        col.ColumnName = "location"
        col.DataType = System.Type.GetType("System.String")
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' instock
        col = New DataColumn()
        col.ColumnName = "instock"
        col.DataType = System.Type.GetType("System.Int32")
        col.ColumnMapping = MappingType.Hidden
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' lengthuom
        col = New DataColumn()
        col.ColumnName = "lengthuom"
        col.DataType = System.Type.GetType("System.String")
        col.ColumnMapping = MappingType.Hidden
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' productitemid
        col = New DataColumn()
        col.ColumnName = "productitemid"
        col.DataType = System.Type.GetType("System.Int32")
        col.ColumnMapping = MappingType.Hidden
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' productsku
        col = New DataColumn()
        col.ColumnName = "productsku"
        col.DataType = System.Type.GetType("System.String")
        col.ColumnMapping = MappingType.Hidden
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' unitsize
        col = New DataColumn()
        col.ColumnName = "unitsize"
        col.DataType = System.Type.GetType("System.Int32")
        col.ColumnMapping = MappingType.Hidden
        col.ReadOnly = True
        pDtInventory.Columns.Add(col)

        ' This is the same table now held in pDtInventory, so callers may use either the returned
        ' value or InventoryTable.
        Return Me.pDtInventory
    End Function
End Class
