/*
 * Reads and writes inventory items of two kinds, told apart only by whether a product ID is
 * numeric: numeric IDs map to TJProductItem records, and other IDs map to NonTJProductItem records
 * matched by supplier series. Reads come from stored procedures or DataManager queries and return
 * either DataSets with relations added or BindingLists of Product. Deletes and updates first take
 * a lock on the item IDs, then change records through the DataManager, call CommitAll and release
 * the lock in a finally block. A SqlException becomes a false result. UpdateProducts must fill
 * qtyTable through SortProductItems before it calls either update method, because both methods
 * read that shared table.
 */
namespace JalriTo.optifab
{
	using MimeRia.Infrastructure.JalriTo;
	using OrmLib;
	using System;
	using System.Data;
    using System.Data.SqlClient;
    using System.Collections;
    using System.ComponentModel;


	public class InventoryPersistenceManager
	{
		/// <summary>
		/// Shared by all methods. Each query clears QueryCriteria first, so conditions from an
		/// earlier call do not carry into the next one. Both update methods assign a new
		/// DataManager here, and that instance then serves every later call on this object.
		/// </summary>
		private DataManager dm = new DataManager( Config.Dsn);
		/// <summary>
		/// Lock manager used by the delete and update paths; the add paths write without taking a
		/// lock.
		/// </summary>
		private ILock alock = LockFactory.GetLockMgr( LockFactory.OptiFabLockMgr, Config.Dsn );
        /// <summary>
        /// Maps a length string to the summed stock and allocation of that length. SortProductItems
        /// rebuilds it, and the update methods read it later, so the two calls must run in that
        /// order on the same instance.
        /// </summary>
        private Hashtable qtyTable;

        public InventoryPersistenceManager()
		{

		}

		public DataSet GetProductsWithItems()
		{
            // BuildRelationship expects at least three tables in the result, each with a
            // ProductGroupingID column.
            DataSet dsInventory = StoredProcedures.usp_GetProductsWithItems();
			BuildRelationship(dsInventory);
            return dsInventory;
		}


        public BindingList<string> GetLocations()
        {
            BindingList<string> blLocations = new BindingList<string>();

            dm.QueryCriteria.Clear();
            // The cleared criteria mean every location is fetched; the list keeps the collection's
            // order.
            LocationCollection coll = dm.GetLocationCollection( FetchPath.Location);

            foreach (Location l in coll)
            {
                blLocations.Add(l.PropertyLocation);
            }
            return blLocations;
        }

        // format of pID: 1234, DL-179
        public BindingList<JalriTo.Product> GetProductItems(string ProudctID)
        {
            int ID;
            string modelNo;
            int	productID;
            DataSet ds;
            BindingList<JalriTo.Product> plist = new BindingList<JalriTo.Product>();

            // "1234, DL-179" splits into two parts and takes the non-TJ path with ID 1234 and
            // model "DL-179". "1234" stays one part and takes the TJ path. Any parts after the
            // second are ignored, and a first part that is not a number throws in int.Parse.
            string[] sID = ProudctID.Split(',');

            if (sID.Length > 1)
            {
                ID = int.Parse(sID[0].Trim());
                modelNo = sID[1].Trim();
                ds = StoredProcedures.usp_GetProductItems(ID, modelNo);

                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    JalriTo.Product p = new JalriTo.Product();

                    // Only InStock, Allocated and OrderTo fall back to 0 when null. The four
                    // columns cast below have no null check, so a DBNull in any of them throws
                    // InvalidCastException.
                    if( dr["InStock"] == DBNull.Value )
                        p.InStock = 0;
                    else
                        p.InStock = (int) dr["InStock"];
                    
                    if (dr["Allocated"] == DBNull.Value)
                        p.Allocated = 0;
                    else
                        p.Allocated = (int) dr["Allocated"];

                    if (dr["OrderTo"] == DBNull.Value)
                        p.OrderTo = 0;
                    else
                        p.OrderTo = (int) dr["OrderTo"];


                    // The supplier series becomes ProductID, which is the same value the non-TJ
                    // write paths match against SupplierSeries.
                    p.ProductID = (string) dr["SupplierSeries"];
                    p.Location = (string) dr["Location"];
                    p.ProductDescription = (string) dr["Series"];
                    p.ProductItemID = (int) dr["ProductItemID"];
                    plist.Add(p);                
                }
            }
            else
            {
                //TJProduct Items
                dm.QueryCriteria.Clear();
                // Convert.ToInt32 throws FormatException when the text is not an integer.
                productID = Convert.ToInt32(sID[0].Trim());
                dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, productID);

