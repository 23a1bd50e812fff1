' Fills one of a pair of inventory DataGrids from a collection of products and leaves out rows
' already present in a comparison table. The grid whose name ends with the all-selected-locations
' type is compared with its partner grid, and the other grid is compared with its own table.
' PopulateDatagrid reuses or builds the table, chooses the comparison, adds rows, then binds a
' view sorted by length.
Option Explicit On
Option Strict On

Public Class CutPatternInventoryDataGrids

	Protected Sub New()
	End Sub

	Public Shared Function GetInstance() As CutPatternInventoryDataGrids
		Return New CutPatternInventoryDataGrids
	End Function


	Public Sub PopulateDatagrid(ByRef dg As Windows.Forms.DataGrid, ByVal invProductCollection As Collection, ByRef partnerDg As Windows.Forms.DataGrid)
		Dim dt As DataTable = setDataTable(dg)
		' Runs after setDataTable, so for the non-left grid the comparison table is the same
		' just-cleared table that addRows fills as it goes.
		Dim tblCompared As DataTable = setTableCompared(dg, partnerDg)
		addRows(invProductCollection, dt, tblCompared)
		updateDataTable(dg, dt)
	End Sub
	Private Function setDataTable(ByRef dg As Windows.Forms.DataGrid) As DataTable
		Dim dt As DataTable
		If dg.DataSource Is Nothing Then
			If dg.Name.EndsWith(InventoryLocationType.InventoryAtAllSelectedLocations.ToString) Then
				'Create an inventory data table for left data table
				dt = InventoryTableBuilder.GetInstance().Build(InventoryLocationType.InventoryAtAllSelectedLocations.ToString).InventoryTable
			Else
				'Create an inventory data table for right data grid table
				dt = InventoryTableBuilder.GetInstance().Build(InventoryLocationType.InventoryAtConsideredLocations.ToString).InventoryTable
			End If

		Else
			'just delete data in current datatable
			dt = CType(dg.DataSource, DataView).Table
			' Clearing keeps the existing columns and the view bound to the grid.
			dt.Clear()
		End If

		Return dt
	End Function
	Private Function setTableCompared(ByRef dg As Windows.Forms.DataGrid, ByRef partnerDg As Windows.Forms.DataGrid) As DataTable

		Dim dt As DataTable = Nothing
		If dg.Name.EndsWith(InventoryLocationType.InventoryAtAllSelectedLocations.ToString) Then
			If Not partnerDg.DataSource Is Nothing Then
				dt = CType(partnerDg.DataSource, DataView).Table
			End If

		Else
			If Not dg.DataSource Is Nothing Then
				dt = CType(dg.DataSource, DataView).Table
			End If

		End If
		Return dt
	End Function

	Private Sub addRows(ByVal invProductCollection As Collection, ByRef dt As DataTable, ByRef tblCompared As DataTable)
		Dim p As Product
		Dim dr As DataRow
		For Each p In invProductCollection
			' Products with no original quantity are skipped; allocated is original minus current
			' quantity, so 10 and 4 give 6.
			If p.OriginalProductQty > 0 Then
				dr = dt.NewRow()
				dr("prodObj") = p
				dr("product") = p.ProductDescription
				dr("quantity") = p.OriginalProductQty
				dr("quantityCalculated") = p.OriginalProductQty
				dr("length") = LengthComparable.GetInstance(MimeRia.Infrastructure.bribeLioSharedServices.UOM.StringDimenConvert.GetInstance.GetLinealFeet(p.DecimalLength))
				dr("location") = p.Location
				dr("decimallength") = p.DecimalLength
				dr("unitsize") = p.UnitSize
				dr("productsku") = p.ProductSKU
				dr("instock") = p.InStock
				dr("productitemid") = p.ProductItemID
				dr("productid") = p.ProductID
				dr("allocated") = p.OriginalProductQty - p.ProductQty
				dr("lengthuom") = p.LengthUOM

                   If tblCompared Is Nothing _
                   OrElse Not RowExistsInTable.GetInstance().IsExistInTarget(dr, tblCompared) Then dt.Rows.Add(dr)
               End If
		Next
	End Sub

	Private Sub updateDataTable(ByRef dg As Windows.Forms.DataGrid, ByRef dt As DataTable)
		dt.AcceptChanges()

		Dim dv As DataView = New DataView(dt)
		dv.Sort = "Length DESC"
		dg.DataSource = dv

		' An empty result unbinds the grid, so the next call builds a new table instead of reusing
		' this one.
		If dt.Rows.Count = 0 Then
			dg.DataSource = Nothing
		End If
	End Sub

End Class
