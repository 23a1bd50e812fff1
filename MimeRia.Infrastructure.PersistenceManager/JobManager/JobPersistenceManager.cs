/*
 * Forwards each PSJ persistence request to a node-type-specific IJobPersistenceManager. Most
 * methods fetch the DataManager registered in DBPortal under DBKey, get the handler from
 * EntityAccessFactory using the node's NodeType name, assign the DataManager to its DM property
 * and delegate. The constructor's AddDbMgr call registers that key, so an instance must be
 * constructed before any GetDBMagr lookup here can find it. ReleaseLock skips the DataManager
 * step. IsMovedOrDeleted, SaveDefinedBundles, Move and GetRootNodeVersion go directly to
 * EntityAccessHelper.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Xml;
using System.Data.SqlClient;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    public class JobPersistenceManager
    {
        /// <summary>
        /// Only the constructor uses this field; the methods call DBPortal.GetInstance() again for
        /// their lookups.
        /// </summary>
        DBPortal portal = DBPortal.GetInstance();
        /// <summary>
        /// Key under which the constructor registers the DataManager and under which every lookup
        /// in this class retrieves it.
        /// </summary>
        public static string DBKey = "JobPersistenceManager";

        private IiLevelProgressBarService progressBarService;

        public IiLevelProgressBarService ProgressBarService
        {
            get { return progressBarService; }
            set { progressBarService = value; }
        }

        public JobPersistenceManager()
        {
            portal.AddDbMgr(DBKey);
        }


        #region PSJ methods

        /// <summary>
        /// For "Partial" or "Retired", the status is wrapped in single quotes and sent to usp_psj;
        /// for example "Retired" is passed as "'Retired'". Any other status goes unquoted to
        /// usp_GetPSJTree. The cutoff date is sent as a short date string, so its format follows
        /// the current culture.
        /// </summary>
        public DataSet ReadPSJData(DateTime cutoffDate, String status)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);

            if (status == "Partial" || status == "Retired")
            {
                status = "'" + status + "'";
                return dm.ExecuteProcedure("usp_psj", new SqlParameter("@CutOffDate", cutoffDate.ToShortDateString()), new SqlParameter("Status", status));
            }
            else
            {
                return dm.ExecuteProcedure("usp_GetPSJTree", new SqlParameter("@CutOffDate", cutoffDate.ToShortDateString()), new SqlParameter("Status", status));
            }
        }

        /// <summary>
        /// Asks the node's handler for a lock, with the shared DataManager attached first.
        /// </summary>
        public OptifabLock GetLock(PSJBase node)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
            iJobPersisitenceManager.DM = dm;
            return iJobPersisitenceManager.GetLock();
        }

        /// <summary>
        /// Unlike the other operations, no DataManager is assigned; the handler gets only the lock
        /// to release.
        /// </summary>
        public void ReleaseLock(PSJBase node, OptifabLock theLock)
        {
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
            iJobPersisitenceManager.ReleaseLock(theLock);
        }

        public bool IsDeleted(PSJData data)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            // The handler is built from data.NewEntity() because only PSJData is available here;
            // the deletion check itself is keyed by data.UID.
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(data.NodeType.ToString(), data.NewEntity());
            iJobPersisitenceManager.DM = dm;
            return iJobPersisitenceManager.IsDeleted(data.UID);
        }

        public NodeChangeType IsMovedOrDeleted(PSJData data)
        {
            return EntityAccessHelper.IsMovedOrDeleted(data);
        }

        public void Read(PSJBase node)
        {
            try
            {
                DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
                // Empties the shared DataManager's DataSet before reading, so rows left from
                // earlier calls under the same key are not mixed into this read.
                dm.DataSet.Clear();
                
                IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
                iJobPersisitenceManager.DM = dm;
                iJobPersisitenceManager.Read();
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        public UpdateResult Insert(PSJBase node)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            IJobPersistenceManager iJobPersisitenceManager =EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
            iJobPersisitenceManager.DM = dm;
            return iJobPersisitenceManager.Insert();
        }

        public UpdateResult Save(PSJBase node, PSJData psjData)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
            // A non-null psjData matters to the handler; for projects it makes Update lock the
            // children and push the status down the tree.
            iJobPersisitenceManager.PsjData = psjData;
            iJobPersisitenceManager.DM = dm;
            return iJobPersisitenceManager.Update();
        }

        public UpdateResult Delete(PSJBase node)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
            iJobPersisitenceManager.DM = dm;
            return iJobPersisitenceManager.Delete(node);
        }

        /// <summary>
        /// The import outcome is returned twice: the UpdateResult and the out JobImportResult,
        /// which the handler fills.
        /// </summary>
        public UpdateResult Import(List<ProcessEntity> processEntities, PSJBase node, XmlDataDocument doc, out JobImportResult jobImportResult)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
            iJobPersisitenceManager.DM = dm;
            
            return iJobPersisitenceManager.Import(processEntities, doc, out jobImportResult);
        }

        /// <summary>
        /// Copies the node through its handler with the shared DataManager attached.
        /// </summary>
        public UpdateResult Duplicate(PSJBase node)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node); 
            iJobPersisitenceManager.DM = dm;
            return iJobPersisitenceManager.Duplicate();
        }

        public UpdateResult SaveDefinedBundles(ProductCollection products, PSJBase entity)
        {
            return EntityAccessHelper.SaveDefinedBundles(products, entity);
        }

        public UpdateResult Move(PSJBase source, PSJBase target)
        {
            return EntityAccessHelper.Move(source, target);
        }

        public int GetRootNodeVersion()
        {
            return EntityAccessHelper.GetRootNodeVersion();
        }

        /// <summary>
        /// Changes only the node's status through its handler; unlike Save, it passes no PSJData.
        /// </summary>
        public void UpdateStatus(PSJBase node)
        {
            DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            IJobPersistenceManager iJobPersisitenceManager = EntityAccessFactory.GetJobPersistenceManager(node.NodeType.ToString(), node);
            iJobPersisitenceManager.DM = dm;
            iJobPersisitenceManager.UpdateStatus();
        }

        #endregion
    }
}
