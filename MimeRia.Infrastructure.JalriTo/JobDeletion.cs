/*
 * Deletes one job and everything attached to it in a single pass. Delete fetches the material list
 * whose id is jobId together with its details, mark and cut operations, cut pieces, batched
 * details, work orders, carts and production runs. It gathers those objects into one list, with
 * dependents placed ahead of the rows they belong to, marks each one deleted and commits once. The
 * caller gets a success flag rather than an exception.
 */
using System.Collections.Generic;
using System.IO;

using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {
    /// <summary>
    /// This class provides job deletion functionality.
    /// </summary>

    public class JobDeletion {

        /// <summary>
        /// Every constructor creates this manager and Delete reuses it, clearing its query criteria
        /// before each use.
        /// </summary>
        private DataManager dbMgr;
        private int jobId;

        /// <summary>
        /// With this constructor jobId keeps its default of 0.
        /// </summary>
        public JobDeletion(string connStr) {
            dbMgr = new DataManager(connStr);
        }

        public JobDeletion(string connStr, int jobId) {
            this.jobId = jobId;
            dbMgr = new DataManager(connStr);
        }

        public JobDeletion(int jobId) {
            this.jobId = jobId;
            dbMgr = new DataManager(Config.Dsn);
        }

        /// <summary>
        /// Delete the job
        /// </summary>
        public bool Delete() {

            try {
                // retrieving the data
                dbMgr.QueryCriteria.Clear();
                dbMgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobId, MatchType.Exact);
                // An id with no matching row gives an empty collection; the loops then add nothing
                // and the method still goes on to CommitAll.
                MaterialListCollection mlCol = dbMgr.GetMaterialListCollection(new DataManagerBase.FetchPathRelation[] {
                    FetchPath.MaterialList.MaterialListDetail, 
                    FetchPath.MaterialList.MaterialListDetail.MarkOperation, 
                    FetchPath.MaterialList.MaterialListDetail.CutOperation,
                    FetchPath.MaterialList.MaterialListDetail.CutPiece,
                    FetchPath.MaterialList.MaterialListDetail.BatchedMaterialListDetail,
                    FetchPath.MaterialList.MaterialListDetail.BatchedMaterialListDetail.WorkOrder,
                    FetchPath.MaterialList.MaterialListDetail.BatchedMaterialListDetail.WorkOrder.Cart,
                    FetchPath.MaterialList.MaterialListDetail.BatchedMaterialListDetail.WorkOrder.ProductionRun
                });

                // marking them as deleted
                List<BusinessBase> lstBB = new List<BusinessBase>();
                // Within each detail, the operations and pieces go first. Then, for each batched
                // detail, come its carts, work order, production run and the batched detail
                // itself. The detail follows, and the material list comes last.
                foreach (MaterialList ml in mlCol) {
                    foreach (MaterialListDetail mld in ml.MaterialListDetails) {
                        foreach (MarkOperation markOp in mld.MarkOperations) {
                            lstBB.Add(markOp);
                        }
                        foreach (CutOperation cutOp in mld.CutOperations) {
                            lstBB.Add(cutOp);
                        }
                        foreach (CutPiece cutPiece in mld.CutPieces) {
                            lstBB.Add(cutPiece);
                        }
                        foreach (BatchedMaterialListDetail bmld in mld.BatchedMaterialListDetails) {
                            WorkOrder wo = bmld.WorkOrder;
                            foreach (Cart cart in wo.Carts) {
                                lstBB.Add(cart);
                            }
                            lstBB.Add(wo);
                            lstBB.Add(wo.ProductionRun);
                            lstBB.Add(bmld);
                        }
                        lstBB.Add(mld);
                    }
                    lstBB.Add(ml);
                }
                foreach (BusinessBase bb in lstBB) {
                    bb.Delete();
                }

                // save to the database
                dbMgr.CommitAll();
                return true;
            } catch {
                // Any exception from the fetch, a Delete call or the commit ends here as false,
                // and its details are dropped.
                return false;
            }
        }
    }
}
