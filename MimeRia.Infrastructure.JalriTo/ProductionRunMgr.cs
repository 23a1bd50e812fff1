/*
 * Changes the state of a production run and the rows beneath it through one DataManager.
 * UnproduceProductionRun deletes a run with everything under it, raises the version of the
 * affected job groupings and commits with retries. Produce marks a run produced and adds a
 * Produce-state copy of each batched detail. SaveDropsSnapshot records in-stock drop items per
 * cuttable product. The lookup helpers map the run's jobs to product IDs.
 */
using System;
using System.Data.SqlTypes;
using System.Collections;
using System.Collections.Generic;

using OrmLib;
using MimeRia.Infrastructure;


namespace MimeRia.Infrastructure.JalriTo
{
    public class ProductionRunMgr
    {
        private string connStr;
        /// <summary>
        /// Replaced in the constructor by a manager on the given connection string.
        /// </summary>
        private DataManager dbMgr = new DataManager(Config.Dsn);
        private int timeOut = 30;

        public enum ProductionStatus
        {
            Optimized = 1,
            Produced = 2,
            Closed = 3
        }
        private readonly string dropsLocation = "Drops";

        public ProductionRunMgr(string connStr)
        {
            this.connStr = connStr;
            dbMgr = new DataManager(connStr);

            // Scans the semicolon-separated pairs for the first whose key starts with timeout in
            // any case. For "Server=s;Timeout=60", timeOut becomes 60. A value that does not parse
            // gives three times the manager's CommandTimeout.
            string[] args = connStr.Split(';');
            foreach (string arg in args)
            {
                if (arg.Trim().ToLower().StartsWith("timeout"))
                {
                    string timeOutStr = arg.Split('=')[1].Trim();

                    try
                    {
                        timeOut = Int32.Parse(timeOutStr);
                    }
                    catch (System.Exception)
                    {
                        timeOut = dbMgr.CommandTimeout * 3;
                    }

                    break;
                }
            }
        }

        /// <summary>
        /// Returns the run's production file path, read before the rows are deleted. The material
        /// list IDs touched are gathered on the way so their job state can be updated after the
        /// commit.
        /// </summary>
        public string UnproduceProductionRun(int prId)
        {
            string filePath = String.Empty;
            ArrayList jobs = new ArrayList();

            dbMgr.QueryCriteria.Clear();

            dbMgr.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, prId);

            List<BusinessBase> beans = new List<BusinessBase>();

            ProductionRun prow = dbMgr.GetProductionRun(
                FetchPath.ProductionRun.InventoryStaging,
                FetchPath.ProductionRun.WorkOrder,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail,
                FetchPath.ProductionRun.WorkOrder.Cart,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.CutPiece,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.CutPiece.CutPattern,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.MarkOperation,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.CutOperation);

            filePath = prow.ProductionFilePath;

            // Rows are queued dependents first, so Delete is called child before parent. Cut
            // pieces come before their patterns, and mark and cut operations before their detail.
            // The detail comes before its batched link, those before the work order, and the run
            // comes last.
            foreach (WorkOrder workOrder in prow.WorkOrders)
            {
                foreach (Cart cart in workOrder.Carts)
                {
                    beans.Add(cart);
                }

                foreach (BatchedMaterialListDetail batched in workOrder.BatchedMaterialListDetails)
                {
                    MaterialListDetail detail = batched.MaterialListDetail;
                    String jobId = detail.MaterialListID.ToString();
                    // Each material list ID is kept once, as a string.
                    if (!jobs.Contains(jobId))
                    {
                        jobs.Add(jobId);
                    }

                    foreach (CutPiece cutPiece in detail.CutPieces)
                    {
                        beans.Add(cutPiece);
                        beans.Add(cutPiece.CutPattern);
                    }

                    foreach (MarkOperation mark in detail.MarkOperations)
                    {
                        beans.Add(mark);
                    }

                    foreach (CutOperation cut in detail.CutOperations)
                    {
                        beans.Add(cut);
                    }

                    beans.Add(detail);
                    beans.Add(batched);
                }

                beans.Add(workOrder);
            }

            foreach (InventoryStaging inventory in prow.InventoryStagings)
            {
                beans.Add(inventory);
            }

            beans.Add(prow);

            foreach (BusinessBase bean in beans)
            {
                bean.Delete();
            }

