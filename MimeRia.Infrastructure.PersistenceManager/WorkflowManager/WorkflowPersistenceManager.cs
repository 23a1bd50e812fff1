/*
 * Reads and writes workflow data for the workflow management screens: job types, job groups, job
 * locations, process groups, batches, tracking data, jobs with their concrete processes, and
 * workflows made of ordered processes. Most methods get one shared, named DataManager through
 * GetDataManager, which clears its DataSet and query criteria first, so criteria must be added
 * after that call. Methods that run several queries clear the criteria again between them. ORM
 * entities from JalriTo are copied field by field into the business entity types aliased below.
 * The two workflow saves open their own SqlConnection and transaction and share it across
 * DataManagers, while the other saves call CommitAll alone; locks come from OptiFabLockMgr, and
 * the release methods drop every lock of the current session.
 */
using System;
using IMSG =  MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using System.Collections.Generic;
using MimeRia.Infrastructure.JalriTo;
using System.Data.SqlClient;
using OrmLib;
using System.Data.SqlTypes;
using System.Collections;
using System.Linq;
using MimeRia.Infrastructure.PersistenceManager.JobManager;
using System.Data;
using WorkflowJobType = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobType;
using WorkflowJobTypeCollection = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobTypeCollection;
using WorkflowJobGroup = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroup;
using WorkflowJobGroupCollection = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroupCollection;
using JobLocation = MimeRia.Infrastructure.Interface.BusinessEntities.JobLocation;
using JobLocationCollection = MimeRia.Infrastructure.Interface.BusinessEntities.JobLocationCollection;
using Process = MimeRia.Infrastructure.Interface.BusinessEntities.Process;
using ProcessCollection = MimeRia.Infrastructure.Interface.BusinessEntities.ProcessCollection;
using ProcessGroup = MimeRia.Infrastructure.Interface.BusinessEntities.ProcessGroup;
using ProcessGroupCollection = MimeRia.Infrastructure.Interface.BusinessEntities.ProcessGroupCollection;
using ProcessStatus = MimeRia.Infrastructure.Interface.BusinessEntities.ProcessStatus;
using Site = MimeRia.Infrastructure.Interface.BusinessEntities.Site;
using SiteCollection = MimeRia.Infrastructure.Interface.BusinessEntities.SiteCollection;
using ProjectGrouping = MimeRia.Infrastructure.JalriTo.ProjectGrouping;
using Workflow = MimeRia.Infrastructure.Interface.BusinessEntities.Workflow;
using WorkflowCollection = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowCollection;

namespace MimeRia.Infrastructure.PersistenceManager.WorkflowManager
{
    /// <summary>
    /// Use this class to construct and return a collection and a single workflow objects that can be displayed on the WorkflowMgt page.
    /// </summary>
    public class WorkflowPersistenceManager : IWorkflowPersistenceManager
    {
        #region IWorkflowPersistenceManager Members

        /// <summary>
        /// Helper function to get WorkflowJobType objects.
        /// </summary>
        /// <returns>WorkflowJobTypeCollection</returns>
        public WorkflowJobTypeCollection GetWorkflowJobTypes()
        {
            // GetDataManager hands back the shared instance with an empty DataSet and no criteria,
            // so this call lists every stored job type.
            var dm = GetDataManager();
            var jobTypeCollection = new WorkflowJobTypeCollection();
            
            // Each ORM row becomes a new business object holding only its ID and name. An empty
            // table gives an empty collection rather than null.
            foreach(JalriTo.WorkflowJobType jobType in dm.GetWorkflowJobTypeCollection())
            {
                var workflowJobType = new WorkflowJobType();
                workflowJobType.JobTypeId = jobType.WorkflowJobTypeID;
                workflowJobType.JobTypeName = jobType.WorkflowJobTypeName;
                jobTypeCollection.Add(workflowJobType);
            }
            return jobTypeCollection;
        }

        /// <summary>
        /// Helper function to get Workflow Job Groups.
        /// </summary>
        /// <returns>WorkflowJobGroupCollection</returns>
        public WorkflowJobGroupCollection GetWorkflowJobGroups()
        {
            // No criteria are set, so every stored job group is returned.
            var dm = GetDataManager();
            var jobGroupCollection = new WorkflowJobGroupCollection();

            foreach (JalriTo.WorkflowJobGroup jobgroup in dm.GetWorkflowJobGroupCollection())
            {
                var workflowJobGroup = new WorkflowJobGroup();
                workflowJobGroup.JobGroupId = jobgroup.WorkflowJobGroupID;
                workflowJobGroup.JobGroupName = jobgroup.WorkflowJobGroupName;
                jobGroupCollection.Add(workflowJobGroup);
            }
            return jobGroupCollection;
        }
    
        /// <summary>
        /// Retrieves a list of WorkflowJobGroups that have at least one WorkflowJobType 
        /// attached to it.
        /// </summary>
        /// <returns>WorkflowJobGroupCollection.</returns>
        public WorkflowJobGroupCollection GetWorkflowJobGroupsWithJobTypes()
        {
            var dm = GetDataManager();
            // The two fetch paths load each assignment's group and type with it, so
            // assign.WorkflowJobGroup below is read without a further query.
            WorkflowJobGroupToWorkflowJobTypeAssignmentCollection collection = dm.GetWorkflowJobGroupToWorkflowJobTypeAssignmentCollection(
                FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup,
                FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType
                );

            /* A WorkflowJobGroup with Job Type should exist only once in the collection to be returned. */
            WorkflowJobGroupCollection jobGroupCollection = new WorkflowJobGroupCollection();

            // A group with three assigned types shows up in three assignments, so one new object
            // is built per assignment and the Contains check below decides whether it is already
            // present.
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment assign in collection)
            {
                WorkflowJobGroup jobGroup = new WorkflowJobGroup();
                jobGroup.JobGroupId = assign.WorkflowJobGroup.WorkflowJobGroupID;
                jobGroup.JobGroupName = assign.WorkflowJobGroup.WorkflowJobGroupName;

                // Contains uses the collection's own equality on freshly built objects. Duplicates
                // are dropped only when that equality treats two objects with the same group ID
                // and name as equal.
                if(!jobGroupCollection.Contains(jobGroup))
                {
                    jobGroupCollection.Add(jobGroup);
                }
            }

            return jobGroupCollection;
        }

        /// <summary>
        /// Retrieves a list of jobs which are locations.
        /// </summary>
        /// <returns>JobLocationCollection</returns>
        public JobLocationCollection GetJobLocations(int workflowJobGroupId)
        {
            var dm = GetDataManager();
            // The join path goes through the group-to-location assignment table, so only locations
            // assigned to the given group ID are returned. An ID with no assignments gives an
            // empty collection.
            dm.QueryCriteria.And(JoinPath.JobLocation.WorkflowJobGroupToJobLocationAssignment.Columns.WorkflowJobGroupID, workflowJobGroupId, MatchType.Exact);
                
            JobLocationCollection jobLocnCollection = new JobLocationCollection();

            // Only the ID and name of each location are copied.
            foreach (JalriTo.JobLocation jobLocn in dm.GetJobLocationCollection())
            {
                JobLocation jobLoaction = new JobLocation();
                jobLoaction.JobLocationId = jobLocn.JobLocationID;
                jobLoaction.JobLocationName = jobLocn.JobLocationName;
                jobLocnCollection.Add(jobLoaction);
            }

            return jobLocnCollection;
        }

        /// <summary>
        /// Retrieves the workflow job types assigned to the given workflow job group.
        /// </summary>
        /// <returns>WorkflowJobTypeCollection</returns>
        public WorkflowJobTypeCollection GetWorkflowJobTypes(int workflowJobGroupId)
        {
            var dm = GetDataManager();
            // Same pattern as GetJobLocations: the join through the group-to-type assignment table
            // keeps only the types assigned to workflowJobGroupId.
            dm.QueryCriteria.And(JoinPath.WorkflowJobType.WorkflowJobGroupToWorkflowJobTypeAssignment.Columns.WorkflowJobGroupID, workflowJobGroupId, MatchType.Exact);

            WorkflowJobTypeCollection jobTypesCollection = new WorkflowJobTypeCollection();

            // This overload differs from the parameterless GetWorkflowJobTypes only by the group
            // criterion added above.
            foreach (JalriTo.WorkflowJobType jobTypes in dm.GetWorkflowJobTypeCollection())
            {
                WorkflowJobType jobType = new WorkflowJobType();
                jobType.JobTypeId = jobTypes.WorkflowJobTypeID;
                jobType.JobTypeName = jobTypes.WorkflowJobTypeName ;
                jobTypesCollection.Add(jobType);
            }

            return jobTypesCollection;
        }

