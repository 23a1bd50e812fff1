/*
 * Manages the InventoryStaging rows of one production run, whose ID is fixed when the object is
 * built. GetInventoryItems loads those rows, along with their run, work orders and material list
 * details, and returns them as InventoryItem objects. It also caches the loaded ORM collection.
 * ClearInventoryItems deletes the cached rows, and PopulateInventoryItems creates rows from
 * InventoryItem objects. Each write commits and then drops the cache, so the next clear reloads
 * from the database. The static GetProductIDs lists active TJ product IDs together with all non-TJ
 * supplier series.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.SqlTypes;

using MimeRia.Infrastructure.JalriTo;


using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
	public class InventoryMgr{
		private int productionRunID;
		/// <summary>
		/// Holds the collection from the last GetInventoryItems call. Null means it was never
		/// loaded or was dropped after a commit.
		/// </summary>
		private InventoryStagingCollection inventoryCol;
		private string connectionStr;
		private DataManager dm;

		public InventoryMgr(int productionRunID, string connectionStr){
			this.productionRunID = productionRunID;
			this.connectionStr = connectionStr;
			dm = new DataManager(connectionStr);
		}

		public void ClearInventoryItems(){
			if (inventoryCol == null) {
				// The result array is discarded; the call is made only to fill inventoryCol.
				GetInventoryItems();
			}
            // Deletes run over a separate list, so the ORM collection is never being enumerated
            // while its items are deleted.
            List<InventoryStaging> staginglist = new List<InventoryStaging>();
            foreach (InventoryStaging item in inventoryCol)
            {
                staginglist.Add(item);
            }
            foreach (InventoryStaging item in staginglist )
            {
                item.Delete();
            }

			// All deletes are written together here. After that the cached collection no longer
			// matches the database, so it is dropped.
			dm.CommitAll();
			inventoryCol = null;
		}

        public InventoryItem[] GetInventoryItems() {
            ArrayList items = new ArrayList();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.InventoryStaging.Columns.ProductionRunID, this.productionRunID);
            // The fetch path loads the related production run, work orders and material list
            // details in this query. GetWorkOrderID and GetProductID walk those relations.
            this.inventoryCol = dm.GetInventoryStagingCollection(FetchPath.InventoryStaging.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail);
            InventoryItem itemVO;
            foreach (InventoryStaging staging in inventoryCol) {
                itemVO = new InventoryItem();
                itemVO.DestLocaiton = staging.DestLocation;
                itemVO.ProductionrunID = (int)staging.ProductionRunID;
                itemVO.InvertoryStagingID = staging.InventoryStagingID;
                itemVO.Len = staging.DecimalLength.Value;
                itemVO.Qty = (int)staging.Quantity;
                itemVO.SourceLocaiton = staging.SourceLocation;
                itemVO.UOM = staging.UOM;
                itemVO.WorkOrderName = staging.WorkOrderName;
                // The work order is found by name within the staging row's own run; if no name
                // matches, both IDs are empty strings.
                itemVO.WorkOrderID = GetWorkOrderID(staging, staging.WorkOrderName);
                itemVO.ProductID = GetProductID(staging, staging.WorkOrderName);
                items.Add(itemVO);
            }
            return (InventoryItem[])items.ToArray(typeof(InventoryItem));
        }

        public void PopulateInventoryItems(ArrayList items) {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID,
                this.productionRunID);
            ProductionRun run = dm.GetProductionRun();
            if (run == null) {
                // This check runs before any staging row is created, so a missing run leaves the
                // database unchanged.
                throw new ApplicationException("No productRun forund for " + productionRunID);
            }
            foreach (InventoryItem itemVO in items) {
                // Each new row is tied to the run and to a work order name; no row is written
                // until CommitAll below.
                InventoryStaging staging = dm.NewInventoryStaging(itemVO.WorkOrderName, run);
                staging.SourceLocation = itemVO.SourceLocaiton;
                staging.DecimalLength = itemVO.Len;
                staging.DestLocation = itemVO.DestLocaiton;
                staging.DecimalLength = itemVO.Len;
                staging.Quantity = itemVO.Qty;
                staging.UOM = itemVO.UOM;
            }
            dm.CommitAll();
            this.inventoryCol = null;
        }

        #region Helper method
        /// <summary>
        /// Returns the ProductID of the first batched material list detail in the first work order
        /// whose name matches exactly. string.Equals compares case-sensitively, so "WO1" does not
        /// match "wo1".
        /// </summary>
        string GetProductID(InventoryStaging staging, string woName)
        {
            foreach (WorkOrder item in staging.ProductionRun.WorkOrders)
            {
                if (item.WorkOrderName.Equals(woName))
                {
                    return item.BatchedMaterialListDetails[0].MaterialListDetail.ProductID ;
                }
            }
            return string.Empty;
        }

        string GetWorkOrderID(InventoryStaging staging, string woName)
        {
            foreach (WorkOrder item in staging.ProductionRun.WorkOrders)
            {
                if (item.WorkOrderName.Equals(woName))
                {
                    return item.WorkOrderID.ToString();
                }
            }
            return string.Empty;
        }
        #endregion

        #region
        /// <summary>
        /// Static, so it opens its own DataManager on Config.Dsn rather than using an instance
        /// connection.
        /// </summary>
        public static ArrayList GetProductIDs()
        {
            ArrayList list = new ArrayList();
            DataManager dm = new DataManager(Config.Dsn);
            foreach (TJProduct item in dm.GetTJProductCollection())
            {
                // Only Active TJ products are listed, while every non-TJ product is added
                // regardless of status.
                if (item.ProductStatusID == (byte)ProductStatus.Active)
                {
                    list.Add(item.ProductID.ToString());
                }
            }
            foreach (NonTJProduct item in dm.GetNonTJProductCollection())
            {
                list.Add(item.SupplierSeries);
            }
            // Both sources are merged into one list sorted without regard to case, so "abc" sorts
            // before "ABD".
            list.Sort(new CaseInsensitiveComparer());
            return list;
        }
        #endregion
    }
}
