' Keeps a single shared copy of the inventory reference tables (product groupings, TJ products,
' non-TJ products, product series, locations) in a DataSet, and applies batches of stock changes
' to product item rows through a DataManager. AdjustProduct drives each batch: InitORMObjects
' loads the affected item rows, GetLocksOnNonCuttableProducts locks the non-TJ rows, and
' AddProductItem either adds quantities to a matching row through UpdateProductItem or creates a
' new one. CommitChanges then writes the rows and PopulateDB reloads the reference tables. Failed
' attempts are rolled back and retried up to three times, one second apart. The lookup functions
' only read dsInventory, which PopulateDB replaces on each reload and on each global-setting
' refresh.
Imports System.Web
Imports System.Web.Mail
Imports MagicLibrary_OptiFab
Imports System.Data.SqlClient
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.Library
Imports OrmLib

''' <summary>
''' Singleton over the inventory data; one instance is shared through GetInstance.
''' </summary>
Public Class Inventory
    Inherits StockBase
    Private err As Double = 0.01


    ''' <summary>
    ''' Reference tables filled by GetReadOnlyData; the lookups read it and PopulateDB replaces it
    ''' with a new DataSet on each reload.
    ''' </summary>
    Public dsInventory As DataSet
    ''' <summary>
    ''' Shared converter used to bring every TJ length into millimetres before it is stored or
    ''' compared.
    ''' </summary>
    Private uc As bribeLioSharedServices.UOM.UnitConversion = bribeLioSharedServices.UOM.UnitConversion.GetInstance()
    ''' <summary>
    ''' Holds the query criteria, the loaded item collections and the pending changes that CommitAll
    ''' writes.
    ''' </summary>
    Private _dm As DataManager
    Private locations As LocationCollection
    ''' <summary>
    ''' Item rows loaded by InitORMObjects, then reloaded from the DataManager's DataSet whenever
    ''' AddProductItem creates a row.
    ''' </summary>
    Private tjProductItems As TJProductItemCollection
    Private nonTJProductItems As NonTJProductItemCollection
    ''' <summary>
    ''' Lock manager used to lock non-TJ item rows for the length of one AdjustProduct attempt.
    ''' </summary>
    Private alock As ILock
    ''' <summary>
    ''' Result of the last lock request; AdjustProduct releases it after commit or in Finally and
    ''' sets it back to Nothing.
    ''' </summary>
    Private locks As OptifabLock
	
    ''' <summary>
    ''' Private so instances come only from NestedInstance.
    ''' </summary>
    Private Sub New()
        _dm = New DataManager(Config.Dsn)
        alock = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn)

        ' Loads the reference tables before registering the refresh callback. The
        ' refreshGolbalSetting field initializer runs before this constructor body, so the
        ' delegate is already bound to PopulateDB when it is handed to ConfigValueFacade.
        PopulateDB()

		' register callback for refreshing DB
		ConfigValueFacade.GetInstance().RefreshGlobalSetting = refreshGolbalSetting
    End Sub


    ''' <summary>
    ''' The shared field is set when this nested class is first used, so the first GetInstance call
    ''' builds the Inventory and runs its database load. The runtime's type initialization keeps
    ''' that to one instance across threads.
    ''' </summary>
    Private Class NestedInstance

        Friend Shared ReadOnly INSTANCE As Inventory = New Inventory()
    End Class


    Public Shared Function GetInstance() As Inventory
        Return NestedInstance.INSTANCE
    End Function


    ''' <summary>
    ''' Adjust the inventory
    ''' Normally,this function called by Emissary component
    ''' This function retrieves the old values,then update the value of product item
    ''' </summary>
    ''' <param name="inventoryChanges"></param>
    ''' <remarks></remarks>
    Public Overrides Sub AdjustProduct(ByVal inventoryChanges As System.Collections.ArrayList)
        ' Up to three attempts; each failure path lowers iRetry and waits one second before trying
        ' again.
        Dim bDeadlock As Boolean = False
        Dim iRetry As Integer = 3

        Dim sqlCmd As EmissaryCommand

        ' The base timeout is restored from this saved copy on success, or in Finally once no
        ' attempts are left.
        Dim commandTimeout As Integer = _dm.CommandTimeout
        ' The base timeout is saved first, then tripled to cover all three attempts. It is put
        ' back after a successful commit or once the attempts run out.
        _dm.CommandTimeout = iRetry * commandTimeout

        While iRetry > 0
            Try
                ' Reloads the item rows each attempt, because the Finally block clears the
                ' DataManager's DataSet after every pass.
                InitORMObjects(inventoryChanges)
                locks = Nothing
                ' Must follow InitORMObjects, since the lock request is built from the non-TJ rows
                ' that call loaded.
                If GetLocksOnNonCuttableProducts(inventoryChanges) Then
					' Commands whose ID matches neither product table get NonExistProduct from
					' GetIDType and are skipped here without error.
					For Each sqlCmd In inventoryChanges
						sqlCmd.productIDType = GetIDType(sqlCmd.productID)
						If sqlCmd.productIDType = IDType.TJProductType.ToString Then
							' TJ items are keyed by product ID, location and length. The length is
							' converted to millimetres inside AddProductItem.
							AddProductItem(sqlCmd.productID, sqlCmd.productIDType, sqlCmd.StockQuantity, sqlCmd.AllocQuantity, sqlCmd.Location, _
								sqlCmd.UOM, sqlCmd.Length)
						ElseIf sqlCmd.productIDType = IDType.NonTJProductType.ToString Then
							AddProductItem(sqlCmd.productID, sqlCmd.productIDType, sqlCmd.StockQuantity, sqlCmd.AllocQuantity, sqlCmd.Location, _
											sqlCmd.UOM, Series:=sqlCmd.Series)
						End If
					Next

					' Writes every added or updated item row; a SqlException here takes the catch
					' path below and the batch is tried again.
					CommitChanges()

					' Rebuilds dsInventory from the database after a successful commit.
					PopulateDB()

					_dm.CommandTimeout = commandTimeout

					' Releases the locks once the commit succeeds. Finally then finds locks set to
					' Nothing and does not release them again.
					If locks IsNot Nothing AndAlso locks.Success Then
						alock.ReleaseLock(locks)
						locks = Nothing
					End If

					Exit While  '' successful execution so exit loop
				Else
					' A lock request that fails counts as an attempt. Continue and Throw both
					' still pass through Finally, which releases any partial lock and clears the
					' DataSet.
					iRetry = iRetry - 1

					'' delay in seconds as a result of deadlock situation
					System.Threading.Thread.Sleep(1000)

					' The exception thrown here is raised inside the Try, so the general Catch
					' below takes it: it lowers iRetry again, waits, rolls back and rethrows it.
					If iRetry <= 0 Then
						Throw New Exception("Failed to get locks on NonCuttable product")
					Else
						Continue While
					End If
				End If

            Catch ex As System.Data.SqlClient.SqlException
                ' A SQL failure discards uncommitted edits to both item tables so the next attempt
                ' starts from freshly loaded rows.
                iRetry = iRetry - 1
				
                '' delay in seconds as a result of deadlock situation
				System.Threading.Thread.Sleep(1000)

                '' reject change
                _dm.DataSet.Tables(InventoryTables.TJProductItem).RejectChanges()
                _dm.DataSet.Tables(InventoryTables.NonTJProductItem).RejectChanges()

                If iRetry <= 0 Then
                    Throw ex
                Else
                    Continue While
                End If
            Catch ex As Exception
                ' After other failures the timeout shrinks with the attempts left. For a base of
                ' 30 seconds it is 60 after the first failure and 30 after the second, with
                ' Math.Max keeping it at least 30.
                iRetry = iRetry - 1

                _dm.CommandTimeout = Math.Max(iRetry, 1) * commandTimeout

                '' delay in seconds as a result of lock timeout
				System.Threading.Thread.Sleep(1000)

                '' reject change
                _dm.DataSet.Tables(InventoryTables.TJProductItem).RejectChanges()
                _dm.DataSet.Tables(InventoryTables.NonTJProductItem).RejectChanges()

                If iRetry <= 0 Then
                    Throw ex
                Else
                    Continue While
                End If
            Finally
                ' Finally runs on every pass, including success and retry; the base timeout is
                ' only restored here once the attempts run out.
                If iRetry <= 0 Then
                    _dm.CommandTimeout = commandTimeout
                End If
                ' Releases locks left held when an attempt failed between locking and commit.
                If locks IsNot Nothing AndAlso locks.Success Then
                    alock.ReleaseLock(locks)
                    locks = Nothing
                End If
                '' Clear dataset
                _dm.DataSet.Clear()
            End Try
        End While
    End Sub


    'Given panel requirement from the board cutting system, we should be able to return all the panels
    'that have the given system availability. This collection can be further reduced by evaluating panel
    'quantity, requirement (some operations within a job for instance cant be satisfied previously
    'determined quantity.)
    Public Overrides Function GetProducts(ByVal productID As String, ByVal productSKUToMatch As String, Optional ByVal locations As ArrayList = Nothing) As Collection
        ' Builds Product objects from the item rows that InventoryIStock returns for the ID, SKU
        ' and optional location list.
        Dim products As New Collection
        Dim p As Product
        Dim v As JalriTo.InventoryProductItem
        Dim instock As New JalriTo.InventoryIStock

        Dim v1 As ArrayList = instock.GetProducts(productID, productSKUToMatch, locations)
        For Each v In v1
            p = Product.GetInstance()
            p.Allocated = v.Allocated
            p.InStock = v.InStock
            p.DecimalLength = v.DecimalLength
            p.LengthUOM = v.LengthUOM
            p.Location = v.Location
            p.ProductID = v.ProductID
            p.ProductItemID = v.ProductItemID
            p.ProductQty = v.ProductQty
            p.OriginalProductQty = v.OrigProductQty
            p.ProductDescription = v.ProductDescription
            p.ProductSKU = v.ProductSKU


            ' TJ items are kept only when they have a length or their product's grouping ID is
            ' "0". For example, a zero-length row of a product in grouping 5 is dropped.
            If (JalriTo.Util.IsTJProduct(productID)) Then
                If p.DecimalLength > 0 OrElse GetProductGrouping(productID).Equals("0") Then
                    products.Add(p)
                End If
                ' The description becomes the root product's label from GetProductInfo, and
                ' UnitSize comes from the series table (default 1). Both are set after the Add
                ' call above, and also on items that were not added.
                p.ProductDescription = GetProductInfo(productID).ProductLabel
                p.UnitSize = GetProductUnitSize(productID)
            Else
                products.Add(p)
            End If
        Next

        Return products
    End Function

    ''' <summary>
    ''' Get the product xpertId and (segments*length) info
    ''' </summary>
    ''' <param name="XPertID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetProductInfo(ByVal XPertID As String) As JalriTo.ProductInfor

        Dim intRootProductID As Integer

        Dim row() As DataRow
		Dim blProduct As DataTable

        Dim pi As JalriTo.ProductInfor

        Dim reValue As Integer
        ' Non-integer IDs return Nothing without any table lookup.
        If Integer.TryParse(XPertID, reValue) Then
            blProduct = dsInventory.Tables(InventoryTables.TJProducts)

            ' Two lookups: the product's own row supplies RootProductID, and the root's row
            ' supplies the label. For example, product 120 with RootProductID 100 returns the
            ' label stored on row 100.
            row = blProduct.Select("ProductID=" & reValue)

            If row.Length > 0 Then
                intRootProductID = row(0)("RootProductID")

                row = blProduct.Select("ProductID=" & intRootProductID)

                If row.Length > 0 Then
                    pi = JalriTo.ProductInfor.GetInstance
                    pi.RootProductID = intRootProductID
                    pi.ProductLabel = row(0)("ProductLabel")

                    Return pi
                End If
            End If
        End If

        ' Also reached when either the product row or its root row is missing.
        Return Nothing
    End Function

    Public Overrides Function GetInventory() As System.Data.DataSet
        Return dsInventory
    End Function

    ''' <summary>
    ''' Inserts the location only when no row with that name is already loaded, then reloads the
    ''' collection from the DataManager's DataSet. It returns True either way.
    ''' </summary>
    Public Overrides Function AddLocation(ByVal locationName As String) As Boolean
        'Add a location to the location table
        _dm.QueryCriteria.Clear()
        ' Criteria are cleared first so this query is not narrowed by filters left over from
        ' InitORMObjects.
        locations = _dm.GetLocationCollection()
        If locations.FindByPropertyLocation(locationName) Is Nothing Then
            _dm.NewLocation(locationName)
        End If
        locations = _dm.GetLocationCollectionFromDataSet()
        Return True
    End Function
    ''' <summary>
    ''' Deletion is done entirely by the stored procedure; True is returned whatever it affected.
    ''' </summary>
    Public Overrides Function RemoveLocation(ByVal locationName As String) As Boolean
        StoredProcedures.usp_DeleteLocation(locationName)

        Return True
    End Function


    ''' <summary>
    ''' Get BlockingPanelOptions from "inventory" dataset 
    ''' </summary>
    ''' <param name="xpertid"></param>
    ''' <returns>is blocking panel options</returns>
    ''' <remarks>
    ''' It first find the ProductGroupingID from "TJProducts".
    ''' Then use the ProductGroupingID find the BlockingPanelOptions from "ProductGrouping"
    ''' </remarks>
    Public Function GetProductGroupingBlockingPanelOptions(ByVal xpertid As String) As Boolean
        ' Starts as Nothing so that non-TJ IDs reach the Return False below; Select itself returns
        ' an empty array, never Nothing.
        Dim tjProductRows() As DataRow = Nothing
        Dim productGroupRows() As DataRow
        Dim productGroupID As String

        ' IsATJProduct checks that the ID is numeric before it goes unquoted into the ProductID
        ' filter.
        If IsATJProduct(xpertid) Then
            tjProductRows = dsInventory.Tables(InventoryTables.TJProducts).Select("ProductID=" & xpertid)
        End If

        If tjProductRows Is Nothing Then
            Return False
        End If

        Dim dbProduct, dbProductGroup As DataRow
        ' Only the first product row and its first matching grouping row are used; the loops exit
        ' on their first Return.
        For Each dbProduct In tjProductRows
            productGroupID = dbProduct("ProductGroupingID")

            productGroupRows = dsInventory.Tables(InventoryTables.ProductGrouping).Select("ProductGroupingID=" & productGroupID)
            For Each dbProductGroup In productGroupRows
                Return dbProductGroup("BlockingPanelOptions")
            Next

        Next

        Return False
    End Function

    ''' <summary>
    '''get productGrouping by the given xpertid
    ''' </summary>
    ''' <param name="xpertid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetProductGrouping(ByVal xpertid As String) As String
        ' Returns the first matching product's ProductGroupingID as a string, or Nothing when no
        ' row matches, because Select gives an empty array and the loop never runs.
        Dim tjProductRows() As DataRow
        Dim dbProduct As DataRow

        tjProductRows = dsInventory.Tables(InventoryTables.TJProducts).Select("ProductID=" & xpertid)

        If tjProductRows Is Nothing Then
            Return Nothing
        End If

        For Each dbProduct In tjProductRows
            Return dbProduct("ProductGroupingID")
        Next

        Return Nothing
    End Function

    ''' <summary>
    '''get the ValueX'ValueY value from productgrouping table by the given xpertid 
    ''' </summary>
    ''' <param name="xpertid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetProductGroupingDimension(ByVal xpertid As String) As String
        ' Same two-step lookup as GetProductGroupingBlockingPanelOptions, but returns the
        ' grouping's Dimension. This one does not check that the ID is numeric first.
        Dim tjProductRows(), productGroupRows() As DataRow
        Dim dbProduct, dbProductGroup As DataRow
        Dim productGroupID As String

        tjProductRows = dsInventory.Tables(InventoryTables.TJProducts).Select("ProductID=" & xpertid)

        If tjProductRows Is Nothing Then
            Return Nothing
        End If

        For Each dbProduct In tjProductRows
            productGroupID = dbProduct("ProductGroupingID")

            productGroupRows = dsInventory.Tables(InventoryTables.ProductGrouping).Select("ProductGroupingID=" & productGroupID)
            For Each dbProductGroup In productGroupRows
                Return dbProductGroup("Dimension")
            Next
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Repeated calls are safe because GetReadOnlyData replaces dsInventory with a new DataSet, so
    ''' the relations below are never added twice to the same set.
    ''' </summary>
    Private Sub PopulateDB()
        'Retrieve all the data in the inventory,except inventory contents(STOCKONHAND table)
        GetReadOnlyData()

		Dim parentCol, childCol As DataColumn
		Dim relation As DataRelation

		parentCol = dsInventory.Tables(InventoryTables.ProductGrouping).Columns("ProductGroupingID")
		childCol = dsInventory.Tables(InventoryTables.TJProducts).Columns("ProductGroupingID")
		' Creating constraints makes ProductGroupingID unique in the grouping table and requires
		' each TJ product's grouping ID to exist there; data that breaks this makes the Add fail.
		relation = New DataRelation(InventoryTables.TJProducts_ProductGrouping_Relation, parentCol, childCol, True)
		dsInventory.Relations.Add(relation)

		' Reuses the grouping column as parent, so non-TJ products carry the same constraint.
		childCol = dsInventory.Tables(InventoryTables.NonTJProducts).Columns("ProductGroupingID")
		relation = New DataRelation(InventoryTables.NonTJProducts_ProductGrouping_Relation, parentCol, childCol, True)
		dsInventory.Relations.Add(relation)
	End Sub


    ''' <summary>
    ''' Add Product Item to Product Item table
    ''' </summary>
    ''' <param name="XpertId"></param>
    ''' <param name="Type"></param>
    ''' <param name="InStock"></param>
    ''' <param name="Allocated"></param>
    ''' <param name="Location"></param>
    ''' <remarks></remarks>
    Public Sub AddProductItem(ByVal XpertId As String, ByVal Type As String, ByVal InStock As Integer, ByVal Allocated As Integer, _
                    ByVal Location As String, ByVal um As String, Optional ByVal Length As Double = 0.0, Optional ByVal Series As String = " ")

        ' Quantities are added to a matching existing row first; a new row is created only when
        ' UpdateProductItem finds none.
        If Not UpdateProductItem(XpertId, Type, InStock, Allocated, Location, um, Length) Then

            If Type = IDType.TJProductType.ToString Then
                ' Stored lengths are always in millimetres after alignment; for example, 96 inches
                ' becomes 2438.4 mm before GetAlignedDecimalLength is applied.
                Dim lengthInMM As Double = uc.Convert(Length, um, UOM.millimeter.Description.ToString)

                lengthInMM = BlockingPanelOptionUtil.GetAlignedDecimalLength(lengthInMM)

                ' New TJ rows start unselected at version 1, with the incoming quantities taken as
                ' the opening InStock and Allocated.
                Dim newLength As TJProductItem = _dm.NewTJProductItem()

                With newLength
                    .ProductID = CType(XpertId, Integer)
                    .IsSelected = CType(0, Boolean)
                    .InStock = CType(InStock, Integer)
                    .Allocated = CType(Allocated, Integer)
                    .UnitOfMeasureID = UOM.millimeter.Description.ToString
                    .Length = CType(lengthInMM, Decimal)
                    .Location = Location
                    .Version = CType(1, Integer)
                End With
                'Update the latest information of TJProduct Item:tjProductItems
                tjProductItems = _dm.GetTJProductItemCollectionFromDataSet()
            Else                
                ' Reloading nonTJProductItems after the add makes the collection non-empty, so a
                ' later command in the same batch for this series and location updates this row
                ' through UpdateProductItem instead of creating a second one.
                Dim newLength As NonTJProductItem = _dm.NewNonTJProductItem()
                With newLength
                    .SupplierSeries = XpertId
                    .InStock = CType(InStock, Integer)
                    .Allocated = CType(Allocated, Integer)
                    .Location = Location
                    ' Series comes from the NonTJProducts row for this supplier series, not from
                    ' the Series argument. The row exists when called from AdjustProduct, because
                    ' GetIDType only returns NonTJProductType for series found in that table.
                    .Series = dsInventory.Tables(InventoryTables.NonTJProducts).Select("SupplierSeries='" & XpertId & "'")(0)("Series")
                End With

                'Update the latest info:nonTJProductItems
                nonTJProductItems = _dm.GetNonTJProductItemCollectionFromDataSet()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Update VELMENEX Product Item
    ''' </summary>
    ''' <param name="XpertId"></param>
    ''' <param name="Type"></param>
    ''' <param name="InStock"></param>
    ''' <param name="Allocated"></param>
    ''' <param name="Location"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateProductItem(ByVal XpertId As String, ByVal Type As String, ByVal InStock As Integer, ByVal Allocated As Integer, _
                    ByVal Location As String, ByVal um As String, Optional ByVal Length As Double = 0.0, Optional ByVal Series As String = " ") As Boolean
        ' Returns True when an existing row absorbed the change, and False to make AddProductItem
        ' create one. InStock and Allocated are deltas added to the stored values, so negative
        ' amounts reduce stock.
        If Type = IDType.TJProductType.ToString Then

            ' Reads rows from the DataManager's DataSet, so rows created earlier in the same batch
            ' are matched too.
            Dim tjItems As TJProductItemCollection = _
                CType(_dm.GetTJProductItemCollectionFromDataSet, TJProductItemCollection) _
                .FilterByProductID(XpertId) _
                .FilterByLocation(Location)

            For Each item As TJProductItem In tjItems
                Dim lengthInMM As Double = uc.Convert(Length, um, UOM.millimeter.Description.ToString)

                lengthInMM = BlockingPanelOptionUtil.GetAlignedDecimalLength(lengthInMM)

                ' Rows match when the stored millimetre length and the converted incoming length
                ' agree under BlockingPanelOptionUtil's feet-inch comparison; only the first
                ' matching row is changed.
                If BlockingPanelOptionUtil.IsDecimalLengthInFeetInchIdenfical(item.Length, lengthInMM) Then
                    item.InStock = item.InStock + CType(InStock, Integer)
                    item.Allocated = item.Allocated + CType(Allocated, Integer)
                    item.Location = Location
                    ' Each update raises Version by one.
                    item.Version += 1
                    Return True
                End If
            Next
        Else

            ' The field loaded by InitORMObjects is empty when no non-TJ rows exist for the batch
            ' yet, so the caller goes straight to creating one.
            If nonTJProductItems Is Nothing OrElse nonTJProductItems.Count = 0 Then
                Return False
            End If

            Dim nonTJItems As NonTJProductItemCollection = _
                CType(_dm.GetNonTJProductItemCollectionFromDataSet(), NonTJProductItemCollection) _
                .FilterBySupplierSeries(XpertId) _
                .FilterByLocation(Location)

            If nonTJItems Is Nothing OrElse nonTJItems.Count = 0 Then
                Return False
            End If

            ' Only the first row for the series and location is updated; length plays no part for
            ' non-TJ items.
            For Each item As NonTJProductItem In nonTJItems

                item.InStock = item.InStock + CType(InStock, Integer)
                ' A null Allocated is replaced by the incoming amount, since adding to a null
                ' value would not give a number.
                If item.Allocated.IsNull Then
                    item.Allocated = CType(Allocated, Integer)
                Else
                    item.Allocated = item.Allocated + CType(Allocated, Integer)
                End If
                item.Version += 1
                Return True
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' Commit the changes into Database
    ''' rollback changes if has error
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CommitChanges() As Boolean
        ' Exceptions are rethrown unchanged so AdjustProduct can tell SQL failures from other
        ' failures when it retries.
        Try
            _dm.CommitAll()

            Return True
        Catch ex As SqlException
            Throw ex
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Retrieve all the data in the inventory,except inventory contents(STOCKONHAND table)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetReadOnlyData()
		' The stored procedure's result sets are named by position below, so their order must
		' stay: grouping, TJ products, non-TJ products, series, locations.
		dsInventory = StoredProcedures.usp_GetInventory()

        dsInventory.Tables(0).TableName = InventoryTables.ProductGrouping
        dsInventory.Tables(1).TableName = InventoryTables.TJProducts
        dsInventory.Tables(2).TableName = InventoryTables.NonTJProducts
        dsInventory.Tables(3).TableName = InventoryTables.ProductSeries
        dsInventory.Tables(4).TableName = InventoryTables.Location
    End Sub

    ''' <summary>
    ''' Get the unitsize of given (series,width) from TJProductSeries
    ''' unitsize default to 1
    ''' </summary>
    ''' <param name="productID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetProductUnitSize(ByVal productID As String) As Integer
        Dim row() As DataRow
        Dim series As String
        Dim width As Decimal
		' Returned when the product is missing, lacks a series or width, or has no matching series
		' row.
		Dim unitSize As Integer = 1

		series = String.Empty

        '' Get series and width from tj product
        row = dsInventory.Tables(InventoryTables.TJProducts).Select("ProductID=" & productID)
		' Both Series and Width must be present, because the second lookup matches on both.
		If row.Length > 0 AndAlso (Not IsDBNull(row(0)("Series"))) AndAlso (Not IsDBNull(row(0)("Width"))) Then
            series = row(0)("Series").ToString
            width = row(0)("Width")

            '' Find unitsize from VELMENEX Product Series
            row = dsInventory.Tables(InventoryTables.ProductSeries).Select("ProductSeries='" & series & "' AND ProductWidth=" & width)
            ' The first matching series row's UserValue is the unit size.
            If row.Length > 0 Then

                '' Use user value as unit size
                Return row(0)("UserValue")
            End If
        End If

		Return unitSize  ' return default value of one
    End Function

    ''' <summary>
    ''' Check wether IDType within GlobalTJProduct/ProductSeries  table
    ''' </summary>
    ''' <param name="dtTable"></param>
    ''' <param name="strWhat"></param>
    ''' <param name="searchCol"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsExist(ByRef dtTable As DataTable, ByVal strWhat As String, ByVal searchCol As String) As Boolean
        ' Matches the column against a quoted value, so it compares as text.
        Dim rows() As DataRow

        rows = dtTable.Select(searchCol & "='" & strWhat & "'")

        If rows.Length > 0 Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Same quoted-value match as IsExist, used by GetIDType and IsATJProduct.
    ''' </summary>
    Public Function IsProductExist(ByVal dt As DataTable, ByVal colName As String, ByVal ID As String) As Boolean
        Dim row() As DataRow
        row = dt.Select(colName & "='" & ID & "'")

        If row.Length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' get the IDType of the given ID
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetIDType(ByVal ID As String) As String
		' Integer IDs are only checked against TJProducts, and other IDs only against
		' NonTJProducts. For example, "123" missing from TJProducts returns NonExistProduct even
		' if a supplier series "123" exists.
		Dim dt As DataTable

		''judge whether is tjproducttype
		Try
			'' Try to cast xpertId as integer
			Integer.Parse(ID)

			' Reached only when Integer.Parse succeeded; a parse failure jumps to the Catch, which
			' does the non-TJ lookup.
			dt = dsInventory.Tables(InventoryTables.TJProducts)

			' check if it is a VELMENEX product
			If IsProductExist(dt, "ProductID", ID) Then
				Return IDType.TJProductType.ToString
			End If
		Catch ex As Exception
			'' Not a VELMENEX product, try to find it in NON-TJProduct
			dt = dsInventory.Tables(InventoryTables.NonTJProducts)

			' Judge if it is a Non-VELMENEX product
			If IsProductExist(dt, "SupplierSeries", ID) Then
				Return IDType.NonTJProductType.ToString
			End If
		End Try

		' Returned for any ID found in neither table.
		Return IDType.NonExistProduct.ToString
	End Function

    ''' <summary>
    ''' Converts millimetres to inches first, then formats them as feet, inches and sixteenths; for
    ''' example, 304.8 mm becomes 12 inches before formatting.
    ''' </summary>
    Private Function ConvertMillimeterToFeet(ByVal num As Double) As String
        num = uc.Convert(num, UOM.millimeter.Description.ToString, UOM.inch.Description.ToString)

        Dim stringConvert As StringDimenConvert = StringDimenConvert.GetInstance()

        Return stringConvert.FormatInchesToFootInchSixteenths(num)
    End Function

    ''' <summary>
    ''' check whether is a tj product
    ''' </summary>
    ''' <param name="paramProductID">ProductID or Product Series</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsATJProduct(ByVal paramProductID As String) As Boolean
        ' Non-numeric IDs are rejected before the ProductID filter, which would otherwise compare
        ' an integer column with text.
        If Not IsNumeric(paramProductID) Then
            Return False
        End If

        Return IsProductExist(dsInventory.Tables(InventoryTables.TJProducts), "ProductID", paramProductID)
    End Function

    ''' <summary>
    ''' Loads every item row whose ID is in the batch's TJ or non-TJ ID list and whose location is
    ''' in the batch's location list. These are the rows UpdateProductItem and the lock request work
    ''' on.
    ''' </summary>
    Private Sub InitORMObjects(ByVal inventoryChanges As ArrayList)
        Dim tjProductIDList As New ArrayList
        Dim nonTJProductIDList As New ArrayList
        Dim locationName As New ArrayList
        Dim sqlCmd As EmissaryCommand
        ' Also sets each command's productIDType. IDs and locations are kept distinct, and
        ' locations are collected even for commands whose product exists in neither table.
        For Each sqlCmd In inventoryChanges
            sqlCmd.productIDType = GetIDType(sqlCmd.productID)

            If sqlCmd.productIDType = IDType.TJProductType.ToString Then
                If Not tjProductIDList.Contains(sqlCmd.productID) Then
                    tjProductIDList.Add(sqlCmd.productID)
                End If
            ElseIf sqlCmd.productIDType = IDType.NonTJProductType.ToString Then
                If Not nonTJProductIDList.Contains(sqlCmd.productID) Then
                    nonTJProductIDList.Add(sqlCmd.productID)
                End If
            End If

            If Not locationName.Contains(sqlCmd.Location) Then
                locationName.Add(sqlCmd.Location)
            End If
        Next

        'init the orm object
        _dm.QueryCriteria.Clear()
        ' The ID and location filters are applied separately, so a row for one command's product
        ' at another command's location is loaded as well.
        _dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, tjProductIDList, MatchType.In)
        _dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Location, locationName, MatchType.In)
        tjProductItems = _dm.GetTJProductItemCollection


        ' Criteria are cleared between the two queries so the TJ filters do not carry over.
        _dm.QueryCriteria.Clear()
        _dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries, nonTJProductIDList, MatchType.In)
        _dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.Location, locationName, MatchType.In)
        nonTJProductItems = _dm.GetNonTJProductItemCollection
    End Sub

    ''' <summary>
    ''' Returns True without locking when the batch has no existing non-TJ item rows, for example
    ''' when it has only TJ commands. Otherwise it returns whether the lock manager granted every
    ''' requested row.
    ''' </summary>
    Private Function GetLocksOnNonCuttableProducts(ByVal inventoryChanges As ArrayList) As Boolean
        '' determine nontj product ids
        Dim nonTJProductIDList As New ArrayList
        Dim sqlCmd As EmissaryCommand
        For Each sqlCmd In inventoryChanges
            sqlCmd.productIDType = GetIDType(sqlCmd.productID)

            If sqlCmd.productIDType = IDType.NonTJProductType.ToString Then
                If Not nonTJProductIDList.Contains(sqlCmd.productID) Then
                    nonTJProductIDList.Add(sqlCmd.productID)
                End If
            End If
        Next

        '' prepare for lock request

        '' Get list of nontj product items
        Dim productItemIDList As New ArrayList 'of nontjproduct items
        Dim productID As String
        Dim items As NonTJProductItemCollection
        Dim item As NonTJProductItem
        For Each productID In nonTJProductIDList

            ' Relies on nonTJProductItems from InitORMObjects, so it must run after that call
            ' within the same attempt.
            items = CType(nonTJProductItems, NonTJProductItemCollection).FilterBySupplierSeries(productID)
            For Each item In items
                productItemIDList.Add(item.ProductItemID)
            Next
        Next

        Dim requests As New Hashtable
        ' The request is keyed by the item table name with the list of item IDs to lock.
        If productItemIDList.Count > 0 Then
            requests.Add(InventoryTables.NonTJProductItem, productItemIDList)
        End If

        If requests.Count > 0 Then
            ' The result is kept in the locks field so AdjustProduct can release it after commit
            ' or in Finally.
            locks = Me.alock.GetLock(requests)
            Return locks.Success
        End If

        Return True
    End Function


#Region "Members"

    ''' <summary>
    ''' Bound to PopulateDB and registered in the constructor, so a global-setting refresh rebuilds
    ''' dsInventory.
    ''' </summary>
    Private refreshGolbalSetting As New ConfigValueFacade.RefreshGlobalSetting_Delegate(AddressOf PopulateDB)

#End Region

End Class

''' <summary>
''' Shared names that tie together the DataSet table names given by GetReadOnlyData, the relation
''' names added by PopulateDB and the lock request key.
''' </summary>
Public Class InventoryTables
    Public Shared ProductGrouping As String = "ProductGrouping"
    Public Shared TJProducts As String = "TJProduct"
    Public Shared NonTJProducts As String = "NonTJProduct"

    Public Shared TJProducts_ProductGrouping_Relation As String = "TJProducts_ProductGrouping_Relation"
    Public Shared NonTJProducts_ProductGrouping_Relation As String = "NonTJProducts_ProductGrouping_Relation"
    
    Public Shared Location As String = "Location"
    Public Shared TJProductItem As String = "TJProductItem"
    Public Shared NonTJProductItem As String = "NonTJProductItem"
    Public Shared ProductSeries As String = "ProductSeries"
End Class