        /// <summary>
        /// Returns the processes of the workflow assigned to the given group and type, ordered
        /// along their successor chain by GetWorkflowProcessesHelp.
        /// </summary>
        public WorkflowProcessCollection GetWorkflowProcesses(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType)
        {
            var dataManager = GetDataManager();

            // Only the job type name is used here. The ID held by workflowJobType is not checked.
            dataManager.QueryCriteria.Clear();
            dataManager.QueryCriteria.And(JoinPath.WorkflowJobType.Columns.WorkflowJobTypeName, workflowJobType.JobTypeName, MatchType.Exact);            
            // If no job type has this name any more, for example because it was renamed or deleted
            // after the caller loaded it, the call stops with an ApplicationException instead of
            // returning an empty workflow.
            if (dataManager.GetWorkflowJobType()==null)
            {
                throw new ApplicationException("JobType data is stale. Please, refresh the data");
            }
            
            // The DataSet is emptied so the job type row loaded for the check above is not left in
            // it when Util looks up the assignment by group and type name.
            dataManager.DataSet.Clear();
            WorkflowJobGroupToWorkflowJobTypeAssignment wjgjt =  
                Util.GetWorkflowAssignmentByName(dataManager, workflowJobGroup.JobGroupName, workflowJobType.JobTypeName);
            // A null assignment is passed on as is. GetWorkflowProcessesHelp then returns an empty
            // collection.
            return GetWorkflowProcessesHelp(wjgjt);
        }

        public ProcessGroupCollection GetProcessGroupCollection()
        {
            // Every process group is returned together with all processes assigned to it.
            var dm = GetDataManager();
            var processGroupCollection = new ProcessGroupCollection();
            // The fetch path preloads each group's process assignments and their processes, and
            // the sort puts groups in ascending ProcessGroupID order.
            foreach (JalriTo.ProcessGroup processgroup in dm.GetProcessGroupCollection(
                FetchPath.ProcessGroup.ProcessGroupToProcessAssignment.Process).SortByProcessGroupID(SortDirection.Asc))
            {
                var processGrp = new ProcessGroup();
                processGrp.ProcessGroupID = processgroup.ProcessGroupID;
                processGrp.ProcessGroupName = processgroup.ProcessGroupName;
                var processCollection = new ProcessCollection();
                // A group with no assigned processes still appears, with an empty
                // ProcessCollection.
                foreach (ProcessGroupToProcessAssignment processgrp in processgroup.ProcessGroupToProcessAssignments)
                {                    
                    var process = new Process();
                    process.ProcessID = processgrp.Process.ProcessID;
                    process.ProcessName = processgrp.Process.ProcessName;
                    processCollection.Add(process);
                }
                processGrp.ProcessCollection = processCollection;
                processGroupCollection.Add(processGrp);
            }
            return processGroupCollection;
        }

        /// <summary>
        /// Gets the job collection.
        /// </summary>
        public JobCollection GetJobCollection()
        {
            // The range is fifty years on each side of the current time, so in effect no date
            // filter applies beyond the Open status criterion in GetJobCollectionInDateRange. The
            // lock probe there also runs.
            return GetJobCollectionInDateRange(DateTime.Now.AddYears(-50), DateTime.Now.AddYears(50));
        }

