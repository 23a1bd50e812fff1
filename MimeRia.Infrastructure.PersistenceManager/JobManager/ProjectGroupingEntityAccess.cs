/*
 * Reads, inserts and renames a project grouping through the shared data manager dm, copying values
 * between JalriTo rows and the business-entity ProjectGrouping held in psjBase. Read fetches the
 * grouping together with its normal, non-deleted child groupings and flattens their projects into
 * a new ProjectCollection. Insert and Update each take a row lock, compare a version number to
 * detect stale data, change rows, commit, and release the lock before returning. A successful
 * Insert calls Read, so the caller's entity ends up reloaded from the stored rows.
 */
using System;
using OrmLib;
using MimeRia.Infrastructure.JalriTo;
using FetchPath = MimeRia.Infrastructure.JalriTo.FetchPath;
using ProjectGroupingJoinPath = MimeRia.Infrastructure.JalriTo.JoinPath;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using ProjectGrouping = MimeRia.Infrastructure.Interface.BusinessEntities.ProjectGrouping;
using Project = MimeRia.Infrastructure.Interface.BusinessEntities.Project;
using ProjectCollection = MimeRia.Infrastructure.Interface.BusinessEntities.ProjectCollection;
using ProjectGroupingCollection = MimeRia.Infrastructure.JalriTo.ProjectGroupingCollection;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager {
    public class ProjectGroupingEntityAccess : EntityAccessBase {
        /// <summary>
        /// Used by Insert when the supplied name is null, empty or only whitespace.
        /// </summary>
        private const string defaultName = "New ProjectGrouping";
        protected ProjectGroupingEntityAccess(ProjectGrouping pg)
            : base(pg) {
        }

        /// <summary>
        /// The constructor is protected, so instances are created through this factory.
        /// </summary>
        public static ProjectGroupingEntityAccess GetInstance(ProjectGrouping pg) {            
            return new ProjectGroupingEntityAccess(pg);
        }

        public override void Read() {
            ProjectGrouping pg = (ProjectGrouping)psjBase;

            // Clearing first keeps criteria left on the shared dm by an earlier call from being
            // combined with these.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(ProjectGroupingJoinPath.ProjectGrouping.Columns.ParentID, pg.UID);
            dm.QueryCriteria.And(ProjectGroupingJoinPath.ProjectGrouping.Columns.IsDelete, false);
            dm.QueryCriteria.And(ProjectGroupingJoinPath.ProjectGrouping.Columns.ImageIndex, 
                (int)ProjectGroupingManager.ImageIndex.ProjectGroupingNormal);
            // The Or brings in the grouping's own row, which is needed below as sortedpg,
            // alongside the child rows matched by ParentID.
            dm.QueryCriteria.Or(ProjectGroupingJoinPath.ProjectGrouping.Columns.Uid, pg.UID);
            
            // The fetch paths load each grouping's Projects and their Sites, which the loop reads;
            // rows are ordered by SName.
            ProjectGroupingCollection pgc =
                dm.GetProjectGroupingCollection(
                    FetchPath.ProjectGrouping.Project,
                    FetchPath.ProjectGrouping.Project.Site).SortBy("SName"); 

            // The collection is replaced rather than appended to, so calling Read again does not
            // duplicate projects.
            pg.ProjectCollection = new ProjectCollection();

            // Indexing [0] throws if the grouping's own row was not returned.
            JalriTo.ProjectGrouping sortedpg = pgc.FilterByUid(pg.UID)[0];
            foreach (JalriTo.ProjectGrouping tpg in pgc) {
                // The filter is repeated because the grouping's own row arrives through the Or
                // whatever its flags are. Its projects are added only if it is itself normal and
                // not deleted.
                if (tpg.IsDelete != true && tpg.ImageIndex == (int)ProjectGroupingManager.ImageIndex.ProjectGroupingNormal) {
                    foreach (JalriTo.Project tp in tpg.Projects) {
                        Project p = new Project();
                        p.ProjectName = tp.ProjectName;
                        p.ProjectID = tp.ProjectID;
                        p.Notes = tp.Notes;
                        p.SiteCount = tp.Sites.Count;
                        p.NodeType = PSJNodeType.Project;
                        p.UID = (int)tp.Uid;
                        p.Version = (int)tp.Version;
                        // Projects found under child groupings are also parented to the requested
                        // grouping, so they appear flattened beneath it.
                        p.ParentID = sortedpg.Uid;
                        p.ParentVersion = (int)sortedpg.Version;
                        p.ChildID = tp.ProjectID;
                        pg.ProjectCollection.Add(p);
                    }
                }
            }

            pg.ProjectGroupingName = sortedpg.SName;

            EntityAccessHelper.SetNodeTagData(pg, sortedpg);
        }

        public override UpdateResult Insert() {
            ProjectGrouping pg = (ProjectGrouping)psjBase;
            
            UpdateResult result = new UpdateResult();

            // The lock is on the parent because the insert raises the parent's version.
            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock l = lockMgr.GetLock(LockResource.ProjectGroupingTable,
                pg.ParentID);    

            try {
                if (!l.Success) {
                    return EntityAccessHelper.GetFailResult(l);
                }

                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(ProjectGroupingJoinPath.ProjectGrouping.Columns.Uid, pg.ParentID);
                JalriTo.ProjectGrouping parentpg = dm.GetProjectGrouping();

                // Optimistic check: a caller holding parent version 3 while the store has 4 gets a
                // stale result and nothing changes.
                if (parentpg.Version != pg.ParentVersion) {
                    return EntityAccessHelper.GetStaleResult();
                }

                // Raising the parent version makes other holders of the old parent version stale.
                parentpg.Version += 1;

                try {
                    DateTime now = DateTime.Now;                  
                    
                    int id = Util.GetPKForProjectGrouping(dm);
                    JalriTo.ProjectGrouping pp = dm.NewProjectGrouping(id);
                    
                    pp.SName = defaultName;
                    // A name such as "  " trims to length 0, so the default name is kept.
                    if (pg.ProjectGroupingName != null && pg.ProjectGroupingName.Trim().Length != 0) {
                        pp.SName = pg.ProjectGroupingName;
                    }                    
                    pp.ParentID = pg.ParentID;                    
                    pp.ChildID = 0;
                    pp.SelectedImageIndex = (int)ProjectGroupingManager.ImageIndex.ProjectGroup;
                    pp.ImageIndex = (int)ProjectGroupingManager.ImageIndex.ProjectGroup;
                    pp.CreationDateTime = now;
                    pp.LastModifiedTime = now;
                    pp.Version = 1;
                    pp.FullName = GetFullName(pp.SName, pg.ParentID);
                    
                    // One commit writes both the parent's version bump and the new row.
                    dm.CommitAll();                    
                    dm.DataSet.AcceptChanges();

                    result.Result = true;
                    pg.UID = id;
                    pg.ChildID = 0;
                    // Mirrors the stored bump, for example from 3 to 4, so the caller's next
                    // parent check still matches.
                    pg.ParentVersion = pg.ParentVersion + 1;
                    // Reloads pg under its new UID, filling its projects, name and tag data.
                    Read();
                }               
                catch (SqlException) {                    
                    // Discards the uncommitted dataset edits so later use of dm does not carry
                    // them.
                    dm.DataSet.RejectChanges();

                    result.Result = false;
                    result.Message = EntityAccessHelper.OutOfDateError;                    
                }
                catch (ApplicationException) {
                    dm.DataSet.RejectChanges();

                    result.Result = false;
                    result.Message = EntityAccessHelper.OutOfDateError;
                }
            } finally {
                // The early returns inside the try also pass through here, so an acquired lock is
                // released on every path.
                if (l.Success) {
                    lockMgr.ReleaseLock(l);
                }
            }           
            return result;
        }

        public override UpdateResult Update() {
            ProjectGrouping pg = (ProjectGrouping)psjBase;
            UpdateResult result = new UpdateResult();

            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            // Unlike Insert, the lock is on the grouping's own row, because only that row changes.
            OptifabLock l = lockMgr.GetLock(LockResource.ProjectGroupingTable,
                pg.UID);

            if (l.Success) {
                JalriTo.ProjectGrouping currpg;
                try {
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(ProjectGroupingJoinPath.ProjectGrouping.Columns.Uid, pg.UID);
                currpg = dm.GetProjectGrouping();

                // This path returns before the later finally, so it releases the lock itself.
                if (pg.Version != currpg.Version) {
                    result.Result = false;
                    result.Message = EntityAccessHelper.OutOfDateError;
                    lockMgr.ReleaseLock(l);
                    return result;
                }

                // The name is taken as given, with no fallback to the default name. FullName is
                // recomputed from it and ParentID.
                currpg.SName = pg.ProjectGroupingName;
                currpg.FullName = GetFullName(currpg.SName, pg.ParentID);
                currpg.LastModifiedTime = DateTime.Now;
                currpg.Version += 1;
                }
                catch {
                    lockMgr.ReleaseLock(l);
                    throw;
                }

                try {
                    dm.CommitAll();
                    dm.DataSet.AcceptChanges();
                    result.Result = true;

                    // The caller's version advances only after a successful commit, for example
                    // from 5 to 6.
                    pg.Version = (int)currpg.Version;
                   
                }
                catch (SqlException) {
                    dm.DataSet.RejectChanges();

                    result.Result = false;
                    result.Message = EntityAccessHelper.OutOfDateError;
                }
                catch (ApplicationException) {
                    dm.DataSet.RejectChanges();

                    result.Result = false;
                    result.Message = EntityAccessHelper.OutOfDateError;
                }
                finally {
                    if (l.Success) {
                        lockMgr.ReleaseLock(l);
                    }
                }
            }
            else {
                // When the lock cannot be acquired, the lock's own message is passed back to the
                // caller.
                result.Result = false;
                result.Message = l.Message;
            }
            return result;
        }
    }
}
