/*
 * Provides the shared base for the inventory persistence managers. The add, update, delete, lock
 * and product-check members are virtual defaults that return null or false until a subclass
 * overrides them. The read and lock-release members run real queries, either through the
 * DataManager registered under InventoryPersistenceManager.DBKey or through stored procedures. The
 * two DataSet readers pass their results through BuildRelationship, which names the tables and
 * links them. The internal helpers turn a product list into ID lists or into per-group InStock and
 * Allocated totals.
 */
using System;
using System.Collections;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using System.Data;
using OrmLib;
using System.ComponentModel;

namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    public class InventoryPersistenceAbstractManager:IinventoryPersistenceManager
    {
       
        /// <summary>
        /// Protected, so instances can only be created through derived classes.
        /// </summary>
        protected InventoryPersistenceAbstractManager()
        {
        }

        /// <summary>
        /// The write defaults return null instead of an UpdateResult, and
        /// InventoryPersistenceManager hands that null straight back to its caller.
        /// </summary>
        public virtual UpdateResult DeleteProducts(ArrayList pIDlist)
        {
            return null;
        }

        public virtual UpdateResult UpdateProducts(BindingList<InventoryProduct> plist)
        {
            return null;
        }

        public virtual UpdateResult AddProduct(InventoryProduct p)
        {
            return null; 
        }

        /// <summary>
        /// Returning false by default means a subclass that does not override this is never chosen
        /// by the CanProcessProduct loops in InventoryPersistenceManager.
        /// </summary>
        public virtual bool CanProcessProduct(InventoryProduct p)
        {
            return false; 
        }

        public virtual bool IsProductExist(InventoryProduct p)
        {
            return false;
        }
        
        public virtual OptifabLock GetLock(BindingList<InventoryProduct> plist)
        {
            return null;
        }

        /// <summary>
        /// Not virtual, so every subclass releases locks through the same OptiFab lock manager
        /// built from Config.Dsn, whatever product type took the lock.
        /// </summary>
        public void ReleaseLock(OptifabLock aLock)
        {
            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            lockMgr.ReleaseLock(aLock);
        }

 
        /// <summary>
        /// Clears old criteria and loads the NonTJProduct collection. It then returns the
        /// NonTJProduct table of the manager's DataSet, not the collection itself.
        /// </summary>
        public  DataTable GetNonTJProudct()
        {
            // The DataManager is looked up by InventoryPersistenceManager.DBKey, so the
            // InventoryPersistenceManager constructor must have registered that key before this
            // runs.
            DataManager dataMgr = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);
           dataMgr.QueryCriteria.Clear();

            NonTJProductCollection ptCol = dataMgr.GetNonTJProductCollection();

            return dataMgr.DataSet.Tables["NonTJProduct"];

        }


        /// <summary>
        /// Get ProductGrouping Hierarchy with Products and ProductItems
        /// </summary>
        /// <returns></returns>
        public  DataSet GetProductsWithItems()
        {
            // The procedure must return the grouping, TJ product and model-map tables in that
            // order, because BuildRelationship renames them by position.
            DataSet dsInventory  = StoredProcedures.usp_GetProductsWithItems();

            this.BuildRelationship(dsInventory);
            return dsInventory;
             
        }
         

        public  BindingList<string> GetLocations()
        {
            DataManager dbManager = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);

            BindingList<string> lBindingList = new BindingList<string>();

            // The DataManager is fetched by key on each call and can still hold criteria from an
            // earlier query, so they are cleared before the filter is added.
            dbManager.QueryCriteria.Clear();

            //only need the schedulable locations
            dbManager.QueryCriteria.And(JoinPath.Location.Columns.PropertyLocation, "%SCHE%", MatchType.NotLike);

            // The NotLike filter with % wildcards drops every location whose PropertyLocation
            // contains SCHE. Each remaining location adds its PropertyLocation string in
            // collection order, and duplicates are kept.
            LocationCollection lCol = dbManager.GetLocationCollection(FetchPath.Location);

            foreach (Location locationItem in lCol)
            {
                lBindingList.Add(locationItem.PropertyLocation);
            }

            return lBindingList;
        }

        /// <summary>
        /// The ID string picks the data source. "12, ModelX" splits into two parts and reads non-TJ
        /// items through usp_GetProductItems(12, "ModelX"). "7" has no comma and reads the TJ items
        /// of product 7 through the ORM.
        /// </summary>
        public  BindingList<InventoryProduct> GetProductItems(string ProudctID)
        {
            DataManager dbManager = DBPortal.GetInstance().GetDBMagr(InventoryPersistenceManager.DBKey);

            BindingList<InventoryProduct> productsList = new BindingList<InventoryProduct>();
            string[] parameters = ProudctID.Split(new Char[] { ',' });

            if (parameters.Length > 1)
            {
                //get non TJProduct Items 
                try
                {
                    // A non-numeric first part makes Int32.Parse throw a FormatException. Any
                    // parts after the second are ignored.
                    Int32 modelGroupingId = Int32.Parse(parameters[0].Trim());
                    string modelName = parameters[1].Trim();


                    DataSet ds = StoredProcedures.usp_GetProductItems(modelGroupingId, modelName);

                    foreach (DataRow dr in ds.Tables[0].Rows)
                    {
                        InventoryProduct p = new InventoryProduct();
                        // Null quantity columns become 0 so the InventoryProduct fields always
                        // hold a number.
                        if (dr["InStock"] == System.DBNull.Value)
                        {
                            p.InStock = 0;
                        }
                        else
                        {
                            p.InStock = (Int32)dr["InStock"];
                        }

                        if (dr["Allocated"] == System.DBNull.Value)
                        {
                            p.Allocated = 0;
                        }
                        else
                        {
                            p.Allocated = (Int32)dr["Allocated"];
                        }

                        if (dr["OrderTo"] == System.DBNull.Value)
                        {
                            p.OrderTo = 0;
                        }
                        else
                        {
                            p.OrderTo = (Int32)dr["OrderTo"];
                        }

                        // On this path ProductID receives the supplier series and
                        // ProductDescription the series. These columns and ProductItemID are cast
                        // without a null check.
                        p.ProductID = (string)dr["SupplierSeries"];
                        p.Location = (string)dr["Location"];
                        p.ProductDescription = (string)dr["Series"];
                        p.ProductItemID = (Int32)dr["ProductItemID"];

                        // A null Version is treated as version 1.
                        if (dr["Version"] != System.DBNull.Value)
                        {
                            p.version = (Int32)dr["Version"];
                        }
                        else
                        {
                            p.version = 1;
                        }
                       
                        productsList.Add(p);

                    }

                }
                catch (Exception ex)
                {
                    throw (ex);
                }
            }
            else
            {
                //get TJProduct Items
                dbManager.QueryCriteria.Clear();
                // Only reached when there is no comma, so the whole string must convert to an
                // integer. For example, "7" gives pId 7.
                Int32 pId = Convert.ToInt32(parameters[0].Trim());

                dbManager.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, pId, MatchType.Exact);

                // The fetch path brings in the parent TJProduct of each item, which the ProductID
                // filter above is written against.
                TJProductItemCollection pItemCol = dbManager.GetTJProductItemCollection(FetchPath.TJProductItem.TJProduct);

                foreach (TJProductItem tpItem in pItemCol)
                {
                    InventoryProduct p = new InventoryProduct();
                    // The integer product ID is stored as a string, so both paths fill the same
                    // ProductID field.
                    p.ProductID = ((Int32)tpItem.ProductID).ToString();

                    if (tpItem.InStock.IsNull)
                    {
                        p.InStock = 0;
                    }
                    else
                    { 
                        p.InStock = (Int32)tpItem.InStock;
                    }

                     if (tpItem.Allocated.IsNull)
                    {
                        p.Allocated = 0;
                    }
                    else
                    {
                        p.Allocated = (Int32)tpItem.Allocated;
                    }

                     // Only TJ items carry a length. It goes into DecimalLength, which
                     // SortProductItems later uses as the grouping key.
                     if (tpItem.Length.IsNull)
                     {
                         p.DecimalLength = 0;
                     }
                     else
                     {
                         p.DecimalLength = (decimal)tpItem.Length;
                     }

                     if (tpItem.OrderTo.IsNull)
                     {
                         p.OrderTo = 0;
                     }
                     else
                     {
                         p.OrderTo = (Int32)tpItem.OrderTo;
                     }
                   
                    p.Location = tpItem.Location;
                    p.ProductItemID = tpItem.ProductItemID;

                    p.version = (Int32)tpItem.Version;                    
                    productsList.Add(p);
                 }

            }
            return productsList;
        }


        /// <summary>
        /// Same flow as GetProductsWithItems, with a different stored procedure that must return
        /// the same three tables in the same order.
        /// </summary>
        public  DataSet GetAllProducts()
        {
            DataSet dsInventory = StoredProcedures.usp_GetAllProducts();

            this.BuildRelationship(dsInventory);
            return dsInventory;

        }


        /// <summary>
        /// Renames the first three tables, then links ProductGroupingID in the grouping table to
        /// the same column in the TJ product and model-map tables. The data set must have at least
        /// three tables.
        /// </summary>
        private void BuildRelationship(DataSet dsInventory)
        {
            DataRelation relation = null;
            DataColumn parentCol = null, childCol = null;

            dsInventory.Tables[0].TableName = InventoryTables.ProductGrouping;
            dsInventory.Tables[1].TableName = InventoryTables.TJProducts;
            dsInventory.Tables[2].TableName = InventoryTables.ProductGroupToNonTJProductModelMap;

            parentCol = dsInventory.Tables[InventoryTables.ProductGrouping].Columns["ProductGroupingID"];
            childCol = dsInventory.Tables[InventoryTables.TJProducts].Columns["ProductGroupingID"];

            // Passing true creates constraints. The parent ProductGroupingID values must be
            // unique, and each non-null child value must match a parent row, or adding the
            // relation throws.
            relation = new DataRelation(InventoryTables.TJProducts_ProductGrouping_Relation, parentCol, childCol, true);
            dsInventory.Relations.Add(relation);
             
            parentCol = dsInventory.Tables[InventoryTables.ProductGrouping].Columns["ProductGroupingID"];
            childCol = dsInventory.Tables[InventoryTables.ProductGroupToNonTJProductModelMap].Columns["ProductGroupingID"];

            relation = new DataRelation(InventoryTables.ProductGrouping_NonTJModel_Relation, parentCol, childCol, true);
            dsInventory.Relations.Add(relation);

        }

        /// <summary>
        /// Collects ProductItemID values in list order, keeping duplicates. An empty list gives an
        /// empty ArrayList.
        /// </summary>
        internal ArrayList GetProductItemIDs(BindingList<InventoryProduct> plist)
        {
            ArrayList idList = new ArrayList();
            foreach (InventoryProduct prodItem in plist)
            {
                idList.Add(prodItem.ProductItemID);
            }

            return idList;
        }

        internal ArrayList GetProductIDs(BindingList<InventoryProduct> plist)
        {
            ArrayList idList = new ArrayList();
            foreach (InventoryProduct prodItem in plist)
            {
                idList.Add(prodItem.ProductID);
            }

            return idList;
        }

        /// <summary>
        /// Groups the items, by DecimalLength text for TJ products or by ProductID otherwise, and
        /// returns a Hashtable from each group key to a QtyValue of summed InStock and Allocated.
        /// An empty list gives an empty table.
        /// </summary>
        internal Hashtable SortProductItems(BindingList<InventoryProduct> plist, bool IsTJProduct)
        {

            Hashtable productIDValueHt = new Hashtable();
            Hashtable productIDPartitionHt = new Hashtable();
            if (IsTJProduct)
            {
                foreach (InventoryProduct prodItem in plist)
                {
                    // Runs before the key is read, so grouping uses the synced length.
                    TJProductInventoryPersistenceManager.SyncDecimalLength(prodItem);
                    //originally we want to use decimal length as the key but since the system doesn't support decimal here
                     if (productIDPartitionHt.Contains(prodItem.DecimalLength.ToString()))
                    {
                        // The key is decimal.ToString(), which keeps trailing zeros and follows
                        // the current culture. Lengths 2.5 and 2.50 therefore land in different
                        // groups, "2.5" and "2.50".
                        ArrayList items = (ArrayList)productIDPartitionHt[prodItem.DecimalLength.ToString()];
                        items.Add(prodItem);
                    }
                    else
                    {
                        ArrayList items = new ArrayList();
                        items.Add(prodItem);
                        productIDPartitionHt.Add(prodItem.DecimalLength.ToString(), items);
                    }
                }
            }
            else //NonTJProduct
            {
                foreach (InventoryProduct prodItem in plist)
                {
                    if (productIDPartitionHt.Contains(prodItem.ProductID))
                    {
                        ArrayList items = (ArrayList)productIDPartitionHt[prodItem.ProductID];
                        items.Add(prodItem);
                    }
                    else
                    {
                        ArrayList items = new ArrayList();
                        items.Add(prodItem);
                        productIDPartitionHt.Add(prodItem.ProductID, items);
                    }
                }
            }

            // Example: two items keyed "2.5" with InStock 3 and 4 and Allocated 1 and 2 produce
            // QtyValue InStock 7, Allocated 3 under key "2.5".
            foreach (DictionaryEntry productID in productIDPartitionHt)
            {
                ArrayList prodItems = (ArrayList)productID.Value;
                Int32 InStockTotal = 0;
                Int32 AllocatedTotal = 0;
                foreach (InventoryProduct item in prodItems)
                {
                    InStockTotal = InStockTotal + item.InStock;
                    AllocatedTotal = AllocatedTotal + item.Allocated;

                }

                QtyValue qValue = new QtyValue();
                qValue.Allocated = AllocatedTotal;
                qValue.InStock = InStockTotal;

                productIDValueHt.Add(productID.Key, qValue);

            }

            return productIDValueHt;
             
        }


        /// <summary>
        /// Holds the summed quantities of one group built by SortProductItems.
        /// </summary>
        public sealed class QtyValue
        {
            private Int32 inStock;
            private Int32 allocated;

            public Int32 InStock
            {
                get { return inStock; }
                set { inStock = value; }
            }
            public Int32 Allocated
            {
                get { return allocated; }
                set { allocated = value; }
            }
        }
       
    }


 
}