        /// <summary>
        /// Gets a collection of Batches with all of their Jobs (not Node Jobs or Concrete Jobs).
        /// </summary>
        /// <returns>BatchCollection.</returns>
        public BatchCollection GetAllBatchesWithJobs(DateTime startDate, DateTime endDate)
        {
            // Each production run that passes the filters below becomes one Batch, with the
            // material lists reached through its work orders as its jobs.
            BatchCollection batches = new BatchCollection();
            var dm = GetDataManager();

            // Only runs whose ProductionStatus equals 1 are read.
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionStatus, 1, MatchType.Exact);
            // Both date bounds are inclusive: GreaterOrEqual on startDate and LessOrEqual on
            // endDate, both applied to BatchScheduleDate.
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.BatchScheduleDate, startDate, MatchType.GreaterOrEqual);
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.BatchScheduleDate, endDate, MatchType.LessOrEqual);

            // The fetch path loads work orders, batched material list details, material list
            // details and material lists in one request, so the nested loops below walk memory
            // only.
            ProductionRunCollection productionRuns = dm.GetProductionRunCollection(
                FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.MaterialList
                );
            foreach (ProductionRun pr in productionRuns)
            {
                Batch batch = new Batch();
                batch.BatchID = pr.ProductionRunID;
                batch.BatchName = pr.ProductionRunName;
                // The direct casts assume the nullable columns ProductionDateTime, Version and
                // BatchScheduleDate are filled in for every selected run.
                batch.CreationDate = (DateTime)pr.ProductionDateTime;
                // The numeric status is turned into a SYREVANBatchStatus with that value selected.
                batch.BatchStatus = GetSYREVANBatchStatus((int)pr.ProductionStatus);
                batch.Version = (int)pr.Version;
                batch.BatchScheduleDate = (DateTime)pr.BatchScheduleDate;

                JobCollection jobsInBatch = new JobCollection();
                // Several work orders or details can point at the same material list, so a job is
                // built per detail and added only if Contains does not already find it in this
                // batch.
                foreach (WorkOrder wo in pr.WorkOrders)
                {
                    foreach (BatchedMaterialListDetail bl in wo.BatchedMaterialListDetails)
                    {
                        MaterialList ml = bl.MaterialListDetail.MaterialList;

                        // A Job here holds only the material list's name and ID, with no processes
                        // or dates.
                        Job job = new Job();
                        job.JobName = ml.MaterialListName;
                        job.JobID = ml.MaterialListID;

                        if (!jobsInBatch.Contains(job))
                        {
                            jobsInBatch.Add(job);
                        }
                    }
                }
                batch.JobsInBatch = jobsInBatch;

                batches.Add(batch);
            }

            return batches;
        }

        /// <summary>
        /// Returns process groups that have at least one tracked job, each process carrying the
        /// tracked jobs assigned to it with their current status.
        /// </summary>
        public ProcessGroupCollection GetTrackingProcessGroups()
        {
            ProcessGroupCollection pgc = new ProcessGroupCollection();

            // The stored procedure's first table is read through the columns MaterialListID,
            // MaterialListName, Length and SiteName. Each row stands for one tracked job.
            DataSet ds = StoredProcedures.usp_GetTrackingJobs();

            // These IDs feed the In criterion below, which follows the chain from process group
            // through process, workflow, concrete process and job-to-workflow assignment down to
            // JobID.
            ArrayList materialListIDsWithJobs = new ArrayList();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                materialListIDsWithJobs.Add(row["MaterialListID"]);
            }

            var dm = GetDataManager();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProcessGroup.ProcessGroupToProcessAssignment.ProcessToWorkflowAssignment.ConcreteJobToProcessAssignment.JobToWorkflowAssignment.Columns.JobID, materialListIDsWithJobs, MatchType.In);
            // The criteria pick the groups; their processes are then all fetched, tracked jobs or not.
            ArrayList groupIDs = new ArrayList();
            // This first query only collects the IDs of the matching groups. The second query
            // reloads exactly those groups with the full fetch paths.
            foreach (JalriTo.ProcessGroup matched in dm.GetProcessGroupCollection()) groupIDs.Add(matched.ProcessGroupID);
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProcessGroup.Columns.ProcessGroupID, groupIDs, MatchType.In);

            // The four fetch paths preload processes, concrete job assignments, their statuses and
            // their job assignments, so the loops below make no further queries.
            JalriTo.ProcessGroupCollection processGroups = dm.GetProcessGroupCollection(
                FetchPath.ProcessGroup.ProcessGroupToProcessAssignment.Process,
                FetchPath.ProcessGroup.ProcessGroupToProcessAssignment.ProcessToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessStatus,
                FetchPath.ProcessGroup.ProcessGroupToProcessAssignment.ProcessToWorkflowAssignment.ConcreteJobToProcessAssignment,
                FetchPath.ProcessGroup.ProcessGroupToProcessAssignment.ProcessToWorkflowAssignment.ConcreteJobToProcessAssignment.JobToWorkflowAssignment
                );

            foreach (JalriTo.ProcessGroup processGroup in processGroups)
            {
                ProcessGroup pg = new ProcessGroup();
                pg.ProcessGroupID = processGroup.ProcessGroupID;
                pg.ProcessGroupName = processGroup.ProcessGroupName;

                ProcessCollection processCollection = new ProcessCollection();
                // Every process of a matched group is listed, even one with no tracked job. Its
                // JobTrackingCollection is then empty.
                foreach (ProcessGroupToProcessAssignment pgToP in processGroup.ProcessGroupToProcessAssignments)
                {
                    Process pr = new Process();
                    pr.ProcessID = pgToP.Process.ProcessID;
                    pr.ProcessName = pgToP.Process.ProcessName;

                    JobTrackingCollection trackingCollection = new JobTrackingCollection() ;
                    // The collection is attached before it is filled. Jobs added below are
                    // therefore already visible through pr.JobTrackingCollection.
                    pr.JobTrackingCollection = trackingCollection;
                    foreach (ProcessToWorkflowAssignment pToW in pgToP.ProcessToWorkflowAssignments)
                    {
                        foreach (ConcreteJobToProcessAssignment cj in pToW.ConcreteJobToProcessAssignments)
                        {
                            int materialListID = (int)cj.JobToWorkflowAssignment.JobID;

                            // The job's row is looked up in the stored procedure result by a
                            // filter expression built from the integer ID, for example
                            // MaterialListID='42'. Jobs the procedure did not return are skipped.
                            DataRow[] foundrows = ds.Tables[0].Select("MaterialListID='" + materialListID + "'");

                            if (foundrows.Length != 0)
                            {
                                // If several rows share the ID, only the first supplies the name,
                                // length and site.
                                DataRow materiallist = foundrows[0];

                                TrackingJob job = new TrackingJob();
                                job.JobID = materialListID;
                                job.JobName = materiallist["MaterialListName"].ToString();
                                job.JobLength = Convert.ToDouble(materiallist["Length"]);
                                job.SiteName = materiallist["SiteName"].ToString();

                                ProcessStatus jobProcessStatus = new ProcessStatus();
                                // The status comes from the concrete job-to-process assignment, so
                                // the same job can show different statuses under different
                                // processes.
                                jobProcessStatus.ProcessStatusID = (int)cj.ProcessStatus.ProcessStatusID;
                                jobProcessStatus.ProcessStatusName = cj.ProcessStatus.ProcessStatusName;

                                job.ProcessStatus = jobProcessStatus;
                                // The Contains check keeps a job out of this process's list when a
                                // job the collection counts as equal is already there, for example
                                // when it is reached through two workflow assignments of the same
                                // process.
                                if (!trackingCollection.Contains(job))
                                {
                                    trackingCollection.Add(job);
                                }
                            }
                        }
                    }
                    if (!processCollection.Contains(pr))
                    {
                        processCollection.Add(pr);
                    }
                }
                pg.ProcessCollection = processCollection;
                pgc.Add(pg);
            }

            return pgc;
        }

        /// <summary>
        /// Gets the job collection.
        /// </summary>
        public JobCollection GetJobCollectionInDateRange(DateTime StartDate, DateTime EndDate)
        {
            //gain the lock on the workflow collection.
            OptiFabLockMgr lockMgr = OptiFabLockMgr.GetInstance(Config.Dsn);
            // CheckLock records whether the workflow collection lock is already held before this
            // method asks for it.
            bool held = lockMgr.CheckLock(LockResource.WorkflowCollection, -999);
            // GetWorkflowCollectionLock asks for the workflow, process group and process
            // collection locks together.
            OptifabLock workflowCollectionLock = GetWorkflowCollectionLock();
            // A lock obtained only by this call is released at once, so the lock state is left as
            // it was found. A failed request does not stop the query below.
            if (workflowCollectionLock.Success && !held)
                lockMgr.ReleaseLock(workflowCollectionLock);

            var dm = GetDataManager();
                 
            // Only material lists whose Status is exactly "Open" are read.
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.Status, "Open", MatchType.Exact);
            // Both date bounds are strict: a concrete process must end before EndDate and start
            // after StartDate. A job is matched through any of its concrete processes that meets
            // them.
            dm.QueryCriteria.And(JoinPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.Columns.JobProcessEndDate, EndDate, MatchType.Less);
            dm.QueryCriteria.And(JoinPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.Columns.JobProcessStartDate, StartDate, MatchType.Greater);

            // The fetch paths preload the site, each concrete process's process, process group,
            // status, and the predecessor and successor link rows.
            // GetJobProcessCollectionForThisJob reads all of these.
            MaterialListCollection sourcecollection = dm.GetMaterialListCollection(
                FetchPath.MaterialList.Site,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessStatus,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ConcreteProcessToProcessAssignment_by_PredecessorProcessID,
                FetchPath.MaterialList.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ConcreteProcessToProcessAssignment_by_SuccessorProcessID
                );

            JobCollection targetcollection = new JobCollection();
            foreach (MaterialList ml in sourcecollection)
            {
                Job job = new Job();
                job.JobID = ml.MaterialListID;
                Site site = new Site();
                // Every matched material list is expected to have a Site. The job keeps only the
                // site's name in job.Site.
                site.SiteID = ml.Site.SiteID;
                site.SiteName = ml.Site.SiteName;
                job.JobName = ml.MaterialListName;
                job.Site = ml.Site.SiteName;
                // CreationDateTime and DeliveryDateTime are cast directly, so both must hold
                // values for every returned list.
                job.CreationDate = (DateTime) ml.CreationDateTime;
                job.ShipDate = (DateTime) ml.DeliveryDateTime;
                job.JobProcessCollection = GetJobProcessCollectionForThisJob(ml);

                // A material list that appears more than once is added once only when Contains
                // treats the two Job objects as equal.
                if (!targetcollection.Contains(job))
                   targetcollection.Add(job);
            }
            return targetcollection;
        }

        /// <summary>
        /// Gets the Node Jobs, their Concrete Jobs, their Concrete Job Parent's version number, 
        /// and the Concrete Job Parents' Status
        /// </summary>
        public PSJDataCollection GetTrackingNodes()
        {       
            // Builds a two-level tree from one stored procedure result: concrete job rows as
            // parents, and the rows whose ParentID points at them as children.
            PSJDataCollection psjodt = new PSJDataCollection();

            DataSet ds = StoredProcedures.usp_GetTrackingNodes();

            // Parent rows are those whose ImageIndex equals the integer value of DT.ConcreteJob,
            // compared through a string filter expression.
            DataRow[] drc = ds.Tables[0].Select("ImageIndex='" + (int)DT.ConcreteJob + "'");
            foreach (DataRow row in drc)
            {
                PSJData parentPsjd = new PSJData();
                parentPsjd.UID = Convert.ToInt32(row["Uid"]);
                // Parents are given the node type Site. Their PrimaryKey comes from the ChildID
                // column and their Version and Status from the same row.
                parentPsjd.NodeType = PSJNodeType.Site;
                parentPsjd.ParentID = Convert.ToInt32(row["ParentID"]);
                parentPsjd.Description = row["SName"].ToString();
                parentPsjd.PrimaryKey = Convert.ToInt32(row["ChildID"]);
                parentPsjd.Version = Convert.ToInt32(row["version"]);
                parentPsjd.Status = row["Status"].ToString();
                parentPsjd.Children = new PSJDataCollection();

                // Children are found by matching ParentID to the parent's Uid. A parent with no
                // such rows keeps an empty Children collection.
                DataRow[] foundrows = ds.Tables[0].Select("ParentID='" + parentPsjd.UID + "'");
                foreach (DataRow foundrow in foundrows)
                {
                    PSJData childPsjd = new PSJData();
                    childPsjd.UID = Convert.ToInt32(foundrow["Uid"]);
                    childPsjd.NodeType = PSJNodeType.Job;
                    // Children get a reference back to their parent object but no ParentID or
                    // PrimaryKey value.
                    childPsjd.Parent = parentPsjd;
                    childPsjd.Description = foundrow["SName"].ToString();
                    childPsjd.Version = Convert.ToInt32(foundrow["version"]);
                    childPsjd.Status = foundrow["Status"].ToString();
                    parentPsjd.Children.Add(childPsjd);                
                }
                psjodt.Add(parentPsjd);
            }
            return psjodt;
        }

        /// <summary>
        /// Gets the workflow lock.
        /// </summary>
        public OptifabLock GetWorkflowLock(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType)
        {
            // Both parameters are ignored. The lock returned covers the whole workflow collection,
            // not one group and type pair.
            return GetWorkflowCollectionLock();
        }
        
        /// <summary>
        /// Gets the job type lock.
        /// </summary>
        public OptifabLock GetJobTypeLock()
        {
            var ofbLocMgr= OptiFabLockMgr.GetInstance(Config.Dsn);
            // A single lock on the job type collection, requested with the key value -999 that the
            // other collection-wide locks here also use.
            return ofbLocMgr.GetLock(LockResource.JobTypeCollection, -999);
        }
        
        /// <summary>
        /// Gets the workflow.
        /// </summary>
        public Workflow GetWorkflow(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType)
        {
            var dm = GetDataManager();
            // Reads the workflow through the shared DataManager. The private GetWorkflow overload
            // does the lookup and builds the result.
            return GetWorkflow(dm, workflowJobGroup, workflowJobType);
        }

        /// <summary>
        /// Saves the workflow process collection.
        /// </summary>
        public UpdateResult SaveWorkflowProcessCollection(Workflow workflow)
        {
            // Saves the process list of one workflow in a single transaction: process assignments
            // are added, edited or deactivated, the old process-to-process links are deleted, and
            // new links are built from list order.
            var returnResult = new UpdateResult();
            SqlConnection sqlConnection = new SqlConnection(Config.Dsn);

            try
            {
                // Open and BeginTransaction sit inside the outer try, so a failure there is
                // reported as the system error message instead of being thrown.
                sqlConnection.Open();
                SqlTransaction transaction = sqlConnection.BeginTransaction();

                // Both DataManagers are built on the same transaction, so their commits form one
                // unit that the Commit or Rollback below settles together.
                var deleteDM = new DataManager(transaction);
                deleteDM.QueryCriteria.Clear();
                deleteDM.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Columns.WorkflowID, workflow.WorkflowID);
                // The assignment is found by workflow ID, with the workflow, its process
                // assignments and the link rows in both directions loaded with it.
                WorkflowJobGroupToWorkflowJobTypeAssignment assignmentResult =
                    deleteDM.GetWorkflowJobGroupToWorkflowJobTypeAssignment(
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow,
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow.ProcessToWorkflowAssignment,
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_PredecessorProcessID,
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_SuccessorProcessID
                        );

                // Applies the added, edited and deleted rows of the incoming process list and
                // creates new links between consecutive kept rows in deleteDM.
                UpdateWorkflowProcessCollection(deleteDM, assignmentResult.Workflow, workflow.WorkflowProcessCollection);

                // A second DataManager loads its own copy of the same workflow. Nothing from
                // deleteDM is committed yet, so the links it loads are the ones already stored.
                var dmdelete = new DataManager(transaction);
                dmdelete.QueryCriteria.Clear();
                dmdelete.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Columns.WorkflowID, workflow.WorkflowID);
                WorkflowJobGroupToWorkflowJobTypeAssignment assignmentResult1 =
                    dmdelete.GetWorkflowJobGroupToWorkflowJobTypeAssignment(
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow,
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow.ProcessToWorkflowAssignment,
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_PredecessorProcessID,
                            FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_SuccessorProcessID
                        );

                // Every stored link of the workflow, in both directions, is marked for deletion in
                // dmdelete.
                DeleteProcessToProcessAssignment(assignmentResult1.Workflow);

                try
                {
                    // dmdelete commits first, so the old links are deleted before deleteDM inserts
                    // the new links and process assignment changes.
                    dmdelete.CommitAll();
                    deleteDM.CommitAll();
                    transaction.Commit();

                    returnResult.Result = true;
                }
                catch(SqlException)
                {
                    returnResult.Result = false;
                    returnResult.Message = "Saving Workflow Process Collection failed due to database error";

                    transaction.Rollback();
                }
            }
            catch(Exception)
            {
                // Any other failure, including a missing assignment for the workflow ID, ends here
                // with Result false and the system error message.
                returnResult.Result = false;
                returnResult.Message = "Saving Workflow Process Collection failed due to system error";
            }
            finally
            {
                // The connection is closed on every path, success or failure.
                sqlConnection.Close();
            }
            
            return returnResult;
        }

        /// <summary>
        /// Releases the job type collection lock.
        /// </summary>
        public void ReleaseJobTypeCollectionLock()
        {
            // Like the other two release methods, this releases every lock of the current session,
            // not only the job type collection lock.
            ReleaseLock();
        }

        /// <summary>
        /// Releases the workflow lock.
        /// </summary>
        public void ReleaseWorkflowLock()
        {
            ReleaseLock();
        }


        /// <summary>
        /// Releases the workflow collection lock.
        /// </summary>
        public void ReleaseWorkflowCollectionLock()
        {
            ReleaseLock();
        }

        /// <summary>
        /// Gets the workflow collection lock.
        /// </summary>
        public OptifabLock GetWorkflowCollectionLock()
        {
            // The lock request maps each resource name to a list of keys. Here each of the three
            // resources gets the single key -999.
            Hashtable resources = new Hashtable();
            ArrayList list1 = new ArrayList();
            list1.Add(-999);
            resources.Add(LockResource.WorkflowCollection.ToString(), list1);

            ArrayList list2 = new ArrayList();
            list2.Add(-999);
            resources.Add(LockResource.ProcessGroupCollection.ToString(), list2);

            ArrayList list3 = new ArrayList();
            list3.Add(-999);
            resources.Add(LockResource.ProcessCollection.ToString(), list3);

            var ofbLocMgr = OptiFabLockMgr.GetInstance(Config.Dsn);
            // All three collection locks are asked for in one GetLock call. The returned lock's
            // Success tells whether the request was granted.
            return ofbLocMgr.GetLock(resources);
        }

        /// <summary>
        /// Gets the workflow collection.
        /// </summary>
        public WorkflowCollection GetWorkflowCollection()
        {
            WorkflowCollection allWorkflows = new WorkflowCollection();
            var dm = GetDataManager();
            dm.QueryCriteria.Clear();
            // Every group and type assignment becomes one Workflow, so the result has as many
            // entries as there are assignments.
            WorkflowJobGroupToWorkflowJobTypeAssignmentCollection groupTypeAssignments = 
                dm.GetWorkflowJobGroupToWorkflowJobTypeAssignmentCollection(
                    FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup,
                    FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType
                    );

            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment groupTypeAssignment in groupTypeAssignments)
            {
                WorkflowJobGroup groupwf = new WorkflowJobGroup();
                groupwf.JobGroupId = groupTypeAssignment.WorkflowJobGroup.WorkflowJobGroupID;
                groupwf.JobGroupName = groupTypeAssignment.WorkflowJobGroup.WorkflowJobGroupName;
                WorkflowJobType typewf = new WorkflowJobType();
                typewf.JobTypeId = groupTypeAssignment.WorkflowJobType.WorkflowJobTypeID;
                typewf.JobTypeName = groupTypeAssignment.WorkflowJobType.WorkflowJobTypeName;
                // GetWorkflow reuses the same DataManager and clears its criteria before each of
                // its queries, so the loop does not carry criteria over from one pair to the next.
                Workflow wf = GetWorkflow(dm, groupwf, typewf);
                allWorkflows.Add(wf);
            }
            return allWorkflows;
        }

        /// <summary>
        /// Saves the workflow collection.
        /// </summary>
        public UpdateResult SaveWorkflowCollection(WorkflowCollection allWorkflows)
        {
            // Applies the Delete and Add marks of a workflow collection in one transaction.
            // Workflows marked in any other way are ignored.
            var returnResult = new UpdateResult();
            SqlConnection sqlConnection = new SqlConnection(Config.Dsn);
            // Open and BeginTransaction run before the try, so a failure there reaches the caller
            // as an exception instead of an UpdateResult.
            sqlConnection.Open();
            SqlTransaction transaction = sqlConnection.BeginTransaction();

            try
            {
                var dlhdm = new DataManager(transaction);
                List<int> workflowIDs = new List<int>();
                // FindBy filters on the EntityAction property, so only workflows marked Delete
                // supply IDs here.
                foreach (Workflow w in allWorkflows.FindBy("EntityAction", EntityAction.Delete))
                {
                    workflowIDs.Add(w.WorkflowID);
                }

                if (workflowIDs.Count > 0)
                {
                    dlhdm.QueryCriteria.Clear();
                    dlhdm.QueryCriteria.And(JoinPath.Workflow.Columns.WorkflowID, workflowIDs, MatchType.In);
                    // All workflows to delete are loaded in one In query, together with their
                    // group and type assignments, process assignments and the link rows on both
                    // sides.
                    var wfResults = dlhdm.GetWorkflowCollection(
                        FetchPath.Workflow.WorkflowJobGroupToWorkflowJobTypeAssignment,
                        FetchPath.Workflow.ProcessToWorkflowAssignment,
                        FetchPath.Workflow.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_PredecessorProcessID,
                        FetchPath.Workflow.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_SuccessorProcessID
                        );

                    List<Business> markedrows = new List<Business>();
                    
                    foreach (JalriTo.Workflow w in wfResults)
                    {
                        markedrows.Add(w);
                        // Only the first group and type assignment of each workflow is marked for
                        // deletion.
                        markedrows.Add(w.WorkflowJobGroupToWorkflowJobTypeAssignments[0]);

                        // A workflow with no process assignments still has itself and its
                        // assignment marked.
                        if (w.ProcessToWorkflowAssignments != null && w.ProcessToWorkflowAssignments.Count >0)
                        {
                            foreach (ProcessToWorkflowAssignment pw in w.ProcessToWorkflowAssignments)
                            {
                                markedrows.Add(pw);

                                foreach (ProcessToProcessAssignment ptop in pw.ProcessToProcessAssignment_by_PredecessorProcessIDs)
                                {
                                    markedrows.Add(ptop);
                                }

                                foreach (ProcessToProcessAssignment ptop in pw.ProcessToProcessAssignment_by_SuccessorProcessIDs)
                                {
                                    markedrows.Add(ptop);
                                }
                            }
                        }
                    }
                    
                    // Rows are collected first and deleted after the walk, so Delete does not
                    // change the collections while they are being enumerated.
                    foreach (Business b in markedrows)
                    {
                        b.Delete();
                    }
                }

                var dlhdm1 = new DataManager(transaction);
                // Group and type names of the workflows to add are gathered so each set can be
                // read with one In query.
                List<string> newJobGroupNames = new List<string>();
                List<string> newJobTypeNames = new List<string>();

                foreach (Workflow w in allWorkflows.FindBy("EntityAction", EntityAction.Add))
                {
                    newJobGroupNames.Add(w.WorkflowJobGroup.JobGroupName);
                    newJobTypeNames.Add(w.WorkflowJobType.JobTypeName);
                }

                if (newJobGroupNames.Count > 0)
                {
                    dlhdm1.QueryCriteria.Clear();
                    dlhdm1.QueryCriteria.And(JoinPath.WorkflowJobGroup.Columns.WorkflowJobGroupName, newJobGroupNames, MatchType.In);
                    // The groups and types must already exist by name. The lookups below find them
                    // in these results and do not create them.
                    JalriTo.WorkflowJobGroupCollection jobGroupResults = dlhdm1.GetWorkflowJobGroupCollection();

                    dlhdm1.QueryCriteria.Clear();
                    dlhdm1.QueryCriteria.And(JoinPath.WorkflowJobType.Columns.WorkflowJobTypeName, newJobTypeNames, MatchType.In);
                    JalriTo.WorkflowJobTypeCollection jobTypeResults = dlhdm1.GetWorkflowJobTypeCollection();

                    foreach (Workflow w in allWorkflows.FindBy("EntityAction", EntityAction.Add))
                    {
                        JalriTo.Workflow newWorkflow = dlhdm1.NewWorkflow();
                        // For example, a workflow for group A and type B is described as "Workflow
                        // for A/B".
                        newWorkflow.WorkflowDescription = "Workflow for " + w.WorkflowJobGroup.JobGroupName + "/" + w.WorkflowJobType.JobTypeName;
                        // The new workflow row and its group and type assignment are created
                        // together in dlhdm1. No process assignments are added for a new workflow.
                        dlhdm1.NewWorkflowJobGroupToWorkflowJobTypeAssignment(jobGroupResults.FindByWorkflowJobGroupName(w.WorkflowJobGroup.JobGroupName), jobTypeResults.FindByWorkflowJobTypeName(w.WorkflowJobType.JobTypeName), newWorkflow);
                    }
                }

                if (workflowIDs.Count > 0)
                {
                    // Deletes are committed before inserts. Each CommitAll runs only if there was
                    // something of its kind to save.
                    dlhdm.CommitAll();
                }

                //Calling commitall should fail before this if it is going to.
                //This is double checking to make sure there are no constraint violations.
                if (newJobGroupNames.Count > 0)
                {
                    dlhdm1.CommitAll();
                }
                
                // Both DataManagers share the transaction, so nothing is kept until this Commit. A
                // failure in either CommitAll rolls back the deletes and the adds together.
                transaction.Commit();

                returnResult.Result = true;
                returnResult.Message = "";
            }
            catch (SqlException)
            {
                returnResult.Result = false;
                returnResult.Message = "Action failed due to database error";
                transaction.Rollback();
            }
            catch (Exception)
            {
                returnResult.Result = false;
                returnResult.Message = "Action failed due to system error";
                // Non-SQL failures also roll back, so the caller sees either all changes or none.
                transaction.Rollback();
            }
            finally
            {
                // The state check closes the connection only when it is still open, whatever path
                // led here.
                if (sqlConnection.State == ConnectionState.Open)
                    sqlConnection.Close();
            }

            return returnResult;
        }
        
        /// <summary>
        /// Determines whether the specified workflow can be deleted, i.e. no job is assigned to it.
        /// </summary>
        /// <param name="workflow">The workflow.</param>
        /// <returns>
        /// 	<c>true</c> if no job is assigned to the workflow; otherwise, <c>false</c>.
        /// </returns>
        public bool CanWorkflowBeDeleted(Workflow workflow)
        {
            var dm = GetDataManager();
            dm.QueryCriteria.Clear();
            // Any job assigned to a group and type assignment with this workflow ID blocks
            // deletion.
            dm.QueryCriteria.And(JoinPath.JobToWorkflowAssignment.WorkflowJobGroupToWorkflowJobTypeAssignment.Columns.WorkflowID, workflow.WorkflowID);
            var collection = dm.GetJobToWorkflowAssignmentCollection();
            // Both a null and an empty collection mean no job uses the workflow.
            return (collection == null || collection.Count == 0);
        }

        /// <summary>
        /// Saves the job process collection.
        /// </summary>
        public UpdateResult SaveJobProcessCollection(SiteCollection selectedSites)
        {
            // Saves edited concrete process dates and statuses for the jobs of the selected sites,
            // guarded by a lock and by a version check on each job's ProjectGrouping row.
            var returnResult = new UpdateResult();

            ArrayList UIDlist = new ArrayList();
            ArrayList concreteJobIDlist = new ArrayList();
            JobCollection jobs = new JobCollection();
            foreach (Site site in selectedSites)
            {
                foreach (Job job in site.JobCollection)
                {
                    // A job is saved only if at least one of its processes is marked Edit. Jobs
                    // with only other marks are left out of the lock, the version check and the
                    // save.
                    if (job.JobProcessCollection.FindBy("EntityAction", EntityAction.Edit).Count > 0)
                    {
                        UIDlist.Add(job.UID);
                        concreteJobIDlist.Add(job.JobID);
                        jobs.Add(job);
                    }
                }
            }
            var ofbLocMgr = OptiFabLockMgr.GetInstance(Config.Dsn);
            // One lock request covers the MaterialList resource for every collected UID. If it
            // fails, nothing is read or written.
            OptifabLock objLock = ofbLocMgr.GetLock(LockResource.MaterialList, UIDlist);
            if (objLock.Success)
            {
                //Version Number Checking
                var dm = GetDataManager();
                dm.QueryCriteria.Clear();
                // The ProjectGrouping rows of the collected UIDs carry the stored version numbers
                // compared below.
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, UIDlist, MatchType.In);
                var projGroupCollection = dm.GetProjectGroupingCollection();

                foreach (Job job in jobs)
                {
                    var projGroupItem = projGroupCollection.FindByUid(job.UID);
                    // A version differing from the stored one means the job changed since it was
                    // loaded. The save stops, the lock is released and the out-of-date message is
                    // returned, with nothing written.
                    if (job.Version != (int)projGroupItem.Version)
                    {
                        returnResult.Result = false;
                        returnResult.Message = JobManager.EntityAccessHelper.OutOfDateError;
                        ofbLocMgr.ReleaseLock(objLock);
                        return returnResult;
                    }
                }

                dm.QueryCriteria.Clear();
                // All process statuses are loaded so edited rows can be matched to a status by
                // name.
                var processStatusCollection = dm.GetProcessStatusCollection();

                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.JobToWorkflowAssignment.Columns.JobID, concreteJobIDlist, MatchType.In);
                // The job-to-workflow assignments of all edited jobs are loaded with their
                // concrete process assignments in one In query on JobID.
                var sourcecollection = dm.GetJobToWorkflowAssignmentCollection(
                    FetchPath.JobToWorkflowAssignment,
                    FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment
                    );

                foreach (Job job in jobs)
                {
                    JobToWorkflowAssignment prp = sourcecollection.FindByJobID(job.JobID);

                    foreach (JobProcess jobProcess in job.JobProcessCollection.FindBy("EntityAction", EntityAction.Edit))
                    {
                        // JobProcessID holds the concrete job-to-process assignment ID, so the
                        // edited process is found directly in the job's assignment.
                        ConcreteJobToProcessAssignment cjtopa = prp.ConcreteJobToProcessAssignments.FindByConcreteJobToProcessAssignmentID(jobProcess.JobProcessID);
                        cjtopa.JobProcessStartDate = jobProcess.StartDate;
                        cjtopa.JobProcessEndDate = jobProcess.EndDate;
                        // The status is matched by name, so the ProcessStatusID sent by the caller
                        // is not used.
                        cjtopa.ProcessStatus = processStatusCollection.FindByProcessStatusName(jobProcess.ProcessStatus.ProcessStatusName);
                    }
                }

                try
                {
                    // Every loaded ProjectGrouping version goes up by one in the same commit. For
                    // example, a stored version 4 that matched job.Version becomes 5.
                    foreach (ProjectGrouping grp in projGroupCollection)
                    {
                        grp.Version += 1;
                    }

                    dm.CommitAll();

                    foreach (Job job in jobs)
                    {
                        // After a successful commit the new version is copied back to each saved
                        // job, so a second save with the same objects passes the check.
                        job.Version = (int)projGroupCollection.FindByUid(job.UID).Version;
                    }

                    returnResult.Result = true;
                }
                catch (SqlException)
                {
                    returnResult.Result = false;
                    returnResult.Message = "Action failed due to database error";
                }
                catch (Exception)
                {
                    returnResult.Result = false;
                    returnResult.Message = "Action failed due to system error";
                }
                finally
                {
                    // The lock is released whether the commit succeeded or failed.
                    ofbLocMgr.ReleaseLock(objLock);
                }
                return returnResult;
            }
            else
            {
                // objLock.Success is false here, so the caller gets false together with the lock
                // manager's message.
                returnResult.Result = objLock.Success;
                returnResult.Message = objLock.Message;
                
                return returnResult;
            }
        }


        /// <summary>
        /// Returns true if any of the given job types is assigned to a workflow job group.
        /// </summary>
        public bool IsJobTypeInUse(WorkflowJobTypeCollection jobTypes)
        {
            var dm = GetDataManager();
            // All job types are loaded with their group assignments, and each given type is looked
            // up by ID in memory. Types not found in the database are skipped.
            JalriTo.WorkflowJobTypeCollection Workflows = dm.GetWorkflowJobTypeCollection(FetchPath.WorkflowJobType.WorkflowJobGroupToWorkflowJobTypeAssignment);
            
            foreach (WorkflowJobType jobType in jobTypes)
            {
                JalriTo.WorkflowJobType result = Workflows.FindByWorkflowJobTypeID(jobType.JobTypeId);

                // The result is true as soon as one type has a group assignment. An empty input
                // gives false.
                if (result != null && result.WorkflowJobGroupToWorkflowJobTypeAssignments.Count > 0)
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Saves the job type collection.
        /// </summary>
        public UpdateResult SaveJobTypeCollection(WorkflowJobTypeCollection jobTypes)
        {
            // Applies Add, Edit and Delete marks on job types with a single CommitAll. Deletions
            // are only collected during the loop and marked afterwards.
            List<BusinessBase> toBeDeletedCollection =  new List<BusinessBase>();
            UpdateResult returnResult = new UpdateResult();
            var dm = GetDataManager();
            var collection = dm.GetWorkflowJobTypeCollection(FetchPath.WorkflowJobType.WorkflowJobGroupToWorkflowJobTypeAssignment);
            
            foreach (WorkflowJobType jobType in jobTypes)
            {
                if (jobType.EntityAction == EntityAction.Add)
                {
                    // A new job type is created from its name alone.
                    dm.NewWorkflowJobType(jobType.JobTypeName);
                }
                else if (jobType.EntityAction == EntityAction.Edit)
                {
                    // An edit renames the stored type found by ID. An ID not found is skipped
                    // without error.
                    JalriTo.WorkflowJobType result = collection.FindByWorkflowJobTypeID(jobType.JobTypeId);
                    
                    if(result != null)
                    {
                        result.WorkflowJobTypeName = jobType.JobTypeName;
                    }
                }
                else if (jobType.EntityAction == EntityAction.Delete)
                {
                    JalriTo.WorkflowJobType result = collection.FindByWorkflowJobTypeID(jobType.JobTypeId);
                    // A type is deleted only when no group assignment uses it.
                    if (result != null && result.WorkflowJobGroupToWorkflowJobTypeAssignments.Count == 0)
                    {
                        toBeDeletedCollection.Add(result);
                    }
                    else if (result != null && result.WorkflowJobGroupToWorkflowJobTypeAssignments.Count > 0)
                    {
                        // A type still in use ends the call with Result false before CommitAll.
                        // Nothing from this call is committed, including adds and edits made
                        // earlier in the loop.
                        returnResult.Result = false;
                        returnResult.Message = "Delete action failed due to the " + jobType.JobTypeName + " Workflow Job Type is in use";
                        return returnResult;
                    }
                }
            }

            // Deletes are marked only after every type has been checked, so a later in-use failure
            // leaves no type marked for deletion.
            if (toBeDeletedCollection.Count > 0)
            {
                foreach (BusinessBase business in toBeDeletedCollection)
                {
                    business.Delete();
                }
            }
            
            try
            {
                // No transaction is used here. CommitAll alone writes the pending adds, renames
                // and deletes.
                dm.CommitAll();
                returnResult.Result = true;
                returnResult.Message = "";
            }catch (SqlException)
            {
                returnResult.Result = false;
                returnResult.Message = "Action failed due to database error";
            }catch(Exception)
            {
                returnResult.Result = false;
                returnResult.Message = "Action failed due to system error";
            }

            return returnResult;
        }

        /// <summary>
        /// Gets the job processes.
        /// </summary>
        /// <param name="job">The job.</param>
        /// <returns></returns>
        public JobProcessCollection GetJobProcesses(Job job)
        {
            var dataManager = GetDataManager();
            dataManager.QueryCriteria.Clear();
            // A job is expected to have a single job-to-workflow assignment, read by JobID.
            dataManager.QueryCriteria.And(JoinPath.JobToWorkflowAssignment.Columns.JobID, job.JobID);
            // The fetch paths load the concrete processes with their links in both directions,
            // their workflow process, process and group, and status, which the JobManager helper
            // then turns into JobProcess objects.
            JobToWorkflowAssignment jobAssignment = dataManager.GetJobToWorkflowAssignment(
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ConcreteProcessToProcessAssignment_by_PredecessorProcessID,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ConcreteProcessToProcessAssignment_by_SuccessorProcessID,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessStatus
                );
            return JobManager.EntityAccessHelper.PopulateProcessCollection(jobAssignment);
        }

        #endregion

        #region private helpers

        /// <summary>
        /// Releases the lock.
        /// </summary>
        private void ReleaseLock()
        {
            // Releases every lock the current session holds, so any of the public release methods
            // also drops locks taken by the others.
            Util.ReleaseLocksofCurrentSession();
        }

        /// <summary>
        /// Converts the Legacy Production Status Name (SYREVAN) to a number that can be listed with the WorkflowMgmt UI.
        /// </summary>
        /// <param name="productionStatus"></param>
        /// <returns></returns>
        private IMSG.SYREVANBatchStatus GetSYREVANBatchStatus(int productionStatus)
        {
            // The status object comes from GetInstance and only has the numeric status set as its
            // selected item.
            IMSG.SYREVANBatchStatus status = IMSG.SYREVANBatchStatus.GetInstance();
            status.SetSelectedItem(productionStatus);
            return status;
        }


        /// <summary>
        /// Gets the concrete job process collection for this material list.
        /// </summary>
        /// <param name="ml">material list object</param>
        /// <returns>Collection of concrete Job Processes</returns>
        private JobProcessCollection GetJobProcessCollectionForThisJob(MaterialList ml)
        {
            JobProcessCollection jobPC = new JobProcessCollection();

            // Only the first job-to-workflow assignment of the material list is read, and the list
            // must have at least one.
            foreach (ConcreteJobToProcessAssignment cjtopa in ml.JobToWorkflowAssignments[0].ConcreteJobToProcessAssignments)
            {
                JobProcess jobProcess = new JobProcess();
                jobProcess.EndDate = (DateTime)cjtopa.JobProcessEndDate;
                jobProcess.JobProcessID = cjtopa.ConcreteJobToProcessAssignmentID;
                jobProcess.StartDate = (DateTime)cjtopa.JobProcessStartDate;

                jobProcess.ProcessGroup = new ProcessGroup();
                jobProcess.ProcessGroup.ProcessGroupID = cjtopa.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup.ProcessGroupID;
                jobProcess.ProcessGroup.ProcessGroupName = cjtopa.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup.ProcessGroupName;

                jobProcess.Process = new Process();
                jobProcess.Process.ProcessID = cjtopa.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process.ProcessID;
                jobProcess.Process.ProcessName = cjtopa.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process.ProcessName;

                jobProcess.ProcessStatus = new ProcessStatus();
                jobProcess.ProcessStatus.ProcessStatusID = cjtopa.ProcessStatus.ProcessStatusID;
                jobProcess.ProcessStatus.ProcessStatusName = cjtopa.ProcessStatus.ProcessStatusName;

                List<int> predecessorIDs = new List<int>();
                // Predecessors come from links in which this process is the successor. For a link
                // P1 to P2, P2's list gets P1 from the link's PredecessorProcessID.
                foreach (ConcreteProcessToProcessAssignment predecessor in cjtopa.ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs)
                {
                    predecessorIDs.Add((int)predecessor.PredecessorProcessID);
                }
                jobProcess.PredecessorIDs = predecessorIDs;

                List<int> sucessorIDs = new List<int>();
                // Successors come from links in which this process is the predecessor. Unlike
                // GetWorkflowProcessesHelp, duplicate IDs are not removed here.
                foreach (ConcreteProcessToProcessAssignment successor in cjtopa.ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs)
                {
                    sucessorIDs.Add((int)successor.SuccessorProcessID);
                }
                jobProcess.SuccessorIDs = sucessorIDs;

                jobPC.Add(jobProcess);
            }

            return jobPC;
        }

        /// <summary>
        /// Gets the data manager. 
        /// </summary>
        /// <returns></returns>
        private DataManager GetDataManager()
        {
            // The DataManager is cached in DBPortal under the name "WorkflowPersistenceManager"
            // and created on first use, so every caller of this helper works with the same
            // instance.
            var dbp = JalriTo.DBPortal.GetInstance();
            var dm = dbp.GetDBMagr("WorkflowPersistenceManager");

            if (dm == null)
            {
                dm = new DataManager(Config.Dsn);
                dbp.AddDbMgr("WorkflowPersistenceManager", dm);
            }

            // Clearing the DataSet and criteria on each call drops rows and filters left by the
            // previous method, so each method starts from an empty query.
            dm.DataSet.Clear();
            dm.QueryCriteria.Clear();
            return dm;
        }

        /// <summary>
        /// Gets the workflow processes help
        /// </summary>
        /// <returns>WorkflowProcessCollection</returns>
        private WorkflowProcessCollection GetWorkflowProcessesHelp(WorkflowJobGroupToWorkflowJobTypeAssignment wjgjt)
        {
            // Builds one WorkflowProcess per process assignment of the workflow and then orders
            // them by following the successor chain from a start process. A null assignment gives
            // an empty result.
            WorkflowProcessCollection wpCollection = new WorkflowProcessCollection();
            WorkflowProcessCollection orderedPCCollection = new WorkflowProcessCollection();

            if(wjgjt != null)
            {
                // The dictionary maps each assignment ID to its WorkflowProcess so the chain walk
                // can jump to a successor by ID. A repeated ID would make Add throw.
                Dictionary<int, WorkflowProcess> workflowProcessDictionary = new Dictionary<int, WorkflowProcess>();
            
                foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in wjgjt.Workflow.ProcessToWorkflowAssignments)
                {
                    WorkflowProcess wprocess = new WorkflowProcess();

                    List<int> sucessorIDs = new List<int>();
                    // Successor IDs come from links in which this assignment is the predecessor,
                    // with repeats skipped.
                    foreach (ProcessToProcessAssignment sucessor in ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_PredecessorProcessIDs)
                    {
                        if (!sucessorIDs.Contains((int)sucessor.SuccessorProcessID))
                            sucessorIDs.Add((int)sucessor.SuccessorProcessID);
                    }
                    wprocess.SuccessorIDs = sucessorIDs;

                    List<int> predecessorIDs = new List<int>();
                    foreach (ProcessToProcessAssignment predecssor in ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_SuccessorProcessIDs)
                    {
                        if (!predecessorIDs.Contains((int)predecssor.PredecessorProcessID))
                            predecessorIDs.Add((int)predecssor.PredecessorProcessID);
                    }
                    wprocess.PredecessorIDs = predecessorIDs;

                    Process processItem = new Process();
                    wprocess.WorkflowProcessID = (int)ProcessToWorkflowAssignment.ProcessToWorkflowAssignmentID;

                    processItem.ProcessID = ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process.ProcessID;
                    processItem.ProcessName = ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process.ProcessName;
                    wprocess.Process = processItem;
                    ProcessGroup processGroupItem = new ProcessGroup();
                    processGroupItem.ProcessGroupID = (int)ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroupID;
                    processGroupItem.ProcessGroupName = ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup.ProcessGroupName;
                    wprocess.ProcessGroup = processGroupItem;
                    // ProcessDuration is unboxed as decimal before the conversion to double, so
                    // the stored value must be a decimal.
                    wprocess.ProcessDuration = (double)(decimal)ProcessToWorkflowAssignment.ProcessDuration;

                    ProcessStatus pstatus = new ProcessStatus();
                    pstatus.ProcessStatusID = ProcessToWorkflowAssignment.ProcessStatus.ProcessStatusID;
                    pstatus.ProcessStatusName = ProcessToWorkflowAssignment.ProcessStatus.ProcessStatusName;
                    wprocess.StartingStatus = pstatus;

                    workflowProcessDictionary.Add(wprocess.WorkflowProcessID, wprocess);
                    wpCollection.Add(wprocess);
                }

                // The start is the first process with no predecessors. If every process has one,
                // the loop runs to the end and the last process becomes the start.
                WorkflowProcess startWorkflowObject = null;
                foreach (WorkflowProcess item in wpCollection)
                {
                    startWorkflowObject = item;
                    if (item.PredecessorIDs.Count == 0)
                        break;
                }

                // Each time the current process is found it is appended, the next one is taken
                // from its first successor ID, and the scan starts again at index 0. For processes
                // A to B to C this yields A, B, C, stopping when C has no successors.
                for (int i = 0; i < wpCollection.Count; )
                {
                    WorkflowProcess obj = wpCollection[i];
                    if (obj.WorkflowProcessID == startWorkflowObject.WorkflowProcessID)
                    {
                        orderedPCCollection.Add(obj);
                        if (obj.SuccessorIDs.Count == 0)
                            break;
                        // Only the first successor is followed, so processes on other branches are
                        // not added to the ordered result.
                        startWorkflowObject = workflowProcessDictionary[obj.SuccessorIDs[0]];
                        i = 0;
                    }
                    else
                    {
                        i++;
                    }
                }
            }
            return orderedPCCollection;
        }
      
        /// <summary>
        /// update the WorkflowProcessCollection to WorkflowJobGroupToWorkflowJobTypeAssignment.
        /// </summary>
        private void UpdateWorkflowProcessCollection(DataManager dm, JalriTo.Workflow wf, WorkflowProcessCollection pc)
        {
            // All group-to-process assignments and all statuses are loaded first, so each incoming
            // row can be matched in memory to its stored process and group pair and its status by
            // name.
            dm.QueryCriteria.Clear();
            var selectedProcessAssignment = dm.GetProcessGroupToProcessAssignmentCollection(FetchPath.ProcessGroupToProcessAssignment.ProcessGroup, FetchPath.ProcessGroupToProcessAssignment.Process);

            dm.QueryCriteria.Clear();
            var processStatusCollection = dm.GetProcessStatusCollection();

            List<int> objectIndexList = new List<int>();
            Hashtable objectIndexMap = new Hashtable();

            for (int i = 0; i < pc.Count; i++)
            {
                WorkflowProcess row = pc[i];
                // The pair of process ID and group ID must exist. Index 0 of an empty filter
                // result throws.
                var processGroupToProcessAssignment = selectedProcessAssignment.FilterByProcessID(row.Process.ProcessID).FilterByProcessGroupID(row.ProcessGroup.ProcessGroupID)[0];
                var pStatus = processStatusCollection.FindByProcessStatusName(row.StartingStatus.ProcessStatusName);
                if (row.EntityAction == EntityAction.Add)
                {
                    // A new process assignment is created for rows marked Add, with the row's
                    // duration, status and process pair, and linked to the workflow.
                    var newAssignment = dm.NewProcessToWorkflowAssignment((decimal)row.ProcessDuration, processGroupToProcessAssignment, pStatus, wf);
                    objectIndexMap.Add(i.ToString(), newAssignment);
                    objectIndexList.Add(i);
                }
                else if (row.EntityAction == EntityAction.Edit)
                {
                    var processToWorkflow = wf.ProcessToWorkflowAssignments.FindByProcessToWorkflowAssignmentID(row.WorkflowProcessID);
                    processToWorkflow.ProcessDuration = (decimal)row.ProcessDuration;
                    processToWorkflow.ProcessStatus = pStatus;
                    processToWorkflow.ProcessGroupToProcessAssignment= processGroupToProcessAssignment;
                    // Each kept row's assignment is stored in the map under its list index as a
                    // string. objectIndexList keeps those indexes in list order for the linking
                    // step.
                    objectIndexMap.Add(i.ToString(), processToWorkflow);
                    objectIndexList.Add(i);
                }
                else if (row.EntityAction == EntityAction.Delete)
                {
                    var processToWorkflow = wf.ProcessToWorkflowAssignments.FindByProcessToWorkflowAssignmentID(row.WorkflowProcessID);
                    // Deleted rows are only set inactive, not removed. They stay out of
                    // objectIndexList and so out of the new chain.
                    processToWorkflow.IsActive = false;
                }
                else
                {
                    // Rows with no change mark are kept as they are but still take part in the
                    // chain.
                    var processToWorkflow = wf.ProcessToWorkflowAssignments.FindByProcessToWorkflowAssignmentID(row.WorkflowProcessID);
                    objectIndexMap.Add(i.ToString(), processToWorkflow);
                    objectIndexList.Add(i);
                }
            }

            // Consecutive kept rows are linked predecessor to successor. For rows 0 Add, 1 Delete
            // and 2 unchanged, the list is [0, 2] and one link from row 0 to row 2 is created.
            for (int i = 1; i < objectIndexList.Count; i++)
            {
                var predecessor= (ProcessToWorkflowAssignment)objectIndexMap[objectIndexList[i-1].ToString()];
                var successor = (ProcessToWorkflowAssignment)objectIndexMap[objectIndexList[i].ToString()];
                dm.NewProcessToProcessAssignment(predecessor, successor);
            }
        }

        /// <summary>
        /// Deletes the process to process assignment.
        /// </summary>
        /// <param name="wf">The workflow containing the process to process assignments.</param>
        private void DeleteProcessToProcessAssignment(JalriTo.Workflow wf)
        {
            // Links are collected in both directions and deleted afterwards, so the collections
            // are not changed while being enumerated.
            List<Business> toBeDeleteCollection = new List<Business>();
            foreach (ProcessToWorkflowAssignment pwa in wf.ProcessToWorkflowAssignments)
            {
                foreach (ProcessToProcessAssignment ptpa in pwa.ProcessToProcessAssignment_by_PredecessorProcessIDs)
                {
                    toBeDeleteCollection.Add(ptpa);
                }
                foreach (ProcessToProcessAssignment ptpa in pwa.ProcessToProcessAssignment_by_SuccessorProcessIDs)
                {
                    toBeDeleteCollection.Add(ptpa);
                }
            }

            foreach (BusinessBase bb in toBeDeleteCollection)
            {
                bb.Delete();
            }
        }
       
        /// <summary>
        /// Gets the WorkflowJobGroupToWorkflowJobTypeAssignment.
        /// </summary>
        private Workflow GetWorkflow(DataManager dm, WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.WorkflowJobGroup.Columns.WorkflowJobGroupName, workflowJobGroup.JobGroupName); 
            // The group and the type are each looked up by name, and their IDs and names go into
            // the returned Workflow.
            JalriTo.WorkflowJobGroup jobGroup = dm.GetWorkflowJobGroup();

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.WorkflowJobType.Columns.WorkflowJobTypeName, workflowJobType.JobTypeName);
            JalriTo.WorkflowJobType jobType = dm.GetWorkflowJobType();

            // Util's lookup by names gives the assignment with its processes for ordering. If it
            // finds none, the assignment is read again below with only the Workflow fetch path.
            WorkflowJobGroupToWorkflowJobTypeAssignment jgToJtAssignment = Util.GetWorkflowAssignmentByName(dm, workflowJobGroup.JobGroupName, workflowJobType.JobTypeName);
            WorkflowProcessCollection collection = new WorkflowProcessCollection();

            // In that case the workflow keeps an empty process collection, and the assignment read
            // below is still needed for WorkflowID.
            if (jgToJtAssignment == null)
            {
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup.Columns.WorkflowJobGroupName, workflowJobGroup.JobGroupName);
                dm.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType.Columns.WorkflowJobTypeName, workflowJobType.JobTypeName);
                jgToJtAssignment = dm.GetWorkflowJobGroupToWorkflowJobTypeAssignment(FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Workflow);
            }
            else 
            {
                // The processes come back ordered along the successor chain, not in stored order.
                collection = GetWorkflowProcessesHelp(jgToJtAssignment);
            }
            
            Workflow workflow = new Workflow();
            // The assignment must exist by one of the two lookups, since its Workflow supplies the
            // ID.
            workflow.WorkflowID = jgToJtAssignment.Workflow.WorkflowID;
            workflow.WorkflowJobGroup =  new WorkflowJobGroup();
            workflow.WorkflowJobGroup.JobGroupId = jobGroup.WorkflowJobGroupID;
            workflow.WorkflowJobGroup.JobGroupName = jobGroup.WorkflowJobGroupName;
            workflow.WorkflowJobType = new WorkflowJobType();
            workflow.WorkflowJobType.JobTypeId = jobType.WorkflowJobTypeID;
            workflow.WorkflowJobType.JobTypeName= jobType.WorkflowJobTypeName;
            workflow.WorkflowProcessCollection = collection;
            return workflow;
        }
        #endregion
    }
}
