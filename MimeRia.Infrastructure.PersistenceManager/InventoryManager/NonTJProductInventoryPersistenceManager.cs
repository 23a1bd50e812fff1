using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using OrmLib;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    //Inventory persistence manager for non-TJ products.
    public class NonTJProductInventoryPersistenceManager : InventoryPersistenceAbstractManager
    {
        //constructor.
        protected NonTJProductInventoryPersistenceManager()
            : base()
        { }

        //always creates a new instance
        public static NonTJProductInventoryPersistenceManager GetInstance()
        {
            // Each call returns a separate object, so no state is shared between callers.
            return new NonTJProductInventoryPersistenceManager();
        }

        //locking for this type.
        public override OptifabLock GetLock(BindingList<InventoryProduct> plist)
        {
            // The lock is taken on the item IDs of the rows, not on the product IDs.
            ArrayList pIDs = GetProductItemIDs(plist);
            ILock locker = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            return locker.GetLock(LockResource.NonTJProductItem, pIDs);
        }

        //If productID is numeric, return false.
        public override bool CanProcessProduct(InventoryProduct p)
        {
            // Only non-numeric product IDs are handled here; numeric IDs belong to another
            // manager.
            if (false == Information.IsNumeric(p.ProductID))
            {
                return true;
            }
            return false;
        }

        //Non-TJ Product's ProductID doesn't have constraint to be unique.
        public override UpdateResult AddProduct(InventoryProduct p)
        {
            UpdateResult rst = new UpdateResult();
            // The query criteria are cleared so that no conditions left from an earlier call on
            // this shared manager leak into the commit.
            DataManager dataMgr = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);
            dataMgr.QueryCriteria.Clear();
            NonTJProductItem ApparelItem = dataMgr.NewNonTJProductItem();
            ApparelItem.Location = p.Location;
            ApparelItem.InStock = p.InStock;
            ApparelItem.Allocated = p.Allocated;
            // The product ID is stored as SupplierSeries and the description as Series.
            ApparelItem.SupplierSeries = p.ProductID;
            ApparelItem.OrderTo = p.OrderTo;
            ApparelItem.Series = p.ProductDescription;

            try
            {
                // A SqlException on commit is reported as outdated data, and the pending changes
                // are rolled back so the dataset can be used again.
                dataMgr.CommitAll();
                rst.Result = true;
                rst.Message = string.Empty;
                dataMgr.DataSet.AcceptChanges();
            }
            catch (SqlException)
            {
                //if any concurrency issue, mutiple records
                rst.Result = false;
                rst.Message = "Action failed.  Data is outdated.  Click OK," +
                        "refresh the data and try again.";
                dataMgr.DataSet.RejectChanges();
            }
            return rst;
        }

        //for now, not support delete Non-TJ Products.
        public override UpdateResult DeleteProducts(ArrayList pIDlist)
        {
            // This always reports success and deletes nothing, so callers cannot tell it apart
            // from a real delete.
            UpdateResult rst = new UpdateResult();
            rst.Result = true;
            rst.Message = string.Empty;
            return rst;
        }

        public override UpdateResult UpdateProducts(BindingList<InventoryProduct> plist)
        {
            ILock locker = LockFactory.GetLockMgr(
                LockFactory.OptiFabLockMgr, Config.Dsn);
            ArrayList pIDs = GetProductItemIDs(plist);
            ArrayList pID = GetProductIDs(plist);
            Hashtable nhash = SortProductItems(plist, false);

            // Every item in the list is taken to share the location of the first one; an empty
            // list throws here.
            string loc = plist[0].Location;

            //get new productdata
            DataManager dataMgr = DBPortal.GetInstance().GetDBMagr(
                                        InventoryPersistenceManager.DBKey);

            UpdateResult rst = new UpdateResult();
            Hashtable productHash = new Hashtable();

            //create a handtable for further use.
            foreach (InventoryProduct  pr in plist)
            {
                // Keyed by item ID as a string. A duplicate item ID in the list throws, and this
                // happens before any lock is taken.
                productHash.Add(pr.ProductItemID.ToString(), pr);
            }

            //check the transaction version, to make sure dataset is 
            //the newest one.
            OptifabLock lck = locker.GetLock(LockResource.NonTJProductItem, pIDs);

            // The second lock is held outside the try so that finally can release it. Only the
            // most recent extra lock is kept in this variable.
            OptifabLock otherLck = null;
            ArrayList otherLcks = new ArrayList();
            try
            {
                if (lck.Success)
                {
                    //fetch
                    dataMgr.QueryCriteria.Clear();
                    // Every row of each affected product is fetched, at all locations, so the
                    // merge below can find target rows.
                    dataMgr.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries,
                       pID, MatchType.In);
                    NonTJProductItemCollection pcoll = dataMgr.GetNonTJProductItemCollection();

                    //update two items in this table from table.
                    NonTJProductItemCollection tmpList;
                    NonTJProductItem npitem;

                    //if the product was splitted by pitems,deal with the 
                    //spliited problem first.  In this case, no need to split.
                    //this is due to if user changed the productID, it became to a 
                    //new one.  So, this case is viewed as a new one.
                    if (plist.Count == 1 && plist[0].IsNewProduct == true)
                    {
                        // A single new product is merged into the existing row with the same
                        // product ID and location. If no such row exists, the call fails as
                        // outdated.
                        tmpList = pcoll.FilterBySupplierSeries(plist[0].ProductID).FilterByLocation(
                            plist[0].Location);

                        //the item is really a new item.
                        if (tmpList == null || tmpList.Count == 0)
                        {
                            rst.Result = false;
                            rst.Message = "Action failed.  Data is outdated.  Click OK, " +
                                            "refresh the data and try again.";
                            return rst;
                        }
                        else
                        {
                            //only one row will be returned.
                            if (tmpList.Count == 1)
                            {
                                //conencurrency check.
                                if (plist[0].version != tmpList[0].Version)
                                {
                                    rst.Result = false;
                                    rst.Message = "Action failed.  Data is outdated.  Click OK,  " +
                                                    "refresh the data and try again.";
                                    return rst;
                                }

                                //set data from bin into this set
                                tmpList[0].Allocated += plist[0].Allocated;
                                tmpList[0].InStock += plist[0].InStock;
                                tmpList[0].Version += 1;
                                try
                                {
                                    // On failure the whole dataset is cleared rather than
                                    // rejected, so no pending changes stay behind.
                                    dataMgr.CommitAll();
                                    rst.Result = true;
                                    rst.Message = string.Empty;
                                }
                                catch (SqlException e)
                                {
                                    rst.Result = false;
                                    rst.Message = e.Message;
                                    //clear the dataset
                                    dataMgr.DataSet.Clear();
                                }
                                return rst;
                            }
                        }
                    }

                    //for each data, seach its itemid from the table, find
                    //it to complete the work.
                    foreach (InventoryProduct pr in plist)
                    {
                        //fetch new data to check for concurrent issue.
                        npitem = pcoll.FindByProductItemID(pr.ProductItemID);

                        // A row that is missing or newer than the client copy fails the whole
                        // batch before anything is committed.
                        if (npitem == null || npitem.Version > pr.version)
                        {
                            //Note: this can only happen when user changed more than
                            //one row of data for one product, such as changed 
                            //ProductID and InStock, we can only use the InStock change
                            //and ignore the change of productID. concurrency check
                            //failed.  return fail.
                            rst.Result = false;
                            rst.Message = "Action failed.  Data is outdated.  Click OK,  " +
                                            "refresh the data and try again.";
                            dataMgr.DataSet.RejectChanges();
                            return rst;
                        }

                        // set data from Hash to collections
                        npitem.Allocated = 0;
                        npitem.InStock = 0;
                        npitem.Version += 1;
                    }

                    //foreach hash, find its data in same loc and series,
                    //if no, create a new product.
                    //if yes, update the sum value into itolder
                    IDictionaryEnumerator iter = nhash.GetEnumerator();
                    int id;
                    IEnumerator itmp2;
                    while (iter.MoveNext())
                    {
                        DictionaryEntry entry = (DictionaryEntry)iter.Current;
                        string key = (string)entry.Key;
                        // Each key is a product ID whose QtyValue holds the summed InStock and
                        // Allocated for that product in the list.
                        QtyValue v = (QtyValue)nhash[key];

                        //get the item in the same proID and same location
                        tmpList = pcoll.FilterBySupplierSeries(key).FilterByLocation(
                                loc);
                        // Exactly one row at this location: its amounts are either added to or
                        // replaced.
                        if (tmpList.Count == 1)
                        {
                            id = ((NonTJProductItem)tmpList[0]).ProductItemID;
                            string itemid = id.ToString();

                            //if this itelm is allready updated by user, no need to 
                            //lock it.
                            if (false == productHash.ContainsKey(itemid))
                            {
                                ArrayList s = new ArrayList();
                                s.Add(itemid);
                                otherLck = locker.GetLock(LockResource.NonTJProductItem, s);
                                if (false == otherLck.Success)
                                {
                                    rst.Result = false;
                                    rst.Message = otherLck.Message;
                                    dataMgr.DataSet.RejectChanges();
                                    return rst;
                                }

                                otherLcks.Add(otherLck);
                                ((NonTJProductItem)tmpList[0]).InStock += v.InStock;
                                ((NonTJProductItem)tmpList[0]).Allocated += v.Allocated;
                                ((NonTJProductItem)tmpList[0]).Version += 1;
                            }
                            else
                            {
                                ((NonTJProductItem)tmpList[0]).InStock = v.InStock;
                                ((NonTJProductItem)tmpList[0]).Allocated = v.Allocated;
                            }

                        }
                        else //tmp count != 1
                        {
                            // There is no single matching row at this location. When more than one
                            // item was sent, an edited row of the same product is reused and moved
                            // here; otherwise the new row created just below is used.
                            NonTJProductItem nitem;
                            //find the non-new item in the allother hash,
                            //the new item wont get updated.
                            //all the new items has the same productid.
                            NonTJProductItemCollection seriesList = pcoll.FilterBySupplierSeries(key);
                            // A new row is created below only when no existing row is chosen.
                            NonTJProductItem item = null;

                            if (plist.Count > 1)
                            {
                                itmp2 = seriesList.GetEnumerator();
                                while (itmp2.MoveNext())
                                {
                                    nitem = (NonTJProductItem)itmp2.Current;
                                    if (productHash.ContainsKey(nitem.ProductItemID.ToString()))
                                    {
                                        item = nitem;
                                        break;
                                    }
                                }
                            }

                            //if no item was found, a new item is used
                            //(this is when we updated the productitemid and the
                            //old productid was split, need to create a new 
                            //productid/locatione item.
                            bool isNewItem = item == null;
                            if (isNewItem)
                            {
                                item = dataMgr.NewNonTJProductItem();
                            }
                            InventoryProduct src = plist[0];
                            foreach (InventoryProduct pp in plist)
                            {
                                if (pp.ProductID == key)
                                {
                                    src = pp;
                                    break;
                                }
                            }
                            item.Location = loc;
                            item.InStock = v.InStock;
                            item.Allocated = v.Allocated;
                            // Description and order-to are copied from a list item of the key's
                            // product; the product ID is the key.
                            item.Series = src.ProductDescription;
                            item.SupplierSeries = key;
                            item.OrderTo = src.OrderTo;
                            // A new row starts at version 1; a reused row keeps the version raised above.
                            if (isNewItem)
                            {
                                item.Version = 1;
                            }
                        }
                    }

                    //only delete records never used.

                    ArrayList deleteList = new ArrayList();
                    foreach (NonTJProductItem ai in pcoll)
                    {
                        // Rows with no stock and nothing allocated are removed, including edited
                        // rows that were emptied by the merge.
                        if (ai.InStock == 0 && ai.Allocated == 0)
                        {
                            deleteList.Add(ai);
                        }
                    }

                    // Deletion happens in a second pass so that the collection is not changed
                    // while it is being enumerated.
                    foreach (NonTJProductItem ai in deleteList)
                    {
                        ai.Delete();
                    }

                    try
                    {
                        dataMgr.CommitAll();
                        rst.Result = true;
                        rst.Message = string.Empty;
                        dataMgr.DataSet.AcceptChanges();
                    }
                    catch (SqlException)
                    {
                        //concurrent issue
                        rst.Result = false;
                        rst.Message = "Action failed.  Data is outdated.  Click OK , " +
                              "refresh the data and try again.";
                        dataMgr.DataSet.RejectChanges();
                    }
                }
                else
                {
                    //lock isn't success.
                    rst.Result = false;
                    rst.Message = lck.Message;
                }
            }
            finally
            {
                // Locks are released only if they were granted, on every exit path, including the
                // early returns.
                if (lck.Success)
                {
                    locker.ReleaseLock(lck);
                }
                foreach (OptifabLock ol in otherLcks)
                {
                    locker.ReleaseLock(ol);
                }
            }
            return rst;
        }

        //locate the item by ProductID and Location; if found, ItemID is backfilled
        //and true is returned, otherwise false.
        public override bool IsProductExist(InventoryProduct p)
        {
            DataManager dataMgr = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);
            dataMgr.QueryCriteria.Clear();
            dataMgr.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries,
                                        p.ProductID,MatchType.Exact);
            dataMgr.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.Location,
                                        p.Location, MatchType.Exact);
            // Only one row is read, so any other rows with the same product ID and location are
            // ignored.
            NonTJProductItem ai = dataMgr.GetNonTJProductItem();

            if (ai == null)
            {
                return false;
            }
            else
            {
                // IsNewProduct is set from whether the caller's item ID is -1; the caller's ID is
                // then replaced with the stored one.
                p.IsNewProduct = p.ProductItemID == -1;
                p.ProductItemID = ai.ProductItemID;
                // The stored version is copied to the caller's item.
                p.version = (int)ai.Version;
            }
            return true;
        }

    }
}