            dbMgr.QueryCriteria.Clear();
            // Job grouping rows (ImageIndex 4) whose child ID is an affected job get Version
            // raised by one and are committed together with the deletes.
            dbMgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, jobs, MatchType.InSet);
            dbMgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, 4);

            ProjectGroupingCollection table = dbMgr.GetProjectGroupingCollection();

            foreach (ProjectGrouping r in table)
            {
                r.Version += 1;
            }

            // Commit throws after repeated failures, so the job state update runs only after a
            // successful commit.
            Commit();

            Util.UpdateJobState(jobs, connStr);

            return filePath;
        }

        /// <summary>
        /// Retries CommitAll after any exception, up to five tries. Before each try, CommandTimeout
        /// is multiplied by the tries left: from 30 it becomes 150, then 600, 1800, 3600 and 3600.
        /// The enlarged timeout stays on the manager. After five failures it throws.
        /// </summary>
        private void Commit()
        {
            int tryLimit = 5;
            while (tryLimit > 0)
            {
                try
                {
                    dbMgr.CommandTimeout *= tryLimit;

                    dbMgr.CommitAll();
                }
                catch (Exception)
                {
                    tryLimit--;
                    continue;
                }

                break;
            }

            if (tryLimit <= 0)
            {
                throw new Exception("Timeout problem");
            }
        }

        /// <summary>
        /// Loads only batched details still in state Batch and marks the run Produced with the
        /// current time and a raised version. For each such detail it adds a Produce-state clone
        /// with the same work order, board, piece, bundle and cart values, leaving the original
        /// rows in place. It then deletes the run's inventory staging rows and commits once,
        /// without retries.
        /// </summary>
        public void Produce(int productionRunId)
        {
            // get production run
            dbMgr.QueryCriteria.Clear();

            dbMgr.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, productionRunId);
            dbMgr.QueryCriteria.And(JoinPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.Columns.State, "Batch");

            ProductionRun pr =
                dbMgr.GetProductionRun(
                FetchPath.ProductionRun.WorkOrder,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.MaterialList
                );

            pr.ProductionStatus = (int)ProductionStatus.Produced;
            pr.ProductionDateTime = DateTime.Now;
            pr.Version += 1;

            foreach (WorkOrder wo in pr.WorkOrders)
            {
                foreach (BatchedMaterialListDetail bml in wo.BatchedMaterialListDetails)
                {
                    // Clone gives the copy a fresh key; the root ID is set back to the original's
                    // so both rows trace to the same root.
                    MaterialListDetail mlRow = Clone(bml.MaterialListDetail, bml.MaterialListDetail.MaterialList);
                    mlRow.MaterialListDetailRootID = bml.MaterialListDetail.MaterialListDetailRootID;
                    mlRow.State = "Produce";

                    BatchedMaterialListDetail bmlRow =
                        dbMgr.NewBatchedMaterialListDetail(mlRow, wo);

                    bmlRow.BoardSequence = bml.BoardSequence;
                    bmlRow.BundleOrder = bml.BundleOrder;
                    bmlRow.OutfeedCartID = bml.OutfeedCartID;
                    bmlRow.PhysicalCartID = bml.PhysicalCartID;
                    bmlRow.PieceSequence = bml.PieceSequence;
                    bmlRow.PieceWithinBoardSequence = bml.PieceWithinBoardSequence;
                }
            }

            // delete the inventory staging records of the production run

            ArrayList rows = new ArrayList();

            dbMgr.QueryCriteria.Clear();
            dbMgr.QueryCriteria.And(JoinPath.InventoryStaging.Columns.ProductionRunID, productionRunId);

            InventoryStagingCollection staging = dbMgr.GetInventoryStagingCollection();

            // Rows are copied into a separate list and deleted from there, not while enumerating
            // the collection.
            foreach (InventoryStaging row in staging)
            {
                rows.Add(row);
            }

            foreach (BusinessBase row in rows)
            {
                row.Delete();
            }

            dbMgr.CommitAll();
        }
        /// <summary>
        /// Looks only at the first batched detail of each work order. If that detail is cuttable,
        /// its product ID maps to the work order, and the first work order seen for a product wins.
        /// For each item of those products at the Drops location with stock above zero, it adds a
        /// DropStaging row. A missing product or work order throws before CommitAll, so that call
        /// commits nothing.
        /// </summary>
        public void SaveDropsSnapshot(int productionRunId)
        {
            dbMgr.QueryCriteria.Clear();

            dbMgr.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, productionRunId);

            ProductionRun prow =
                dbMgr.GetProductionRun(
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail);

            // productid -> workorderid
            Hashtable productWorkOrderTb = new Hashtable();

            foreach (WorkOrder wo in prow.WorkOrders)
            {
                MaterialListDetail detail = wo.BatchedMaterialListDetails[0].MaterialListDetail;

                if (!detail.IsCuttable)
                {
                    ; // do nothing
                }
                else
                {
                    string productId = detail.ProductID;

                    if (!productWorkOrderTb.Contains(productId))
                    {
                        productWorkOrderTb.Add(productId, wo.WorkOrderID);
                    }
                }
            }

            dbMgr.QueryCriteria.Clear();
            dbMgr.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, productWorkOrderTb.Keys, MatchType.InSet);
            dbMgr.QueryCriteria.And(JoinPath.TJProductItem.Columns.Location, dropsLocation);
            dbMgr.QueryCriteria.And(JoinPath.TJProductItem.Columns.InStock, 0, MatchType.GreaterThan);

            TJProductItemCollection items = dbMgr.GetTJProductItemCollection(
                FetchPath.TJProductItem.TJProduct);
            foreach (TJProductItem row in items)
            {
                // get product and workorder
                int pId = (int)row.ProductID;
                TJProduct p = Util.GetTJProductByID(pId, dbMgr);
                // The table's keys are product ID strings, so the integer ID is turned back into a
                // string for the lookup.
                WorkOrder w = Util.GetWorkorderByID((int)productWorkOrderTb[pId.ToString()], dbMgr);
                if (p == null || w == null)
                {
                    throw new ApplicationException("Product or workorder not found.");
                }

                DropStaging staging =
                    dbMgr.NewDropStaging(p, w);
                staging.Quantity = (int)row.InStock;
                staging.DecimalLength = (decimal)row.Length;
                staging.ProductDescription = row.TJProduct.ProductLabel;
            }

            dbMgr.CommitAll();
        }

        /// <summary>
        /// Creates a detail in the given material list under a fresh key and copies the listed
        /// columns, State and Version included; Produce then changes State.
        /// </summary>
        public MaterialListDetail Clone(
            MaterialListDetail omld,
            MaterialList ml)
        {
            int pk = Util.GetPKForMaterialDetail(dbMgr);

            MaterialListDetail mld =
                dbMgr.NewMaterialListDetail(pk, pk, ml);
            mld.ArchiCADID = omld.ArchiCADID;
            mld.BundleNumber = omld.BundleNumber;
            mld.IsBlocking = omld.IsBlocking;
            mld.IsCuttable = omld.IsCuttable;
            mld.IsDelete = omld.IsDelete;
            mld.LastMaintDate = omld.LastMaintDate;
            mld.LengthDescription = omld.LengthDescription;
            mld.OutfeedOptimization = omld.OutfeedOptimization;
            mld.PanelNumber = omld.PanelNumber;
            mld.PieceFunction = omld.PieceFunction;
            mld.PlotLabel = omld.PlotLabel;
            mld.ProductDescription = omld.ProductDescription;
            mld.ProductID = omld.ProductID;
            mld.CutOrder = omld.CutOrder;
            mld.ProductQuantity = omld.ProductQuantity;
            mld.State = omld.State;
            mld.Version = omld.Version;
            mld.DecimalLength = omld.DecimalLength;
            mld.UnitOfMeasurement = omld.UnitOfMeasurement;

            return mld;
        }

        public Hashtable GetJobIdsAndProductIds(int productionRunId)
        {
            return InternalGetJobIdsAndProductIds(productionRunId, false);
        }

        public Hashtable GetAllJobIdsAndProductIds(int productionRunId)
        {
            return InternalGetJobIdsAndProductIds(productionRunId, true);
        }

        /// <summary>
        /// Maps each material list ID (string) to the distinct product IDs among the run's job and
        /// prepull details. Non-cuttable products are listed only when needNonCuttable is true, yet
        /// their job still gets a key, possibly with an empty list. If no run matches, the table is
        /// empty.
        /// </summary>
        private Hashtable InternalGetJobIdsAndProductIds(int productionRunId, bool needNonCuttable)
        {
            Hashtable t = new Hashtable();
            ArrayList list = null;

            dbMgr.QueryCriteria.Clear();

            DataManagerBase.CriteriaGroup group = new DataManagerBase.CriteriaGroup();
            group.Or(JoinPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.Columns.PieceFunction, "job");
            group.Or(JoinPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.Columns.PieceFunction, "prepull");

            dbMgr.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, productionRunId).And(group);

            ProductionRun prow = dbMgr.GetProductionRun(
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail,
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.MaterialList);

            if (prow != null)
            {
                foreach (WorkOrder wo in prow.WorkOrders)
                {
                    foreach (BatchedMaterialListDetail batched in wo.BatchedMaterialListDetails)
                    {
                        string jobId = batched.MaterialListDetail.MaterialListID.ToString();
                        string productId = batched.MaterialListDetail.ProductID;
                        bool isCuttable = (bool)batched.MaterialListDetail.IsCuttable;

                        if (!t.Contains(jobId))
                        {
                            t.Add(jobId, new ArrayList());
                        }

                        list = (ArrayList)t[jobId];

                        if (isCuttable || needNonCuttable)
                        {
                            if (!list.Contains(productId))
                            {
                                list.Add(productId);
                            }
                        }

                    }
                }
            }

            return t;
        }
    }
}