                TJProductItemCollection pics = dm.GetTJProductItemCollection(FetchPath.TJProductItem.TJProduct);

                foreach (TJProductItem pi in pics)
                {
                    Product p = new Product();
                    // Converting the numeric ID back to text keeps it numeric, so IsaTJProduct
                    // routes this item to the TJ paths when it is passed back in.
                    p.ProductID  = ((int)pi.ProductID).ToString();
                    if (pi.InStock.IsNull)
                        p.InStock = 0;
                    else
                        p.InStock = (int)pi.InStock;

                    if (pi.Allocated.IsNull)
                        p.Allocated = 0;
                    else
                        p.Allocated = (int)pi.Allocated;

                    // A null length becomes 0, so such an item falls into the same group as
                    // zero-length items in SortProductItems.
                    if (pi.Length.IsNull)
                        p.DecimalLength = 0;
                    else
                        p.DecimalLength = (decimal) pi.Length;

                    if (pi.OrderTo.IsNull)
                        p.OrderTo = 0;
                    else
                        p.OrderTo = (int)pi.OrderTo;

                    p.Location = pi.Location;
                    p.ProductItemID = pi.ProductItemID;
                    plist.Add(p);
                }
            }

            return plist;
        }


        public DataSet GetAllProducts()
        {
            // Uses the same table naming and relations as GetProductsWithItems.
            DataSet dsInventory = StoredProcedures.usp_GetAllProducts();
            BuildRelationship(dsInventory);
            return dsInventory;
        }

		/// <summary>
		/// Takes the product rows to delete; their item IDs are deleted. Item IDs of the two kinds
		/// overlap, so the type of the whole list is chosen from its first row's product ID only.
		/// An empty list throws, and a mixed list is handled entirely as the first row's type.
		/// </summary>
		public bool DeleteProducts(ArrayList pIDlist)
		{
			bool success = false;
            ArrayList productItemIDs = new ArrayList();
            foreach (JalriTo.Product p in pIDlist)
            {
                productItemIDs.Add(p.ProductItemID);
            }
            if( IsaTJProduct(((JalriTo.Product)pIDlist[0]).ProductID))
            {
                success = DeleteTJProduct(productItemIDs);
            }
            else
            {
                success = DeleteNonTJProduct(productItemIDs);
            }
            return success;
		}

        /// <summary>
        /// Only the first item's ProductID picks the TJ or non-TJ path for the whole list. An empty
        /// list passes the helper calls and then throws at plist[0].
        /// </summary>
        public bool UpdateProducts(BindingList<JalriTo.Product> plist)
		{
			bool success = false;
            // The item IDs are what gets locked, and the product IDs decide which records are
            // loaded for matching.
            ArrayList productItemIDs = GetProductItemIDs( plist );
            ArrayList productIDs = GetProductIDs( plist );

            // This call must stay ahead of the update call, because it fills qtyTable, which the
            // update reads.
            SortProductItems(plist);

            if (IsaTJProduct(plist[0].ProductID))
            {
                success = UpdateTJProduct( productItemIDs, productIDs, plist);
            }
            else
            {
                success = UpdateNonTJProduct(productItemIDs, productIDs, plist);
            }
            return success;
		}

        public bool AddProduct( JalriTo.Product p )
        {
            // When IsProductExist finds a match, it writes the matching record's ProductItemID
            // into p.
            bool success = false;

            //check is it an existing product with same location and length
            if (IsProductExist(p))
            {
                //SortTJProductItems in one location for the product id
                BindingList<Product> plist = new BindingList<Product>();
                // With p as the only item, the update zeroes the matched record and then sets its
                // quantities to p's own values. For example, a record holding stock 10 that is
                // matched by p with stock 4 ends with stock 4.
                plist.Add(p);
                success = UpdateProducts(plist);
            }
            else if (IsaTJProduct(p.ProductID))
            {
                // Reached only when no record matches, so a new row is inserted.
                success = AddNewTJProductItem(p);
            }
            else 
            {
                success = AddNewNonTJProductItem(p);
            }

            return success;
        }
        #region private methods
        /// <summary>
        /// Renames the first three tables to the InventoryTables names, then links ProductGrouping
        /// to the other two by ProductGroupingID. Because both relations are created with
        /// constraints, adding one fails if parent IDs repeat or a child ID has no parent row.
        /// </summary>
        private void BuildRelationship(DataSet dsInventory)
        {
            DataColumn parentCol = null;
            DataColumn childCol = null;
            DataRelation r = null;

            dsInventory.Tables[0].TableName = InventoryTables.ProductGrouping;
            dsInventory.Tables[1].TableName = InventoryTables.TJProducts;
            dsInventory.Tables[2].TableName = InventoryTables.ProductGroupToNonTJProductModelMap;

            parentCol = dsInventory.Tables[InventoryTables.ProductGrouping].Columns["ProductGroupingID"];
            childCol =  dsInventory.Tables[InventoryTables.TJProducts].Columns["ProductGroupingID"];
            r = new DataRelation(InventoryTables.TJProducts_ProductGrouping_Relation,parentCol, childCol, true);
            dsInventory.Relations.Add(r);

            parentCol = dsInventory.Tables[InventoryTables.ProductGrouping].Columns["ProductGroupingID"];
            childCol = dsInventory.Tables[InventoryTables.ProductGroupToNonTJProductModelMap].Columns["ProductGroupingID"];
            r = new DataRelation(InventoryTables.ProductGrouping_NonTJModel_Relation, parentCol, childCol, true);
            dsInventory.Relations.Add(r);
        }

		/// <summary>
		/// A TJ item matches on product ID, length and location, while a non-TJ item matches on
		/// supplier series and location only. On a match, the found record's ProductItemID is
		/// written into p, and the caller relies on this.
		/// </summary>
		private bool IsProductExist( Product p)
		{
			dm.QueryCriteria.Clear();
            if(IsaTJProduct(p.ProductID))
            {
                dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, p.ProductID);
                dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Length, p.DecimalLength);
                dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Location, p.Location);

                // Null here means no record met all three conditions.
                TJProductItem pi = dm.GetTJProductItem();

                if (pi == null)
                    return false;
                else
                {
                    p.ProductItemID = pi.ProductItemID;
                    return true;
                }
            }
            else
            {
                //check where Length is only consideration for TJProduct
                dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries, p.ProductID);
                dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.Location, p.Location);

                NonTJProductItem pi = dm.GetNonTJProductItem();

                if (pi == null)
                    return false;
                else
                {
                    p.ProductItemID = pi.ProductItemID;
                    return true;
                }
            }
		}

        /// <summary>
        /// Uses the Visual Basic IsNumeric check, so "1234" counts as TJ and "DL-179" does not.
        /// </summary>
        private bool IsaTJProduct(string ProductID)
        {
            if (Microsoft.VisualBasic.Information.IsNumeric(ProductID))
                return true;
            else
                return false;
        }

       
        /// <summary>
        /// Returns one entry per product in list order, duplicates included.
        /// </summary>
        private ArrayList GetProductItemIDs(BindingList<JalriTo.Product> plist)
        {
            ArrayList pItems = new ArrayList();

            foreach (JalriTo.Product p in plist)
            {
                pItems.Add(p.ProductItemID);
            }

            return pItems;
        }

        /// <summary>
        /// Also keeps list order and duplicates; the update paths use these IDs as a Contained
        /// (IN-style) filter.
        /// </summary>
        private ArrayList GetProductIDs(BindingList<JalriTo.Product> plist)
        {
            ArrayList pItems = new ArrayList();

            foreach (JalriTo.Product p in plist)
            {
                pItems.Add(p.ProductID);
            }

            return pItems;
        }

        /// <summary>
        /// Groups the items by the text of their length and sums stock and allocation per group
        /// into qtyTable. For example, lengths 2.5 (stock 3, allocated 1), 2.5 (stock 5) and 3.0
        /// (stock 2) give "2.5" → 8/1 and "3.0" → 2/0. Decimal text keeps its scale, so 2.5 and
        /// 2.50 become separate keys.
        /// </summary>
        private void SortProductItems( BindingList<JalriTo.Product> plist)
        {
            //Sort by length in diffrent locations
            qtyTable = new Hashtable();
            Hashtable groupedItems = new Hashtable();
            ArrayList pItemGroup;

            foreach (JalriTo.Product p in plist)
            {
                if (groupedItems.Contains(p.DecimalLength.ToString()))
                {
                    pItemGroup = (ArrayList)groupedItems[p.DecimalLength.ToString()];
                    pItemGroup.Add(p);
                }
                else
                {
                    pItemGroup = new ArrayList();
                    pItemGroup.Add(p);
                    groupedItems.Add(p.DecimalLength.ToString(), pItemGroup);
                }
            }

            foreach (DictionaryEntry group in groupedItems)
            {
                ArrayList productItems = (ArrayList)group.Value;
                int allocSum = 0;
                int stockSum = 0;
                foreach (JalriTo.Product p in productItems)
                {
                    stockSum += p.InStock;
                    allocSum += p.Allocated;
                }

                QtyValue qty = new QtyValue();
                qty.Allocated = allocSum;
                qty.InStock = stockSum;
                // Each key is unique because it comes from the distinct keys of groupedItems, so
                // Add cannot collide.
                qtyTable.Add(group.Key, qty);
            }
        }
        
        /// <summary>
        /// Does not remove rows. It sets InStock and Allocated to zero on every listed TJ item. If
        /// the lock cannot be taken, nothing is read and the method returns false.
        /// </summary>
        private bool DeleteTJProduct(ArrayList IDs)
		{
			bool success = true;
			OptifabLock aLock = alock.GetLock( LockResource.TJProductItem,IDs);

			if (aLock.Success)
			{
				try
				{
					dm.QueryCriteria.Clear();
					dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductItemID, IDs, MatchType.Contained);
					// Only items whose ProductItemID is in IDs are loaded.
					TJProductItemCollection TJProductItems = dm.GetTJProductItemCollection(FetchPath.TJProductItem);

					foreach (TJProductItem TJprodItem in TJProductItems)
					{
						TJprodItem.InStock = 0;
						TJprodItem.Allocated = 0;
					}

                    dm.CommitAll();
				}

                catch (SqlException ex)
				{
					success = false;
				}
				finally
				{
					if (aLock.Success) 
						alock.ReleaseLock(aLock);
				}
			}
			else 
			{
				success = false;
			}

			return success;
       }

        /// <summary>
        /// Unlike the TJ path, this removes the listed non-TJ rows and commits the deletions.
        /// </summary>
        private bool DeleteNonTJProduct(ArrayList IDs)
        {
            bool success = true;
            ArrayList pToDelete = new ArrayList();
            OptifabLock aLock = alock.GetLock(LockResource.NonTJProductItem, IDs);

            if (aLock.Success)
            {
                try
                {
                    dm.QueryCriteria.Clear();
                    dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.ProductItemID, IDs, MatchType.Contained);
                    NonTJProductItemCollection NonTJProductItems = dm.GetNonTJProductItemCollection(FetchPath.NonTJProductItem);

                    // The items are gathered into a separate list and deleted in a second loop, so
                    // the fetched collection is not enumerated while Delete runs on its members.
                    foreach (NonTJProductItem p in NonTJProductItems)
                    {
                        pToDelete.Add(p);
                    }

                    foreach (NonTJProductItem prod in pToDelete)
                    {
                        prod.Delete();
                    }

                    dm.CommitAll();
                }

                catch (SqlException ex)
                {
                    success = false;
                }

                finally
                {
                    if (aLock.Success)
                        alock.ReleaseLock(aLock);
                }
            }
            else
            {
                success = false;
            }

            return success;
        }


        /// <summary>
        /// Every total is moved to the first item's location. For each length group, the method
        /// finds or picks one record at that location and gives it the group total. The other
        /// listed records of that length end with zero stock and allocation but are not deleted.
        /// </summary>
        private bool UpdateTJProduct(ArrayList pItemsIDs, ArrayList pIDs, BindingList<JalriTo.Product> plist)
		{
            string location = plist[0].Location;
            dm = new DataManager(Config.Dsn); 
			
            bool success = true;

            Hashtable productItemIDTbl = new Hashtable();
            foreach (JalriTo.Product p in plist)
            {
                // Hashtable.Add throws on a repeated ProductItemID, and this happens before any
                // lock is taken.
                productItemIDTbl.Add(p.ProductItemID.ToString(), p);
            }


			OptifabLock aLock = alock.GetLock( LockResource.TJProductItem, pItemsIDs);

			// Nothing is read or changed unless the lock is held. The finally block frees the lock
			// even if loading fails.
			if (aLock.Success)
			{
				try
				{
				dm.QueryCriteria.Clear();
                // Loads every item of the listed products, not only the listed items, so unlisted
                // records at the target location can also receive totals.
                dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, pIDs, MatchType.Contained);
                TJProductItemCollection items = dm.GetTJProductItemCollection();
                TJProductItem pi;
                // Every listed record is cleared first. Its quantity then counts only through the
                // group total, and is not added a second time.
                foreach (JalriTo.Product p in plist)
                {
                    pi = items.FindByProductItemID(p.ProductItemID);
                    pi.Allocated = 0;
                    pi.InStock = 0;
                }

                foreach (DictionaryEntry entry in qtyTable)
                {
                    string length = (string) entry.Key;
                    QtyValue qty = (QtyValue) qtyTable[length];


                    TJProductItemCollection filtered = items.FilterByLength(length);
                    filtered = filtered.FilterByLocation(location);                   

                    // Example with target location X: listed A (X, 2.5, stock 3) and B (Y, 2.5,
                    // stock 5) are both zeroed, and A, being listed, is set to 8. If the only 2.5
                    // record at X were an unlisted C with stock 2, C would be raised to 10 while A
                    // and B stay at zero.
                    if (filtered.Count == 1)
                    {//modify existing inventory

                        //discounting overlapping inventories
                        string sKey = filtered[0].ProductItemID.ToString();
                        if (productItemIDTbl.ContainsKey(sKey))
                        {
                            filtered[0].InStock = qty.InStock;
                            filtered[0].Allocated = qty.Allocated;
                        }
                        else
                        {
                            filtered[0].InStock += qty.InStock;
                            filtered[0].Allocated += qty.Allocated;
                        }
                    }
                    else
                    {//add new existing inventory                       
                        TJProductItemCollection diffLocationItems = items.FilterByLength(length);
                        
                        TJProductItem p = null;
                        foreach (TJProductItem pt in diffLocationItems)
                        {
                            if (productItemIDTbl.ContainsKey(pt.ProductItemID.ToString()))
                            {
                                p = pt;
                                break; 
                            }
                        }
                       
                        p.Location = location;
                        p.InStock = qty.InStock;
                        p.Allocated = qty.Allocated;
                    }
                }

                    dm.CommitAll();
                }
                catch (SqlException ex)
                {
                    success = false;
                }
                finally
                {
                    if (aLock.Success)
                        alock.ReleaseLock(aLock);
                }

            }
            else
            {
                success = false;
            }

            return success;
		}

        /// <summary>
        /// Follows the same steps as UpdateTJProduct, but matches items by supplier series and then
        /// deletes every loaded item left with zero stock and zero allocation.
        /// </summary>
        private bool UpdateNonTJProduct(ArrayList pItemsIDs, ArrayList pIDs, BindingList<JalriTo.Product>  plist)
        {
            string location = plist[0].Location;
            dm = new DataManager(Config.Dsn); 
            bool success = true;


            Hashtable productItemIDTbl = new Hashtable();
            foreach (JalriTo.Product p in plist)
            {
                productItemIDTbl.Add(p.ProductItemID.ToString(), p);
            }

            OptifabLock aLock = alock.GetLock( LockResource.NonTJProductItem, pItemsIDs);
            

            if (aLock.Success)
            {
                try
                {
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries, pIDs, MatchType.Contained);
                // Loads all items of the listed supplier series, so unlisted records can also
                // receive totals or be deleted.
                NonTJProductItemCollection items = dm.GetNonTJProductItemCollection();
                
                foreach (JalriTo.Product p in plist)
                {
                    NonTJProductItem pi = items.FindByProductItemID(p.ProductItemID);
                    pi.Allocated = 0;
                    pi.InStock = 0;
                }

                foreach (DictionaryEntry entry in qtyTable)
                {
                    string length = (string)entry.Key;
                    QtyValue qty = (QtyValue)qtyTable[length];


                    // Length plays no part in matching here. The filter is by location only, so
                    // every length group in qtyTable targets the same records.
                    NonTJProductItemCollection filtered = items.FilterByLocation(location);

                    if (filtered.Count == 1)
                    {//modify existing inventory

                        //discounting overlapping inventories
                        string sKey = filtered[0].ProductItemID.ToString();
                        if (productItemIDTbl.ContainsKey(sKey))
                        {
                            filtered[0].InStock = qty.InStock;
                            filtered[0].Allocated = qty.Allocated;
                        }
                        else
                        {
                            filtered[0].InStock += qty.InStock;
                            filtered[0].Allocated += qty.Allocated;
                        }
                    }
                    else
                    {//add new existing inventory                       
                        // When the target location has no record, or has more than one, the first
                        // listed item of the series is moved there, whatever its length.
                        NonTJProductItemCollection diffLocationItems = items;

                        NonTJProductItem p = null;
                        foreach (NonTJProductItem pt in diffLocationItems)
                        {
                            if (productItemIDTbl.ContainsKey(pt.ProductItemID.ToString()))
                            {
                                p = pt;
                                break;
                            }
                        }

                        p.Location = location;
                        p.InStock = qty.InStock;
                        p.Allocated = qty.Allocated;
                    }
                }

                // Example with target X: A at X (stock 3) becomes 8, and B at Y (stock 5) ends at
                // 0/0 and is deleted. Any loaded record that already held zero stock and zero
                // allocation is deleted as well.
                ArrayList itemsToDelete = new ArrayList();
                foreach (NonTJProductItem p in items)
                {
                    if (p.InStock == 0 && p.Allocated == 0)
                        itemsToDelete.Add(p);
                }

                foreach (NonTJProductItem p in itemsToDelete)
                {
                    p.Delete();
                }

                    dm.CommitAll();
                }
                catch (SqlException ex)
                {
                    success = false;
                }
                finally
                {
                    if (aLock.Success)
                        alock.ReleaseLock(aLock);
                }

            }
            else
            {
                success = false;
            }

            return success;
        }

		/// <summary>
		/// Inserts a new record with no lock and no existence check. Only a SqlException from
		/// CommitAll returns false.
		/// </summary>
		private bool AddNewTJProductItem( JalriTo.Product p )
		{
			bool success = true;
			
			dm.QueryCriteria.Clear();

			TJProductItem prodItem = dm.NewTJProductItem();
			prodItem.Location = p.Location;
			prodItem.InStock = p.InStock;
			prodItem.Allocated = p.Allocated;
			prodItem.Length = p.DecimalLength;
			// int.Parse runs outside the try block, so a product ID that is not an integer throws
			// FormatException to the caller instead of returning false.
			prodItem.ProductID = int.Parse(p.ProductID);
            prodItem.OrderTo = p.OrderTo;

			try
			{
				dm.CommitAll();
			}
			catch (SqlException ex)
			{
				success=false;
			}

			return success;
		}

        /// <summary>
        /// Mirrors the read mapping in GetProductItems: ProductID is stored as SupplierSeries and
        /// ProductDescription as Series. No length is stored for this kind of item.
        /// </summary>
        private bool AddNewNonTJProductItem(JalriTo.Product p)
        {
            bool success = true;

            dm.QueryCriteria.Clear();

            NonTJProductItem prodItem = dm.NewNonTJProductItem();
            prodItem.Location = p.Location;
            prodItem.InStock = p.InStock;
            prodItem.Allocated = p.Allocated;
            prodItem.SupplierSeries = p.ProductID;
            prodItem.OrderTo = p.OrderTo;
            prodItem.Series = p.ProductDescription;
            try
            {
                dm.CommitAll();
            }
            catch (SqlException ex)
            {
                success = false;
            }

            return success;
        }

        #endregion

        /// <summary>
        /// Stores one length group's summed stock and allocation, built by SortProductItems and
        /// read by both update methods.
        /// </summary>
        private sealed class QtyValue
        {
            private int inStock;
            private int allocated;

            public int InStock
            {
                get { return inStock; }
                set { inStock = value; }
            }

            public int Allocated
            {
                get { return allocated; }
                set { allocated = value; }
            }
        }
		
	}

	/// <summary>
	/// Holds table and relation names as constants, and the private constructor prevents instances.
	/// BuildRelationship uses the ProductGrouping, TJProducts and
	/// ProductGroupToNonTJProductModelMap names, plus two of the relation names.
	/// </summary>
	public sealed class InventoryTables
	{
		private InventoryTables(){}
	
		public static readonly string ProductGrouping					= "dbo.ProductGrouping";
		public static readonly string TJProducts						= "dbo.TJProduct";
		public static readonly string NonTJProducts						= "dbo.NonTJProduct";
		public static readonly string TJProducts_ProductGrouping_Relation = "TJProducts_ProductGrouping_Relation";
		public static readonly string NonTJProducts_ProductGrouping_Relation = "NonTJProducts_ProductGrouping_Relation";
		public static readonly string Location							= "dbo.Location";
		public static readonly string TJProductItem						= "dbo.TJProductItem";
		public static readonly string NonTJProductItem					= "dbo.NonTJProductItem";
		public static readonly string ProductGroupToNonTJProductModelMap = "ProductGroupToNonTJProductModelMap";
		public static readonly string TJProductItem_Location_Relation	= "TJProductItem_Location_Relation";
		public static readonly string TJProducts_TJProductItems_Relation = "TJProducts_TJProductItems_Relation";
		public static readonly string NonTJProducts_NonTJProductItems_Relation = "NonTJProducts_NonTJProductItems_Relation";
		public static readonly string NonTJProductItem_Location_Relation = "NonTJProductItem_Location_Relation";
		public static readonly string	ProductGrouping_NonTJModel_Relation = "ProductGrouping_NonTJModel_Relation";
		public static readonly string TJProducts_with_Inventory = "TJProducts_with_Inventory";
		public static readonly string NonTJProducts_with_Inventory = "NonTJProducts_with_Inventory";
		public static readonly string ProductGroups_to_TJProducts_with_Inventory_Relation = "ProductGroups_to_TJProducts_with_Inventory_Relation";
		public static readonly string ProductGroups_to_NonTJProducts_with_Inventory_Relation = "ProductGroups_to_NonTJProducts_with_Inventory_Relation";
		public static readonly string ProductSeries		= "dbo.ProductSeries";
	}

}
