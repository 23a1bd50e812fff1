Imports System.Windows.Forms

''' <summary>
''' Summary description for CustomDataTableStyleAvailableInventory.
''' </summary>
''' <remarks>
''' Factory object is responsible for pairing this object to a data source and user interface layer (e.g., DataGrid)
''' </remarks>
Public Class CustomDataTableStyleAvailableInventory
    Implements ICustomDataTableStyle

    Public Sub Implement(ByRef mGrd As DataGrid) Implements ICustomDataTableStyle.Implement
        Dim mGridTableStyle As New DataGridTableStyle()

        ' this is the datatablename in the class FormAvailableInventory.
        mGridTableStyle.MappingName = "SelectedLocations"

        ' When a style with this mapping name is already on the grid, nothing is added, so
        ' repeated calls leave the grid unchanged.
        If mGrd.TableStyles.Contains(mGridTableStyle.MappingName) Then
            Return
        End If

        ' make columns
        Dim VarFacade As bribeLioSharedServices.SYREVAN.SYREVANFacadeBase = MCPAvailableInventoryColumnsSYREVAN.GetInstance()

        ' Columns are added in the order the SYREVAN enumerator yields them.
        Dim iterCols As IEnumerator = VarFacade.FirstItem.Enumerator()
        While iterCols.MoveNext()
            BuildColumn(CType(iterCols.Current, bribeLioSharedServices.SYREVAN.ISFT), mGridTableStyle)
        End While


        mGrd.TableStyles.Add(mGridTableStyle)
    End Sub

    Private Sub BuildColumn(ByRef colSYREVAN As bribeLioSharedServices.SYREVAN.ISFT, ByRef TableStyle As DataGridTableStyle)
        Dim mCol As New DataGridTextBoxColumn()
        With mCol
            .HeaderText = colSYREVAN.Description.ToString()
            ' Tag must be a ColumnAttributes, or CType throws. A Width of 0 (Product Object,
            ' Decimal Length, Quantity) keeps the column in the style with no visible width.
            .MappingName = CType(colSYREVAN.Tag, MCPAvailableInventoryColumnsSYREVAN.ColumnAttributes).MappingName
            .Width = CType(colSYREVAN.Tag, MCPAvailableInventoryColumnsSYREVAN.ColumnAttributes).Width
            ' All columns are centered, whatever their content.
            .Alignment = HorizontalAlignment.Center
        End With

        ' add to datagrid
        TableStyle.GridColumnStyles.Add(mCol)

    End Sub
End Class
