/*
 * Handles persistence for a job tree whose nodes are rows in the ProjectGrouping table. It holds a
 * shared DataManager, the current node (psjBase) and that node's data tree (psjData). Every query
 * on dm clears dm.QueryCriteria before adding criteria, so the criteria never carry over between
 * calls. The class provides soft delete, node and child locking with version checks, version and
 * status changes across the tree, and a single-commit import. Subclasses supply Read, Insert and
 * Update. A lock that succeeds must later be freed through ReleaseLock.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Xml;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using OrmLib;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using ProjectGrouping = MimeRia.Infrastructure.JalriTo.ProjectGrouping;
using ProjectGroupingCollection = MimeRia.Infrastructure.JalriTo.ProjectGroupingCollection;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    public abstract class EntityAccessBase : IJobPersistenceManager
    {
        /// <summary>
        /// Message that Delete returns when the node still has at least one child that is not
        /// deleted.
        /// </summary>
        const string HasChildren = "Has children. Can't delete";
        const string HasChanged = "The record has been updated by others. Please refresh the data";
        
        /// <summary>
        /// The constructor does not set dm, so it has to be assigned through DM before any method
        /// that queries.
        /// </summary>
        protected DataManager dm;
        protected PSJBase psjBase;
        protected PSJData psjData;

        public DataManager DM
        {
            get { return dm; }
            set { dm = value; }
        }

        /// <summary>
        /// Write-only; GetChildrenLock walks this tree, so it must be set before that method is
        /// called.
        /// </summary>
        public PSJData PsjData
        {
            set { psjData = value; }
        }

        protected EntityAccessBase(PSJBase psjBase)
        {
            this.psjBase = psjBase;
        }

        #region IJobPersistenceManager Members

        public abstract void Read();
        public virtual UpdateResult Duplicate()
        {
            throw new NotImplementedException("Not implemented.Call this method from JobEntityAccess.");
        }
        public abstract UpdateResult Insert();
        public abstract UpdateResult Update();
        public virtual UpdateResult Import(List<ProcessEntity> processEntities, XmlDataDocument doc, out JobImportResult jobImportResult)
        {
            throw new NotImplementedException("Not implemented.Call this method from JobEntityAccess.");
        }

        #endregion

        /// <summary>
        /// Returns false when no row has this Uid; otherwise returns the row's IsDelete flag.
        /// </summary>
        public bool IsDeleted(int Uid)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, Uid);
            ProjectGrouping pg = dm.GetProjectGrouping();
            return (pg != null) && (bool)pg.IsDelete;
        }

        /// <summary>
        /// Gathers every descendant of psjData into a map from UID to node and locks them in one
        /// call. The versions are then checked even when the lock failed, so a stale result can
        /// replace the lock-failure result. The lock is returned through the out parameter, and the
        /// caller must release it when Success is true.
        /// </summary>
        protected UpdateResult GetChildrenLock(out OptifabLock optifabLock)
        {
            Hashtable htUidVersion = new Hashtable();
            GetUidVersion(psjData, htUidVersion);
            // The root itself is removed, so only its descendants are locked and version-checked
            // here.
            htUidVersion.Remove(psjData.UID);

            ILock ilock = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            optifabLock = ilock.GetLock(LockResource.ProjectGrouping, new System.Collections.ArrayList(htUidVersion.Keys));

            UpdateResult updateResult = null;
            if (!optifabLock.Success)
            {
                updateResult = EntityAccessHelper.GetFailResult(optifabLock);
            }

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, htUidVersion.Keys, MatchType.In);
            ProjectGroupingCollection childPgCollection = dm.GetProjectGroupingCollection();
            // Each local version is overwritten with the database value. For example, a local
            // version of 3 and a stored version of 5 gives a stale result, and the local copy
            // becomes 5.
            foreach (ProjectGrouping pg in childPgCollection)
            {
                PSJData tempPsjData = (PSJData)htUidVersion[pg.Uid];
                int oldVersion = tempPsjData.Version;
                if (oldVersion != pg.Version)
                {
                    updateResult = EntityAccessHelper.GetStaleResult();
                }
                tempPsjData.Version = (int)pg.Version;
            }


            if(updateResult == null)
            {
                updateResult = new UpdateResult();
                updateResult.Result = true;
            }
            
            return updateResult;
        }

        /// <summary>
        /// Depth-first walk that keeps the first node seen for each UID. It does not descend below
        /// Operation nodes, so their children are never collected.
        /// </summary>
        private void GetUidVersion(PSJData psjData, Hashtable uidVersion)
        {
            if (!uidVersion.ContainsKey(psjData.UID))
            {
                uidVersion.Add(psjData.UID, psjData);
            }

            if (psjData.NodeType == PSJNodeType.Operation)
            {
                return;
            }
            foreach (PSJData child in psjData.Children)
            {
                this.GetUidVersion(child, uidVersion);
            }
        }

        /// <summary>
        /// Bumps the version and sets the status on the node and its descendants, stopping at
        /// Operation nodes just as GetUidVersion does.
        /// </summary>
        protected void UpdatePsjDataTree(PSJData psjData, string newStatus)
        {
            psjData.Version++;
            psjData.Status = newStatus;

            if (psjData.NodeType == PSJNodeType.Operation)
            {
                return;
            }
            foreach (PSJData child in psjData.Children)
            {
                this.UpdatePsjDataTree(child, newStatus);
            }
        }

        /// <summary>
        /// Only processes marked New are changed, to Insert; processes with any other action are
        /// left as they are.
        /// </summary>
        protected void AcceptProcessChange(JobProcessCollection pc)
        {
            foreach (JobProcess jobProcess in pc)
            {
                if (jobProcess.EntityAction == EntityAction.New)
                {
                    jobProcess.EntityAction = EntityAction.Insert;
                }
            }
        }
        /// <summary>
        /// Soft delete. It refuses while any child that is not deleted exists, then locks the node
        /// and compares versions. On a match it sets IsDelete, increments the version and commits.
        /// On a mismatch it releases the lock and returns HasChanged.
        /// </summary>
        public virtual UpdateResult Delete(PSJBase node)
        {
            UpdateResult updateResult = new UpdateResult();

            //check if it has child
            dm.QueryCriteria.Clear();

            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ParentID, node.UID);
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.IsDelete, false);
            ProjectGroupingCollection pgCollection = dm.GetProjectGroupingCollection();
            if (pgCollection.Count > 0)
            {
                updateResult.Message = HasChildren;
                updateResult.Result = false;
                return updateResult;
            }

            //get lock
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, node.UID);
            ProjectGrouping pg = dm.GetProjectGrouping();

            ILock mylock = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock optifabLock = mylock.GetLock(LockResource.ProjectGrouping, node.UID);
            if (optifabLock.Success)
            {
                // Optimistic check: a node version of 4 against a stored 4 commits the row as
                // deleted with version 5; a stored 5 returns HasChanged instead.
                if (node.Version == (int)pg.Version)
                {
                    pg.IsDelete = true;
                    pg.Version += 1;
                    try
                    {
                        dm.CommitAll();
                        updateResult.Result = true;
                        updateResult.Message = string.Empty;
                        // After a successful commit, AcceptChanges keeps the in-memory DataSet in
                        // step with the database. RejectChanges in the catch blocks rolls back the
                        // IsDelete and Version edits.
                        dm.DataSet.AcceptChanges();
                    }
                    catch (SqlException exception)
                    {
                        updateResult.Message = exception.Message;
                        updateResult.Result = false;
                        dm.DataSet.RejectChanges();

                    }
                    catch (ApplicationException exception)
                    {
                        updateResult.Message = exception.Message;
                        updateResult.Result = false;
                        dm.DataSet.RejectChanges();
                    }
                    finally
                    {
                        if (optifabLock.Success)
                        {
                            mylock.ReleaseLock(optifabLock);
                        }
                    }
                }
                else
                {
                    mylock.ReleaseLock(optifabLock);
                    updateResult.Result = false;
                    updateResult.Message = HasChanged;
                }
            }
            else
            {
                updateResult.Message = optifabLock.Message;
                updateResult.Result = false;
            }

            return updateResult;
        }

        /// <summary>
        /// Locks psjBase and then checks its version against the stored row. On a mismatch the lock
        /// is released at once, and the returned object is marked failed with the out-of-date
        /// message, so ReleaseLock will skip it.
        /// </summary>
        public virtual OptifabLock GetLock()
        {
            ILock mylock = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock optifabLock = mylock.GetLock(LockResource.ProjectGrouping, psjBase.UID);
            if (optifabLock.Success)
            {
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, psjBase.UID);
                ProjectGrouping pg = dm.GetProjectGrouping();

                if (psjBase.Version != (int)pg.Version)
                {
                    mylock.ReleaseLock(optifabLock);
                    optifabLock.Success = false;
                    optifabLock.Message = EntityAccessHelper.OutOfDateError;
                }
            }
            return optifabLock;
        }

        /// <summary>
        /// Does nothing for a null lock or one that failed, so it is fine to call on any result of
        /// GetLock or GetChildrenLock.
        /// </summary>
        public void ReleaseLock(OptifabLock theLock)
        {
            if ((theLock != null) && theLock.Success)
            {
                ILock mylock = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
                mylock.ReleaseLock(theLock);
            }
        }

        public virtual void UpdateStatus()
        {
            throw new NotImplementedException("Not implemented.Call this method from JobEntityAccess.");
        }

        /// <summary>
        /// Uses its own DataManager so the shared dm's criteria and DataSet stay untouched. A
        /// parent FullName of "A\B" with sName "C" gives "A\B\C".
        /// </summary>
        protected string GetFullName(string sName, int parentID)
        {
            string fullName = string.Empty;

            DataManager getDm = new DataManager(Config.Dsn);
            getDm.QueryCriteria.Clear();
            getDm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, parentID);
            ProjectGrouping pg = getDm.GetProjectGrouping();
            fullName = pg.FullName + "\\" + sName;
            return fullName;
        }

        /// <summary>
        /// Changes only the row held in dm's DataSet; the new version reaches the database with the
        /// next commit.
        /// </summary>
        protected void IncreaseVersionNumber()
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, psjBase.UID);
            ProjectGrouping projectGrouping = dm.GetProjectGrouping();
            projectGrouping.Version += 1;
        }

        /// <summary>
        /// Registers dm with DBPortal under the node's UID string, imports, bumps the stored
        /// version, and commits as a single unit. psjBase.Version is incremented only after the
        /// commit succeeds. Any exception rolls back the DataSet and returns a fixed failure
        /// message, with jobImportResult left empty or partly filled.
        /// </summary>
        protected UpdateResult InternalImport(List<ProcessEntity> processEntities, XmlDataDocument doc, string jobName, out JobImportResult jobImportResult)
        {
            UpdateResult updateResult = new UpdateResult();
            jobImportResult = new JobImportResult();
            try
            {
                DBPortal.GetInstance().AddDbMgr(psjBase.UID.ToString(), dm);
                jobImportResult = ImportDetail(processEntities, doc, jobName);
                IncreaseVersionNumber();
                DBPortal.GetInstance().Commit(psjBase.UID.ToString());
                this.psjBase.Version++;
            }
            catch (Exception)
            {
                updateResult.Result = false;
                updateResult.Message = "Import " + jobName + " fails due to database error. Please try it again.";
                dm.DataSet.RejectChanges();
                return updateResult;
            }
            updateResult.Result = true;
            return updateResult;
        }

        /// <summary>
        /// Replaces the last path segment. With FullName "A\B\Old" and SName "Old", the match is at
        /// index 3, giving "A\B\New". If "\Old" is not found, only SName changes.
        /// </summary>
        protected static void ReplaceFullName(string sname, ProjectGrouping pg)
        {
            int index = pg.FullName.LastIndexOf("\\" + pg.SName);
            if (index > -1)
            {
                pg.FullName = pg.FullName.Substring(0, index) + "\\" + sname;
            }
            pg.SName = sname;
        }

        private JobImportResult ImportDetail(List<ProcessEntity> processEntities, XmlDataDocument doc, string jobName)
        {
            XmlToDatabase xmlToDatabase = new XmlToDatabase(doc);
            xmlToDatabase.ProcessEntities = processEntities;
            xmlToDatabase.Uid = psjBase.UID;
            xmlToDatabase.JobName = jobName;
            // Converts between the two enums by member name; Enum.Parse throws if NodeType has no
            // member with the same name.
            xmlToDatabase.NodeType = (NodeType)Enum.Parse(typeof(NodeType), psjBase.NodeType.ToString());
            return xmlToDatabase.Save();
        }

    }
}
