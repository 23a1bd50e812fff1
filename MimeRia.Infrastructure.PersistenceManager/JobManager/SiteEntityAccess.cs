/*
 * Maps a Site business entity to and from the JalriTo Site and ProjectGrouping rows through the
 * inherited data manager dm. Read fills the site's name, notes, status and job collection,
 * building each job from a material list and its first workflow assignment. Insert adds a new
 * ProjectGrouping and Site under a locked parent, and Update saves either the changed job
 * processes or the site's own name, status and notes. Both writers take a lock from LockFactory,
 * compare the caller's version number with the stored Version before writing, and raise the stored
 * Version by one on success. Each write ends with CommitAll followed by AcceptChanges, while
 * SqlException or ApplicationException rolls the DataSet back with RejectChanges and reports
 * OutOfDateError.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data.SqlTypes;
using System.Xml;

using OrmLib;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities;

using Site = MimeRia.Infrastructure.Interface.BusinessEntities.Site;
using JobLocation = MimeRia.Infrastructure.Interface.BusinessEntities.JobLocation;
using WorkflowJobGroup = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroup;
using WorkflowJobType = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobType;
using Constants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using ProjectGrouping = MimeRia.Infrastructure.JalriTo.ProjectGrouping;
using ProjectGroupingCollection = MimeRia.Infrastructure.JalriTo.ProjectGroupingCollection;
using ProcessStatusCollection = MimeRia.Infrastructure.JalriTo.ProcessStatusCollection;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    /// <summary>
    /// Entity access for one site, created through GetInstance; the site handled is the psjBase
    /// passed to the base constructor and cast back to Site in each method.
    /// </summary>
    internal class SiteEntityAccess : EntityAccessBase
    {
        /// <summary>
        /// Used as the new row's SName and SiteName in Insert when the site's SiteName is null or
        /// only whitespace.
        /// </summary>
        private const string defaultName = "New Site";

        protected SiteEntityAccess(Site site)
            : base(site)
        {
        }

        /// <summary>
        /// Returns a new instance on each call.
        /// </summary>
        public static SiteEntityAccess GetInstance(Site site)
        {
            return new SiteEntityAccess(site);
        }

        /// <summary>
        /// Needs site.ChildID as the SiteID and site.UID as the site's ProjectGrouping Uid; Insert
        /// sets both before calling this to reload.
        /// </summary>
        public override void Read()
        {
            Site site = (Site)psjBase;

            //Get site data
            dm.QueryCriteria.Clear();
            // Criteria are cleared before each query so conditions from an earlier query on the
            // shared dm do not carry over into this one.
            dm.QueryCriteria.And(JalriTo.JoinPath.Site.Columns.SiteID, site.ChildID);
            // The fetch paths load the material lists with their workflow assignments, concrete
            // processes and their links, statuses, job location, job group and job type, so the
            // loop below can walk these relations from the returned site.
            JalriTo.Site siteData = dm.GetSite(
                JalriTo.FetchPath.Site.MaterialList
                .JobToWorkflowAssignment
                .ConcreteJobToProcessAssignment
                .ConcreteProcessToProcessAssignment_by_PredecessorProcessID,
                JalriTo.FetchPath.Site.MaterialList
                    .JobToWorkflowAssignment
                    .ConcreteJobToProcessAssignment
                    .ConcreteProcessToProcessAssignment_by_SuccessorProcessID,
                JalriTo.FetchPath.Site.MaterialList
                    .JobToWorkflowAssignment
                    .ConcreteJobToProcessAssignment
                    .ProcessToWorkflowAssignment
                    .ProcessGroupToProcessAssignment
                    .Process,
                JalriTo.FetchPath.Site.MaterialList
                    .JobToWorkflowAssignment
                    .ConcreteJobToProcessAssignment
                    .ProcessToWorkflowAssignment
                    .ProcessGroupToProcessAssignment
                    .ProcessGroup,
                JalriTo.FetchPath.Site.MaterialList
                    .JobToWorkflowAssignment
                    .ConcreteJobToProcessAssignment
                    .ProcessStatus,
                JalriTo.FetchPath.Site.MaterialList
                    .JobToWorkflowAssignment
                    .WorkflowJobGroupToJobLocationAssignment
                    .JobLocation,
                JalriTo.FetchPath.Site.MaterialList
                    .JobToWorkflowAssignment
                    .WorkflowJobGroupToWorkflowJobTypeAssignment
                    .WorkflowJobGroup,
                JalriTo.FetchPath.Site.MaterialList
                    .JobToWorkflowAssignment
                    .WorkflowJobGroupToWorkflowJobTypeAssignment
                    .WorkflowJobType);
            site.SiteName = siteData.SiteName;
            site.Notes = siteData.Notes;
            // Enum.Parse throws ArgumentException if the stored Status text matches no
            // Constants.Status name; the match is case-sensitive.
            site.Status = (Constants.Status)Enum.Parse(typeof(Constants.Status), siteData.Status);

            //Fill jobcollection
            JobCollection jobCollection = new JobCollection();

            //Get all projectgrouping of job
            dm.QueryCriteria.Clear();
            // Loads every ProjectGrouping whose ImageIndex is exactly 4, not only this site's, and
            // the loop then matches them to material lists by ChildID.
            dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.ImageIndex, 4, MatchType.Exact);
            ProjectGroupingCollection projectGroupingsOfJobs = dm.GetProjectGroupingCollection();

            //Get site's project grouping
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.Uid, site.UID);
            // The site's own ProjectGrouping row; its Uid and Version become the ParentID and
            // ParentVersion of every job built below.
            ProjectGrouping parentOfSite = dm.GetProjectGrouping();

            // Jobs are added in MaterialListName order.
            foreach (MaterialList ml in siteData.MaterialLists.SortBy("MaterialListName"))
            {
                Job job = new Job();
                // A material list with no matching ProjectGrouping is still added as a job, but
                // gets only what PopulateJob sets: no UID, version, parent or workflow data.
                if (projectGroupingsOfJobs.FilterByChildID(ml.MaterialListID).Count > 0)
                {
                    //Ignore deleted materialLists
                    if (projectGroupingsOfJobs.FilterByChildID(ml.MaterialListID)[0].IsDelete == SqlBoolean.True)
                    {
                        continue;
                    }
                    job.UID = projectGroupingsOfJobs.FilterByChildID(ml.MaterialListID)[0].Uid;
                    job.Version = (int)projectGroupingsOfJobs.FilterByChildID(ml.MaterialListID)[0].Version;
                    job.ParentID = parentOfSite.Uid;
                    job.ParentVersion = (int)parentOfSite.Version;
                    // Only the first workflow assignment is read, and lists with none keep an
                    // empty location, group, type and process collection.
                    if (ml.JobToWorkflowAssignments != null && ml.JobToWorkflowAssignments.Count > 0)
                    {
                        JobLocation jl = new JobLocation();
                        // A missing job location becomes a placeholder with a single-space name
                        // and id -1.
                        if (ml.JobToWorkflowAssignments[0].WorkflowJobGroupToJobLocationAssignment == null)
                        {
                            jl.JobLocationName = " ";
                            jl.JobLocationId = -1;
                        }
                        else
                        {
                            jl.JobLocationName = ml.JobToWorkflowAssignments[0].WorkflowJobGroupToJobLocationAssignment.JobLocation.JobLocationName;
                            jl.JobLocationId = ml.JobToWorkflowAssignments[0].WorkflowJobGroupToJobLocationAssignment.JobLocation.JobLocationID;
                        }
                        WorkflowJobGroup jg = new WorkflowJobGroup();
                        WorkflowJobType jt = new WorkflowJobType();
                        jg.JobGroupId = ml.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup.WorkflowJobGroupID;
                        jg.JobGroupName = ml.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup.WorkflowJobGroupName;
                        jt.JobTypeId = ml.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType.WorkflowJobTypeID;
                        jt.JobTypeName = ml.JobToWorkflowAssignments[0].WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType.WorkflowJobTypeName;

                        job.JobLocation = jl;
                        job.WorkflowJobType = jt;
                        job.JobGroup = jg;

                        // The job's processes come from the same first assignment.
                        job.JobProcessCollection = EntityAccessHelper.PopulateProcessCollection(ml.JobToWorkflowAssignments[0]);
                    }
                }

                EntityAccessHelper.PopulateJob(job, ml);
                jobCollection.Add(job);
            }

            site.JobCollection = jobCollection;

            //Set tag data for new child
            EntityAccessHelper.SetNodeTagData(site, parentOfSite);
        }

        /// <summary>
        /// Creates a new site under the ProjectGrouping named by site.ParentID; nothing is written
        /// if the lock is refused or site.ParentVersion differs from the parent's stored Version.
        /// </summary>
        public override UpdateResult Insert()
        {
            Site site = (Site)psjBase;
            DateTime currTime = DateTime.Now;
            UpdateResult result = new UpdateResult();

            //Query and check if parent is out of date
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.Uid, site.ParentID, MatchType.Exact);
            ProjectGrouping parent = dm.GetProjectGrouping();

            // The lock is taken on the parent's Uid; a refusal returns before the try, so no
            // release is needed.
            ILock myLock = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock myLockItem = myLock.GetLock(LockResource.OrmProjectGrouping, (int)parent.Uid);
            if (myLockItem.Success == false)
            {
                result.Result = false;
                result.Message = myLockItem.Message;
                return result;
            }

            try
            {
                // For example, a site.ParentVersion of 5 against a stored Version of 6 returns
                // OutOfDateError, and the finally block still releases the lock.
                if (site.ParentVersion != (int)parent.Version)
                {
                    result.Result = false;
                    result.Message = EntityAccessHelper.OutOfDateError;
                    return result;
                }


                //Update parent's version
                parent.Version += 1;

                //Query project info
                dm.QueryCriteria.Clear();
                // The parent grouping's ChildID is used as the ProjectID, and the new Site is
                // attached to that project.
                dm.QueryCriteria.And(JalriTo.JoinPath.Project.Columns.ProjectID, parent.ChildID, MatchType.Exact);
                JalriTo.Project project = dm.GetProject();

                //Create new ProjectGrouping entry
                int newProjGroupingPK = Util.GetPKForProjectGrouping(dm);
                ProjectGrouping newProjGrouping = dm.NewProjectGrouping(newProjGroupingPK);
                newProjGrouping.ParentID = parent.Uid;
                // Read's job query selects ImageIndex 4, so this row is not picked up as a job
                // there.
                newProjGrouping.ImageIndex = 3;
                newProjGrouping.SelectedImageIndex = 3;
                newProjGrouping.SName = defaultName;
                // A name such as "   " falls back to defaultName, giving "New Site".
                if (site.SiteName != null && site.SiteName.Trim().Length != 0)
                {
                    newProjGrouping.SName = site.SiteName;
                }
                newProjGrouping.CreationDateTime = currTime;
                newProjGrouping.LastModifiedTime = currTime;

                int newSitePK = Util.GetPKForSite(dm);
                // Links the grouping to the new Site row; Read later uses this value as the
                // SiteID.
                newProjGrouping.ChildID = newSitePK;
                newProjGrouping.Version = 1;
                // The path is the parent's FullName plus a backslash and the name, e.g. "P1" gives
                // "P1\New Site"; Update later rewrites only the part after the last backslash.
                newProjGrouping.FullName = parent.FullName + @"\" + newProjGrouping.SName;

                JalriTo.Site newSite = dm.NewSite(newSitePK, project);
                newSite.ProjectID = project.ProjectID;
                newSite.SiteName = newProjGrouping.SName;
                newSite.Status = Constants.Status.Active.ToString();
                newSite.Notes = string.Empty;
                newSite.CreationDateTime = currTime;
                newSite.CompletionDateTime = currTime;
                newSite.LastMaintDate = currTime;
                newSite.Version = 1;

                //Commit to database
                try
                {
                    // CommitAll writes the new rows and the raised parent Version together;
                    // AcceptChanges then marks the in-memory rows unchanged.
                    dm.CommitAll();
                    result.Message = string.Empty;
                    result.Result = true;
                    dm.DataSet.AcceptChanges();

                    //Set tag data for new child
                    site.UID = newProjGroupingPK;
                    site.ChildID = newSitePK;
                    // Holds the raised parent Version, so a further Insert by this caller under
                    // the same parent passes the version check.
                    site.ParentVersion = Convert.ToInt32(parent.Version.ToString());

                    //Reload 
                    Read();
                }
                catch (System.Data.SqlClient.SqlException)
                {
                    // Both handled exception types are reported as OutOfDateError, and
                    // RejectChanges drops the new rows and the raised parent Version from the
                    // DataSet; other exceptions pass up after the finally block releases the lock.
                    result.Message = EntityAccessHelper.OutOfDateError;
                    result.Result = false;
                    dm.DataSet.RejectChanges();
                }
                catch (ApplicationException)
                {
                    dm.DataSet.RejectChanges();
                    result.Result = false;
                    result.Message = EntityAccessHelper.OutOfDateError;
                }
            }
            finally
            {
                // release lock
                if (myLockItem.Success == true)
                {
                    myLock.ReleaseLock(myLockItem);
                }
            }

            return result;
        }

        /// <summary>
        /// Works in one of two modes: if any job has a process marked Update, only those processes
        /// and the jobs' versions are saved and the site's own fields are not written; otherwise
        /// the site's name, status and notes are saved.
        /// </summary>
        public override UpdateResult Update()
        {
            Site site = (Site)psjBase;
            UpdateResult result = new UpdateResult();

            ILock myLock = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);

            //For Non-PSJ type update
            JobCollection jobsForUpdate = GetAllJobsNeedUpdateProcess();
            if (jobsForUpdate.Count > 0)
            {
                ArrayList preUpdateJobListId = new ArrayList();
                foreach (Job job in jobsForUpdate)
                {
                    // Job UIDs are passed as strings, both to lock all job groupings at once and
                    // for the InList query below.
                    preUpdateJobListId.Add(job.UID.ToString());
                }

                OptifabLock myLockItem = myLock.GetLock(LockResource.OrmProjectGrouping, preUpdateJobListId);
                if (myLockItem.Success == true)
                {
                    //Query if parent is out of date
                    dm.QueryCriteria.Clear();
                    dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.Uid, preUpdateJobListId, MatchType.InList);

                    ProjectGroupingCollection parents = dm.GetProjectGroupingCollection();
                    foreach (Job job in jobsForUpdate)
                    {
                        // Every job's stored grouping Version must equal job.Version; the first
                        // mismatch releases the lock itself and returns, since no finally block
                        // covers this part.
                        ProjectGrouping parent = parents.FindByUid((int)job.UID);
                        if (parent.Version != job.Version)
                        {
                            result.Result = false;
                            result.Message = EntityAccessHelper.OutOfDateError;
                            myLock.ReleaseLock(myLockItem);
                            return result;
                        }
                    }

                    // Only changes the rows in dm; the CommitAll below writes them together with
                    // the raised versions.
                    UpdateJobsProcesses(jobsForUpdate);

                    try
                    {
                        // Each job grouping's Version goes up by one, e.g. 3 to 4.
                        foreach (ProjectGrouping parent in parents)
                        {
                            //Update Job's version
                            parent.Version = parent.Version + 1;
                            parent.LastModifiedTime = DateTime.Now;
                        }

                        dm.CommitAll();
                        result.Message = string.Empty;
                        result.Result = true;
                        dm.DataSet.AcceptChanges();

                        //Set tag data for new child
                        foreach (Job job in jobsForUpdate)
                        {
                            // The in-memory job.Version is raised to match the stored one, e.g. 3
                            // to 4, so the next Update for the same job passes the version check.
                            job.Version = job.Version + 1;
                            AcceptProcessChange(job.JobProcessCollection);
                        }
                    }
                    catch (System.Data.SqlClient.SqlException)
                    {
                        result.Message = EntityAccessHelper.OutOfDateError;
                        result.Result = false;
                        dm.DataSet.RejectChanges();
                    }
                    catch (ApplicationException)
                    {
                        dm.DataSet.RejectChanges();
                        result.Result = false;
                        result.Message = EntityAccessHelper.OutOfDateError;
                    }
                    finally
                    {
                        myLock.ReleaseLock(myLockItem);
                    }
                }
                else
                {
                    result.Result = false;
                    result.Message = myLockItem.Message;
                }
            }
            else
            {
                OptifabLock jobOptifabLock = null;

                // When psjData is set, the children's lock is taken first and a failed result is
                // returned as it is.
                if (psjData != null)
                {
                    //For PSJ type update
                    result = GetChildrenLock(out jobOptifabLock);
                    if (!result.Result)
                    {
                        return result;
                    }
                }

                // In this mode the lock is on the site's own grouping, and site.Version is
                // compared with that grouping's Version; the variable named parent holds the
                // site's row.
                OptifabLock myLockItem = myLock.GetLock(LockResource.OrmProjectGrouping, site.UID);

                if (myLockItem.Success == true)
                {
                    //Query if site is out of date
                    dm.QueryCriteria.Clear();
                    dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.Uid, site.UID, MatchType.Exact);
                    ProjectGrouping parent = dm.GetProjectGrouping();

                    // A mismatch releases both the site lock and any children lock before
                    // returning.
                    if (site.Version != (int)parent.Version)
                    {
                        result.Result = false;
                        result.Message = EntityAccessHelper.OutOfDateError;
                        myLock.ReleaseLock(myLockItem);
                        if (jobOptifabLock != null && jobOptifabLock.Success)
                        {
                            myLock.ReleaseLock(jobOptifabLock);
                        }
                        return result;
                    }

                    DateTime currTime = DateTime.Now;

                    //Update ProjectGrouping
                    parent.FullName = parent.FullName.Substring(0, parent.FullName.LastIndexOf(@"\") + 1) + site.SiteName;
                    parent.SName = site.SiteName;
                    parent.Version += 1;
                    parent.LastModifiedTime = currTime;

                    dm.QueryCriteria.Clear();
                    dm.QueryCriteria.And(JalriTo.JoinPath.Site.Columns.SiteID, site.ChildID);

                    string strSiteStatus = site.Status.ToString();

                    JalriTo.Site siteData;
                    // With psjData set and a status other than Active, the material lists are
                    // loaded as well, and each one ends with strSiteStatus, the value assigned
                    // last.
                    if (psjData != null && strSiteStatus != Constants.Status.Active.ToString())
                    {
                        siteData = dm.GetSite(JalriTo.FetchPath.Site.MaterialList);

                        siteData.Status = psjData.Status;
                        foreach (MaterialList ml in siteData.MaterialLists)
                        {
                            ml.Status = psjData.Status;
                            ml.Status = strSiteStatus;
                        }
                    }
                    else
                    {
                        // Otherwise only the site row is loaded and its material lists keep their
                        // status.
                        siteData = dm.GetSite();
                    }

                    siteData.SiteName = site.SiteName;
                    siteData.Status = strSiteStatus;
                    siteData.Notes = site.Notes;
                    siteData.LastMaintDate = currTime;

                    try
                    {
                        dm.CommitAll();
                        result.Message = string.Empty;
                        result.Result = true;
                        dm.DataSet.AcceptChanges();

                        //Set tag data for new child
                        if (psjData != null)
                        {
                            // The psjData tree is updated only after a successful commit.
                            UpdatePsjDataTree(psjData, strSiteStatus);
                        }
                        // The caller's site.Version takes the raised grouping Version, so its next
                        // Update passes the check.
                        site.Version = Convert.ToInt32(parent.Version.ToString());
                    }
                    catch (System.Data.SqlClient.SqlException)
                    {
                        result.Message = EntityAccessHelper.OutOfDateError;
                        result.Result = false;
                        dm.DataSet.RejectChanges();
                    }
                    catch (ApplicationException)
                    {
                        dm.DataSet.RejectChanges();
                        result.Result = false;
                        result.Message = EntityAccessHelper.OutOfDateError;
                    }
                    finally
                    {
                        // release lock
                        if (myLockItem.Success == true)
                        {
                            myLock.ReleaseLock(myLockItem);
                        }

                        // The children lock, if one was taken, is released with the site lock.
                        if (jobOptifabLock != null && jobOptifabLock.Success)
                        {
                            myLock.ReleaseLock(jobOptifabLock);
                        }
                    }
                }
                else
                {
                    result.Result = false;
                    result.Message = myLockItem.Message;
                    if (jobOptifabLock != null && jobOptifabLock.Success)
                    {
                        myLock.ReleaseLock(jobOptifabLock);
                    }
                }
            }

            return result;
        }

        public override UpdateResult Import(List<ProcessEntity> processEntities, XmlDataDocument doc, out JobImportResult jobImportResult)
        {
            // Passes the entity's Description to the shared import logic.
            return InternalImport(processEntities, doc, this.psjBase.Description, out jobImportResult);
        }

        /// <summary>
        /// Returns the site's jobs that have at least one process whose EntityAction is Update; the
        /// Contains check keeps a job object from being added twice.
        /// </summary>
        private JobCollection GetAllJobsNeedUpdateProcess()
        {
            Site site = (Site)psjBase;
            JobCollection jobsForUpdate = new JobCollection();

            foreach (Job job in site.JobCollection)
            {
                if (job.JobProcessCollection.FindBy("EntityAction", EntityAction.Update).Count > 0
                    && jobsForUpdate.Contains(job) == false)
                {
                    jobsForUpdate.Add(job);
                }
            }

            return jobsForUpdate;
        }

        /// <summary>
        /// Turns each job's processes marked Update into ProcessEntity values and passes them to
        /// Util.ModifyConcreteJobtToProcess with the job's workflow assignment; nothing is
        /// committed here.
        /// </summary>
        private void UpdateJobsProcesses(JobCollection jobsForUpdate)
        {
            //Convert psj process entity to optifab process entity
            ArrayList ids = new ArrayList();
            foreach (Job job in jobsForUpdate)
            {
                // These assignments are looked up by JobID, whereas Update locks and checks
                // versions by job UID.
                ids.Add(job.JobID.ToString());
            }

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.JobToWorkflowAssignment.Columns.JobID, ids, MatchType.InList);
            JobToWorkflowAssignmentCollection jtw = dm.GetJobToWorkflowAssignmentCollection();

            dm.QueryCriteria.Clear();
            // All process statuses are loaded so each process's status name can be turned into its
            // ProcessStatusID below.
            ProcessStatusCollection processStatusCollection = dm.GetProcessStatusCollection();
            foreach (Job job in jobsForUpdate)
            {
                List<ProcessEntity> processesForUpdate = new List<ProcessEntity>();

                foreach (JobProcess jobProcess in job.JobProcessCollection)
                {
                    if (jobProcess.EntityAction == EntityAction.Update)
                    {
                        ProcessEntity procEntity = new ProcessEntity();
                        // The status is matched by ProcessStatusName, so the process's name must
                        // exist in the ProcessStatus table.
                        JalriTo.ProcessStatus procStatus = processStatusCollection.FindByProcessStatusName(jobProcess.ProcessStatus.ProcessStatusName);

                        procEntity.EndDate = jobProcess.EndDate;
                        procEntity.StartDate = jobProcess.StartDate;
                        procEntity.StatusId = procStatus.ProcessStatusID;
                        procEntity.TemplateId = jobProcess.TemplateWorkflowProcessID;
                        procEntity.JobProcessId = jobProcess.JobProcessID;

                        processesForUpdate.Add(procEntity);
                    }
                }
                // A job with no processes marked Update is skipped and its assignment is left
                // unchanged.
                if (processesForUpdate.Count > 0)
                {
                    JobToWorkflowAssignment jobtow = jtw.FindByJobID(job.JobID);
                    Util.ModifyConcreteJobtToProcess(dm, processesForUpdate, jobtow);
                }
            }
        }
    }
}
