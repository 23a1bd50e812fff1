/*
 * Saves a product's outfeed optimization setting into the job's material list detail rows, under a
 * folder lock and an optimistic version check on the job's project grouping row. Update shares one
 * data manager for both queries, takes a Material lock on the grouping's Uid, compares versions,
 * edits rows in memory, then commits them all. Success syncs the product's versions, failure
 * reverts the dataset, and the lock is released on every path once taken. Reading and inserting
 * are not supported here.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using OrmLib;
using ProjectGrouping = MimeRia.Infrastructure.JalriTo.ProjectGrouping;
using Infrastructure.PersistenceManager.Helper;
namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    /// <summary>
    /// Product EntityAccess
    /// </summary>
    public class ProductEntityAccess: EntityAccessBase
    {
        protected ProductEntityAccess(Product P) : base(P)
        {
        }

        /// <summary>
        /// get instance
        /// </summary>
        public static ProductEntityAccess GetInstance(Product P)
        {
            return new ProductEntityAccess(P);
        }

        ///<summary>
        /// Not supported; products are read through JobEntityAccess.
        /// </summary>
        public override void Read()
        {
            throw new NotImplementedException("Not implemented. Call this method from JobEntityAccess.");
        }

        /// <summary>
        /// Not supported; products are inserted through JobEntityAccess.
        /// </summary>
        public override UpdateResult Insert()
        {
            throw new NotImplementedException("Not implemented. Call this method from JobEntityAccess.");
        }

        /// <summary>
        /// Update a product 
        /// If a dirty data occurs, return a result with 'Result' Property is false.
        /// </summary>
        /// <returns>Update result</returns>
        public override UpdateResult Update()
        {
            Product p = (Product)psjBase;
            UpdateResult updateResult = new UpdateResult();

            DateTime currentTime = DateTime.Now;

            // QueryCriteria builds up conditions, so it is cleared before each query to keep the
            // previous filters from narrowing the next one.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.MaterialListDetail.Columns.MaterialListID, p.JobID, MatchType.Exact);
            dm.QueryCriteria.And(JalriTo.JoinPath.MaterialListDetail.Columns.ProductID, p.ProductID, MatchType.Exact);
            MaterialListDetailCollection lmColl = dm.GetMaterialListDetailCollection();

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.ImageIndex, 4, MatchType.Exact);
            dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.ChildID, p.JobID);
            // The grouping row whose child is this job supplies the lock key (Uid) and the version
            // token checked below.
            ProjectGrouping project = dm.GetProjectGrouping();
            ILock locker = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock FolderLock = locker.GetLock(LockResource.Material, project.Uid);
            // Lock failure returns before any row is touched, passing on the lock manager's
            // message.
            if (FolderLock.Success == false)
            {
                updateResult.Result = false;
                updateResult.Message = FolderLock.Message;
                return updateResult;
            }

            // The product holds the project version it last saw; for example ParentVersion 5
            // against Version 6 means another save came first. The lock is released here because
            // the finally below has not yet been entered.
            if (p.ParentVersion != (int)project.Version)
            {
                locker.ReleaseLock(FolderLock);
                updateResult.Result = false;
                updateResult.Message = EntityAccessHelper.OutOfDateError;
                return updateResult;
            }
            // The bump is only in memory until CommitAll writes it together with the detail rows.
            project.Version += 1;
            if (lmColl.Count > 0)
            {
                foreach (MaterialListDetail lm in lmColl)
                {
                    int rootID = (int)lm.MaterialListDetailRootID;
                    // A row is skipped only when its root row is in this same collection with
                    // state "Batch"; a root outside the collection leaves the row editable.
                    if (lmColl.FilterByMaterialListDetailID(rootID).FilterByState("Batch").Count <= 0)
                    {
                        lm.OutfeedOptimization =
                            PersistenceUtility.GetEnumDescription(p.OutfeedOptimization);
                        lm.LastMaintDate = currentTime;
                    }
                }
            }

            try
            {
                dm.CommitAll();
                // Syncing ParentVersion to the committed value (5 becomes 6) lets the product's
                // next Update pass the version check.
                p.ParentVersion = (int)project.Version;

                updateResult.Result = true;
                updateResult.Message = string.Empty;

                // Marking rows unchanged keeps a later commit on this data manager from resending
                // them.
                dm.DataSet.AcceptChanges();
                p.Version += 1;
            }
            catch (SqlException)
            {
                // Both exception types are reported as out-of-date data, and RejectChanges undoes
                // the version bump and row edits in the dataset.
                updateResult.Message = EntityAccessHelper.OutOfDateError;
                updateResult.Result = false;
                dm.DataSet.RejectChanges();
                return updateResult;
            }
            catch (ApplicationException)
            {
                updateResult.Result = false;
                updateResult.Message = EntityAccessHelper.OutOfDateError;
                dm.DataSet.RejectChanges();
                return updateResult;
            }
            finally
            {
                // Releases the lock after success and after either handled failure.
                if (FolderLock.Success) locker.ReleaseLock(FolderLock);
            }
            return updateResult;
        }
    }
}
