/*
 * Reads, creates and updates a project node, mapping the business-entity Project to the JalriTo
 * Project and ProjectGrouping rows through the inherited dm, which the caller must set first. Read
 * loads the project with its sites and material lists. It uses the ImageIndex-3 grouping rows to
 * get each site's version, UID and delete flag. Insert and Update each take an OptiFab lock and
 * compare the caller's version with the stored grouping version. They then increment that version,
 * commit, and release every lock they hold in a finally block. When psjData is set, Update also
 * locks the children and cascades the project's status to the sites and material lists.
 */
using System;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using OrmLib;
using Constants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using ProjectGrouping = MimeRia.Infrastructure.JalriTo.ProjectGrouping;
using ProjectGroupingCollection = MimeRia.Infrastructure.JalriTo.ProjectGroupingCollection;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    public class ProjectEntityAccess : EntityAccessBase
    {
        /// <summary>
        /// Name given to a new project whose name is null or only whitespace.
        /// </summary>
        private const string defaultName = "New Project";

        /// <summary>
        /// The constructor is protected, so instances come from GetInstance.
        /// </summary>
        protected ProjectEntityAccess(MimeRia.Infrastructure.Interface.BusinessEntities.Project P) : base(P) { }

        public static ProjectEntityAccess GetInstance(MimeRia.Infrastructure.Interface.BusinessEntities.Project P)
        {
            return new ProjectEntityAccess(P);
        }

        public override void Read()
        {
            MimeRia.Infrastructure.Interface.BusinessEntities.Project project = (MimeRia.Infrastructure.Interface.BusinessEntities.Project)psjBase;
            dm.QueryCriteria.Clear();
            // Project rows are keyed by ChildID, while grouping rows are keyed by UID; Insert sets
            // UID to the grouping key and ChildID to the project key.
            dm.QueryCriteria.And(JoinPath.Project.Columns.ProjectID, project.ChildID);
            Infrastructure.JalriTo.Project p = dm.GetProject(FetchPath.Project.Site.MaterialList);
            dm.QueryCriteria.Clear();
            // Loads every grouping row with ImageIndex 3. The site loop looks up each site's row
            // in this collection by child ID, so a row must exist for each site, or the [0] index
            // throws.
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, 3, MatchType.Exact);
            ProjectGroupingCollection groupings = dm.GetProjectGroupingCollection();

            // The collection is reset before the null check, so a project that is not found ends
            // up with an empty SiteCollection.
            project.SiteCollection = new MimeRia.Infrastructure.Interface.BusinessEntities.SiteCollection();
            if (p != null)
            {
                project.ProjectName = p.ProjectName;
                project.ProjectID = p.ProjectID;
                project.NodeType = PSJNodeType.Project;
                project.SiteCount = p.Sites.Count;
                project.Notes = p.Notes;
                // Enum.Parse throws if the stored status string is not a Constants.Status name.
                project.Status = (Constants.Status)Enum.Parse(typeof(Constants.Status), p.Status);
                foreach (MimeRia.Infrastructure.JalriTo.Site site in p.Sites.SortBy("SiteName"))
                {
                    // Skips sites whose grouping row is flagged as deleted.
                    if (!(groupings.FilterByChildID(site.SiteID)[0].IsDelete == true))
                    {
                        MimeRia.Infrastructure.Interface.BusinessEntities.Site siteData = new MimeRia.Infrastructure.Interface.BusinessEntities.Site();
                        siteData.SiteID = site.SiteID;
                        siteData.SiteName = site.SiteName;
                        // Version and UID come from the site's grouping row, while the parent ID
                        // and parent version come from the project's Uid and Version.
                        siteData.Version = (int)groupings.FilterByChildID(site.SiteID)[0].Version;
                        siteData.Notes = site.Notes;
                        siteData.UID = groupings.FilterByChildID(site.SiteID)[0].Uid;
                        siteData.ParentID = (int)p.Uid;
                        siteData.ParentVersion = (int)p.Version;
                        siteData.JobCount = site.MaterialLists.Count;
                        // Size is the first cell of the stored procedure's first table, kept as a
                        // string.
                        siteData.Size = StoredProcedures.usp_GetSizeForJobOrSite("Site", site.SiteID).Tables[0].Rows[0][0].ToString();
                        project.SiteCollection.Add(siteData);
                    }
                }

                dm.QueryCriteria.Clear();
                // Fetches the project's own grouping row by UID for SetNodeTagData.
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, project.UID);
                ProjectGrouping pg = dm.GetProjectGrouping();

                EntityAccessHelper.SetNodeTagData(project, pg);
            }
        }

        public override UpdateResult Insert()
        {
            MimeRia.Infrastructure.Interface.BusinessEntities.Project project = (MimeRia.Infrastructure.Interface.BusinessEntities.Project)psjBase;
            DateTime modificationTime = DateTime.Now;
            UpdateResult r = new UpdateResult();
            ILock lockMgr = null;
            OptifabLock lck = null;
            MimeRia.Infrastructure.JalriTo.ProjectGrouping parent = null;
            try
            {
                lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
                // Locks the parent grouping, not the new project, because the parent's version is
                // what changes here.
                lck = lockMgr.GetLock(LockResource.ProjectGrouping, project.ParentID);
                if (!lck.Success)
                {
                    return EntityAccessHelper.GetFailResult(lck);
                }

                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, project.ParentID, MatchType.Exact);
                parent = dm.GetProjectGrouping();
                // Optimistic check: if the caller holds ParentVersion 4 but the stored version is
                // 5, the result is stale, nothing is written, and finally releases the lock.
                if (project.ParentVersion != (int)parent.Version)
                {
                    return EntityAccessHelper.GetStaleResult();
                }
                // Incrementing the parent's version makes any other caller still holding the old
                // parent version get a stale result.
                parent.Version = parent.Version + 1;
                // Two keys are generated. pk identifies the grouping row and pkP the project row;
                // g.ChildID points to the project, and p.Uid points back to the grouping.
                int pk = MimeRia.Infrastructure.JalriTo.Util.GetPKForProjectGrouping(dm);
                MimeRia.Infrastructure.JalriTo.ProjectGrouping g = dm.NewProjectGrouping(pk);
                g.ParentID = project.ParentID;
                g.ImageIndex = 2;
                g.SelectedImageIndex = 2;
                g.CreationDateTime = modificationTime;
                g.LastModifiedTime = modificationTime;
                int pkP = MimeRia.Infrastructure.JalriTo.Util.GetPKForProject(dm);
                g.ChildID = pkP;
                g.SName = ProjectEntityAccess.defaultName;
                // Example: a name of "   " trims to length 0, so the grouping keeps "New Project".
                if (project.ProjectName != null && project.ProjectName.Trim().Length != 0)
                {
                    g.SName = project.ProjectName;
                }
                // The full path is the parent's path plus a backslash and the name, for example
                // "Root\\A" becomes "Root\\A\\New Project".
                g.FullName = parent.FullName + "\\" + g.SName;
                g.Version = 1;
                Infrastructure.JalriTo.Project p = dm.NewProject(pkP, g);
                p.Uid = pk;
                p.ProjectName = g.SName;
                p.Status = Constants.Status.Development.ToString();
                p.Notes = string.Empty;
                p.CreationDateTime = modificationTime;
                p.CompletionDateTime = modificationTime;
                p.LastMaintDate = modificationTime;
                p.Version = 1;

                {
                    try
                    {
                        // After a successful commit, the new keys and the incremented parent
                        // version are written back to the entity. Read() then reloads it from the
                        // stored rows.
                        dm.CommitAll();
                        dm.DataSet.AcceptChanges();
                        r.Result = true;
                        r.Message = string.Empty;
                        project.UID = pk;
                        project.ChildID = pkP;
                        project.ParentVersion = Convert.ToInt32(parent.Version.ToString());
                        Read();
                    }
                    catch (System.Data.SqlClient.SqlException ex)
                    {
                        // Rejecting the changes discards the new rows and the parent version
                        // increment; both SQL and application errors are reported as
                        // OutOfDateError.
                        dm.DataSet.RejectChanges();
                        r.Result = false;
                        r.Message = EntityAccessHelper.OutOfDateError;

                    }
                    catch (ApplicationException ex)
                    {
                        dm.DataSet.RejectChanges();
                        r.Result = false;
                        r.Message = EntityAccessHelper.OutOfDateError;

                    }
                }
            }
            finally
            {
                // The lock is released only if it was acquired, including after a stale or failed
                // result.
                if (lck != null && lck.Success)
                {
                    lockMgr.ReleaseLock(lck);
                }
            }
            return r;
        }

        public override UpdateResult Update()
        {
            UpdateResult ret = new UpdateResult();
            OptifabLock pLock = null;
            // psjData is set only on the cascading path, for example from Save; the children are
            // locked first, and a failure returns before the project lock is requested.
            if (psjData != null)
            {
                ret = GetChildrenLock(out pLock);
                if (!ret.Result)
                    return ret;
            }

            MimeRia.Infrastructure.Interface.BusinessEntities.Project project = (MimeRia.Infrastructure.Interface.BusinessEntities.Project)psjBase;
            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            // If this lock fails, the children lock is released right here because the try/finally
            // below has not been entered yet.
            OptifabLock lck = lockMgr.GetLock(LockResource.ProjectGrouping, project.UID);
            if (!lck.Success)
            {
                if (pLock != null && pLock.Success)
                    lockMgr.ReleaseLock(pLock);
                ret.Result = false;
                ret.Message = lck.Message;
                return ret;
            }

            try
            {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, project.UID, MatchType.Exact);
            Infrastructure.JalriTo.ProjectGrouping pg = dm.GetProjectGrouping();
            // Returning inside the try still runs finally, so both locks are released on a stale
            // result.
            if (project.Version != (int)pg.Version)
            {
                return EntityAccessHelper.GetStaleResult();
            }
            // Renames only the last path segment: "Root\\Old" becomes "Root\\New". With no
            // backslash, LastIndexOf gives -1, so the path becomes just the new name.
            pg.FullName = pg.FullName.Substring(0, pg.FullName.LastIndexOf('\\') + 1) +
                project.ProjectName;
            pg.SName = project.ProjectName;
            pg.Version = pg.Version + 1;

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Project.Columns.ProjectID, project.ChildID);


            string stringStatus = project.Status.ToString();
            Infrastructure.JalriTo.Project p;
            //if called by User, psjData is null, then we won't set the children's status.
            if (psjData != null && stringStatus != Constants.Status.Development.ToString())
            {
                // The cascade applies only to non-Development statuses, and every site and
                // material list gets the same status string.
                p = dm.GetProject(FetchPath.Project.Site.MaterialList);
                foreach (Infrastructure.JalriTo.Site s in p.Sites)
                {
                    foreach (Infrastructure.JalriTo.MaterialList ml in s.MaterialLists)
                    {
                        ml.Status = stringStatus;
                    }
                    s.Status = stringStatus;
                }
            }
            else
            {
                // Without a cascade, only the project row is loaded.
                p = dm.GetProject();
            }

            //update Project
            if (p != null)
            {
                p.ProjectName = project.ProjectName;
                p.Notes = project.Notes;
                p.Status = stringStatus;

                    try
                    {
                        // On success, UpdatePsjDataTree mirrors the new status in the caller's
                        // tree. project.Version takes the incremented grouping version so the next
                        // Update passes the stale check.
                        dm.CommitAll();
                        ret.Result = true;
                        ret.Message = string.Empty;
                        dm.DataSet.AcceptChanges();
                        if (psjData != null)
                            UpdatePsjDataTree(psjData, stringStatus);
                        project.Version = (int)pg.Version;
                    }
                    catch (System.Data.SqlClient.SqlException ex)
                    {
                        ret.Message = EntityAccessHelper.OutOfDateError;
                        ret.Result = false;
                        // Rolls back the pending project, site, material list and grouping
                        // changes.
                        dm.DataSet.RejectChanges();
                        return ret;
                    }
                    catch (ApplicationException ex)
                    {
                        ret.Result = false;
                        ret.Message = EntityAccessHelper.OutOfDateError;
                        dm.DataSet.RejectChanges();
                        return ret;
                    }
            }
            }
            finally
            {
                // Releases both locks after success, a stale result or an exception.
                if (lck.Success)
                    lockMgr.ReleaseLock(lck);
                if (pLock != null && pLock.Success)
                    lockMgr.ReleaseLock(pLock);
            }
            return ret;
        }
    }
}
