''' <summary>
''' Builds the "OptimizerResults" table, which summarises cutting scenarios. It holds piece counts,
''' total lengths and percentages for cut, waste, drop, bp and prepull pieces. Because it has a
''' public static GetInstance, InventoryTableBuilder.Build("OptSummaryTable") can create it by
''' reflection. It replaces the base schema entirely, so none of the InventoryTableBase inventory
''' columns appear here.
''' </summary>
Public Class OptSummaryTable
	Inherits InventoryTableBase

	''' <summary>
	''' Calls the override during construction, so the table already exists through InventoryTable
	''' when GetInstance returns.
	''' </summary>
	Private Sub New()
		CreateInventoryTable()
	End Sub

	Public Shared Function GetInstance() As OptSummaryTable
		Return New OptSummaryTable
	End Function

	Protected Overrides Function CreateInventoryTable() As DataTable
		' The table takes its name here, and every column below is ReadOnly, so values are set
		' before rows join the table.
		pDtInventory = New DataTable("OptimizerResults")

		Dim col As DataColumn

		col = New DataColumn()
		' Column names come from the OptSummaryTableType member names through ToString, so
		' renaming a member renames its column.
		col.ColumnName = OptSummaryTableType.cuttingscenario.ToString
		' StringComparable makes a sort on the scenario column order by the number after "#"
		' rather than alphabetically.
		col.DataType = GetType(StringComparable)
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.inventorypieces.ToString
		' Each category's piece count is an Int32, so these count columns sort numerically.
		col.DataType = System.Type.GetType("System.Int32")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalcutpieces.ToString
		col.DataType = System.Type.GetType("System.Int32")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalcutpieceslength.ToString
		' Length and percentage totals are stored as String, so sorting these columns orders them
		' as text and "10" comes before "9".
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.wastepieces.ToString
		col.DataType = System.Type.GetType("System.Int32")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalwastelength.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalwastePer.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.droppieces.ToString
		col.DataType = System.Type.GetType("System.Int32")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totaldroplength.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totaldropPer.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.bppieces.ToString
		col.DataType = System.Type.GetType("System.Int32")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalbplength.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalbpPer.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.prepullpieces.ToString
		col.DataType = System.Type.GetType("System.Int32")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalprepulllength.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		col = New DataColumn()
		col.ColumnName = OptSummaryTableType.totalprepullPer.ToString
		col.DataType = System.Type.GetType("System.String")
		col.ReadOnly = True
		pDtInventory.Columns.Add(col)

		Return pDtInventory
	End Function
End Class
