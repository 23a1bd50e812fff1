/*
 * Stores inventory rows for products with numeric IDs in the TJProductItem table through an ORM
 * DataManager, and uses a lock manager so that concurrent editors do not overwrite each other.
 * Deletes and updates lock the affected product item IDs, compare each caller's version with the
 * stored Version, and increment Version on every row they change. Updates zero the edited rows and
 * then place the quantities for each length onto one existing row, a chosen master row or a new
 * row. Add and lookup first normalize the length with SyncDecimalLength, and every lock that was
 * taken is released in a finally block.
 */
using System;
using System.Data.SqlClient;
using System.Collections;
using System.ComponentModel;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    public class TJProductInventoryPersistenceManager : InventoryPersistenceAbstractManager
    {
        /// <summary>
        /// Protected, so instances come from GetInstance, which returns a new object on each call
        /// with no shared state.
        /// </summary>
        protected TJProductInventoryPersistenceManager() { }

        public static TJProductInventoryPersistenceManager GetInstance()
        {
            return new TJProductInventoryPersistenceManager();
        }

        /// <summary>
        /// Locks the product item IDs of every product in the list and returns the lock as is.
        /// Callers read Success and Message from it, and it is not released here.
        /// </summary>
        public override OptifabLock GetLock(BindingList<InventoryProduct> plist)
        {
            ArrayList productItemIDs = GetProductItemIDs(plist);
            ILock lockManager = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            return lockManager.GetLock(LockResource.TJProductItem, productItemIDs);
        }

        public override bool CanProcessProduct(InventoryProduct p)
        {
            // Only products whose ProductID passes the Visual Basic numeric test are handled here,
            // because other methods parse it with int.Parse. For example, "42" passes and "AB12"
            // does not.
            if (Microsoft.VisualBasic.Information.IsNumeric(p.ProductID))
            {
                return true;
            }
            return false;
        }

        public override UpdateResult AddProduct(InventoryProduct p)
        {
            UpdateResult result = new UpdateResult();
            DataManager dm = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);
            // Removes any criteria left on the data manager by an earlier query.
            dm.QueryCriteria.Clear();

            // Normalizes the length first, so the inserted row holds the same value that
            // IsProductExist will later compare against.
            SyncDecimalLength(p);

            // Creates a pending row in the manager's dataset, and CommitAll inserts it.
            TJProductItem pi = dm.NewTJProductItem();
            pi.Location = p.Location;
            pi.InStock = p.InStock;
            pi.Allocated = p.Allocated;
            pi.Length = p.DecimalLength;
            pi.ProductID = int.Parse(p.ProductID);
            pi.OrderTo = p.OrderTo;

            try
            {
                // Any SqlException from the insert is reported to the user as stale data, with
                // Result set to false.
                dm.CommitAll();
                result.Result = true;
                result.Message = string.Empty;
            }
            catch (SqlException)
            {
                result.Result = false;
                result.Message = "Action failed.  Data is outdated.  Click OK , refresh the data and try again";
            }
            finally
            {
                // Clears the dataset whether or not the commit worked, so the new row does not
                // stay pending in the manager.
                dm.DataSet.Clear();
            }
            return result;
        }

        /// <summary>
        /// Takes InventoryProduct objects, not bare IDs. Deleting is soft: rows are kept, their
        /// quantities are set to zero and their Version is incremented.
        /// </summary>
        public override UpdateResult DeleteProducts(ArrayList pIDlist)
        {
            UpdateResult result = new UpdateResult();
            ArrayList pIds = new ArrayList();
            foreach (InventoryProduct p in pIDlist)
            {
                pIds.Add(p.ProductItemID);
            }
            // An empty list returns false at once, before any lock or query.
            if (pIds.Count == 0)
            {
                result.Result = false;
                result.Message = "Send empty product list to delete";
                return result;
            }

            DataManager dm = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);
            ILock lm = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            // All rows are locked before they are read, so no one else can change them between the
            // version check and the commit.
            OptifabLock ready = lm.GetLock(LockResource.TJProductItem, pIds);

            if (ready.Success)
            {
                try
                {
                    dm.QueryCriteria.Clear();
                    // Loads only the rows whose ProductItemID is in the requested set.
                    dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductItemID, pIds, MatchType.InSet);
                    TJProductItemCollection pItemCollection = dm.GetTJProductItemCollection(FetchPath.TJProductItem);

                    foreach (TJProductItem pi in pItemCollection)
                    {

                        // One stale row stops the whole batch. The ApplicationException skips the
                        // commit, and RejectChanges undoes the rows already zeroed in this loop.
                        // For example, if the caller holds version 3 and the stored row is at
                        // version 4, nothing is deleted.
                        if (IsProductVesionChanged(pi, pIDlist) == true)
                            throw new ApplicationException("Action failed.  Data is outdated. Click OK , refresh the data and try again");
                        pi.InStock = 0;
                        pi.Allocated = 0;
                        // Incrementing Version makes other holders of the old version fail their
                        // own checks.
                        pi.Version += 1;
                    }
                    dm.CommitAll();
                    result.Result = true;
                    result.Message = string.Empty;

                    // Marks the committed rows as unchanged in the dataset.
                    dm.DataSet.AcceptChanges();
                }
                catch (SqlException)
                {
                    result.Result = false;
                    result.Message = "Action failed.  Data is outdated. Click OK , refresh the data and try again";
                    dm.DataSet.RejectChanges();

                }
                catch (ApplicationException ex)
                {
                    result.Result = false;
                    result.Message = ex.Message;
                    dm.DataSet.RejectChanges();

                }
                finally
                {
                    // The lock is released on success and on every failure path, including the
                    // early exit from the stale-version check.
                    if (ready.Success)
                        lm.ReleaseLock(ready);
                }
            }
            else
            {
                result.Result = false;
                result.Message = ready.Message;
                result.Message = "The inventory could not be deleted because it is in use by another user.";
            }
            return result;
        }

        /// <summary>
        /// Requires at least one product, since the location and OrderTo of plist[0] are read
        /// without a check. An empty list throws before any lock is taken.
        /// </summary>
        public override UpdateResult UpdateProducts(BindingList<InventoryProduct> plist)
        {
            ILock lockmgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);

            ArrayList productItemIDs = this.GetProductItemIDs(plist);
            ArrayList productIDs = this.GetProductIDs(plist);
            // Returns a table keyed by length strings, where each entry is a QtyValue holding
            // InStock and Allocated. The redistribution loop further down consumes it.
            Hashtable qtyValues = SortProductItems(plist, true);
            // Every lookup and every new row below uses the first product's location.
            string location = plist[0].Location;
            DataManager dm = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);
            UpdateResult result = new UpdateResult();
            Hashtable productDict = new Hashtable();

            foreach (InventoryProduct p in plist)
            {
                // Keys are ProductItemID strings. A duplicate ID in plist makes Hashtable.Add
                // throw.
                productDict.Add(p.ProductItemID.ToString(), p);
            }

            // Locks the edited items before reading. Any row outside this set that is modified
            // later gets its own lock.
            OptifabLock ready = lockmgr.GetLock(LockResource.TJProductItem, productItemIDs);
            OptifabLock tempLock = null;
            ArrayList tempLocks = new ArrayList();
            try
            {
                if (ready.Success)
                {
                    dm.QueryCriteria.Clear();
                    // Loads all rows of the products involved, at every length and location, so
                    // that rows outside the edited set can also be found for merging.
                    dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, productIDs, MatchType.InSet);
                    TJProductItemCollection pitems = dm.GetTJProductItemCollection();

                    // A single new product that matches an existing row by length, location and
                    // ProductID is merged into that row instead of being inserted. For example,
                    // stored InStock 10 plus new 5 gives 15, and Version goes up by 1.
                    if (plist.Count == 1 && plist[0].IsNewProduct)
                    {
                        TJProductItemCollection temp = pitems.FilterByLength(plist[0].DecimalLength).FilterByLocation(plist[0].Location).FilterByProductID(plist[0].ProductID);
                        if (temp.Count == 1) // Combine the item quantities
                        {
                            try
                            {
                                temp[0].Allocated = temp[0].Allocated + plist[0].Allocated;
                                temp[0].InStock = temp[0].InStock + plist[0].InStock;
                                temp[0].Version = temp[0].Version + 1;
                            }
                            catch (Exception)
                            {
                                // Recomputes both sums as long to report which quantity passed
                                // int.MaxValue. If neither did, Message is left unset while Result
                                // is still false.
                                long newAllocatedVal = (long)(int)temp[0].Allocated + plist[0].Allocated;
                                long newInStockVal = (long)(int)temp[0].InStock + plist[0].InStock;
                                result.Result = false;
                                if (newInStockVal > int.MaxValue)
                                {
                                    result.Message = "Action failed. Instock quantity cannot exceed the limit " + int.MaxValue.ToString();
                                }
                                else if (newAllocatedVal > int.MaxValue)
                                {
                                    result.Message = "Action failed. Allocated quantity cannot exceed the limit " + int.MaxValue.ToString();
                                }
                                dm.DataSet.RejectChanges();
                                return result;
                            }
                            try
                            {
                                dm.CommitAll();
                                result.Result = true;
                                result.Message = string.Empty;
                                dm.DataSet.AcceptChanges();
                            }
                            catch (SqlException e)
                            {
                                result.Result = false;
                                result.Message = e.Message;
                                dm.DataSet.RejectChanges();
                            }
                            // Returns directly from the merge path, and the outer finally still
                            // releases the lock.
                            return result;
                        }
                    }

                    foreach (InventoryProduct p in plist)
                    {
                        // Each edited row is compared with the caller's version, then cleared so
                        // its quantity can be given out again by length.
                        TJProductItem v = pitems.FindByProductItemID(p.ProductItemID);
                        // Only a stored version newer than the caller's counts as stale. For
                        // example, a caller at version 2 against a stored 3 fails, while a caller
                        // at 3 against a stored 3 passes.
                        if (v.Version > p.version)
                        {
                            result.Result = false;
                            result.Message = "Action failed.  Data is outdated.  Click OK , refresh the data and try again.";
                            dm.DataSet.RejectChanges();
                            return result;
                        }
                        v.Allocated = 0;
                        v.InStock = 0;
                        v.Version = v.Version + 1;
                    }

                    foreach (DictionaryEntry item in qtyValues)
                    {
                        string length = (string)item.Key;
                        InventoryPersistenceAbstractManager.QtyValue q = (InventoryPersistenceAbstractManager.QtyValue)qtyValues[length];

                        // Looks for rows with this length at the shared location, across all
                        // loaded product IDs.
                        TJProductItemCollection records = pitems.FilterByLength(length).FilterByLocation(location);
                        if (records.Count == 1)
                        {
                            string productItemID = records[0].ProductItemID.ToString();

                            // An edited row was zeroed above, so it takes the new totals directly.
                            if (productDict.ContainsKey(productItemID))
                            {
                                records[0].InStock = q.InStock;
                                records[0].Allocated = q.Allocated;
                            }
                            else
                            {
                                // A row outside the edited set gets its own one-item lock, and its
                                // current quantities are added to rather than replaced. The lock
                                // is kept in tempLocks even when it fails, so the finally block
                                // can release it.
                                ArrayList lockPI = new ArrayList();
                                lockPI.Add(productItemID);
                                tempLock = lockmgr.GetLock(LockResource.TJProductItem, lockPI);
                                tempLocks.Add(tempLock);
                                if (!tempLock.Success)
                                {
                                    result.Result = false;
                                    result.Message = tempLock.Message;
                                    dm.DataSet.RejectChanges();
                                    return result;
                                }
                                records[0].InStock = records[0].InStock + q.InStock;
                                records[0].Allocated = records[0].Allocated + q.Allocated;
                                records[0].Version = records[0].Version + 1;
                            }
                        }
                        else
                        {
                            // When zero rows or several rows match, the search for a master row
                            // uses length alone and ignores location.
                            TJProductItemCollection collection = pitems.FilterByLength(length);
                            TJProductItem targetProduct = null;

                            // Find master product in the database
                            if (plist.Count > 1)
                            {
                                foreach (TJProductItem pitem in collection)
                                {
                                    if (productDict.ContainsKey(pitem.ProductItemID.ToString()))
                                    {
                                        targetProduct = pitem;
                                        break;
                                    }
                                }
                            }
                            // Only a newly created row starts at Version 1. A reused master row
                            // keeps the Version already incremented in the zeroing loop.
                            bool isNewTarget = (targetProduct == null);
                            if (isNewTarget)
                                targetProduct = dm.NewTJProductItem();

                            targetProduct.Location = location;
                            targetProduct.InStock = q.InStock;
                            targetProduct.Allocated = q.Allocated;
                            // The stored length comes from the table key string, and the product
                            // ID and OrderTo come from plist[0].
                            targetProduct.Length = decimal.Parse(item.Key.ToString());
                            targetProduct.ProductID = int.Parse(plist[0].ProductID);
                            targetProduct.OrderTo = plist[0].OrderTo;
                            if (isNewTarget)
                                targetProduct.Version = 1;
                        }
                    }
                    try
                    {
                        // A single CommitAll writes the zeroing, the merges and the inserts
                        // together.
                        dm.CommitAll();
                        result.Result = true;
                        result.Message = string.Empty;
                    }
                    catch (SqlException)
                    {
                        result.Result = false;
                        result.Message = "Action failed.   Data is outdated.  Click OK , refresh the data and try again.";
                        // On failure the pending changes are cleared rather than kept for a retry.
                        dm.DataSet.Clear();
                    }
                }
                else
                {
                    result.Result = false;
                    result.Message = ready.Message;
                }
            }
            finally
            {
                // Releases the main lock and each temporary lock that succeeded, including those
                // taken before an early return.
                if (ready.Success)
                    lockmgr.ReleaseLock(ready);
                foreach (OptifabLock heldLock in tempLocks)
                {
                    if ((heldLock != null) && (heldLock.Success))
                        lockmgr.ReleaseLock(heldLock);
                }
            }
            return result;
        }

        /// <summary>
        /// Looks up a row by ProductID, normalized length and location. When one is found, its ID
        /// and version are copied into p so that a later UpdateProducts can check and merge against
        /// it.
        /// </summary>
        public override bool IsProductExist(InventoryProduct p)
        {
            SyncDecimalLength(p);

            DataManager dm = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, p.ProductID, MatchType.Exact);
            dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Length, p.DecimalLength, MatchType.Exact);
            dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Location, p.Location, MatchType.Exact);
            TJProductItem p1 = dm.GetTJProductItem();
            if (p1 == null)
                return false;
            // Must run before ProductItemID is overwritten. For example, a product entered with ID
            // 0 that matches row 57 at version 3 ends with IsNewProduct true, ProductItemID 57 and
            // version 3.
            p.IsNewProduct = p.ProductItemID == 0;
            p.ProductItemID = p1.ProductItemID;
            p.version = (int)p1.Version;
            return true;

        }

        /// <summary>
        /// Converts the millimetre length to inches, formats it as a foot-inch-sixteenths string,
        /// parses it back and converts it to millimetres. Lengths that format to the same string
        /// therefore end up equal.
        /// </summary>
        public static void SyncDecimalLength(InventoryProduct p)
        {
            double mm = UnitConversion.GetInstance().Convert((double)p.DecimalLength, UOM.millimeter.Name, UOM.inch.Name);
            string inch = StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(mm.ToString());
            double double_mm_ljj = UnitConversion.GetInstance().Convert(double.Parse(StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(inch, UOM.inch.Name)), UOM.inch.Name, UOM.millimeter.Name);
            p.DecimalLength = (decimal)double_mm_ljj;
        }

        /// <summary>
        /// Returns false only when some product has both the same ProductItemID and the same
        /// version as the row. A row whose ID is missing from the list also counts as changed.
        /// </summary>
        private bool IsProductVesionChanged(TJProductItem pi, ArrayList products)
        {
            foreach (InventoryProduct p in products)
            {
                if (p.ProductItemID == pi.ProductItemID && p.version == (int)pi.Version)
                {
                    return false;
                }
            }
            return true;
        }
    }
}
