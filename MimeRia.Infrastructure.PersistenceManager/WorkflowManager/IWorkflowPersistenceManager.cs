/*
 * Declares the workflow data operations. It reads job groups, job types, locations, processes,
 * batches, jobs and tracking data. It saves workflows, job types and job processes, and each save
 * returns an UpdateResult. Locks come in three scopes: a single workflow chosen by job group and
 * job type, the job type collection, and the workflow collection. Each lock is returned as an
 * OptifabLock by its Get method. Each matching Release method takes no argument.
 */
using System;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using Workflow = MimeRia.Infrastructure.Interface.BusinessEntities.Workflow;
using WorkflowCollection = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowCollection;
using WorkflowJobGroup = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroup;
using WorkflowJobGroupCollection = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroupCollection;
using WorkflowJobType = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobType;
using WorkflowJobTypeCollection = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobTypeCollection;
using JobLocationCollection = MimeRia.Infrastructure.Interface.BusinessEntities.JobLocationCollection;
using ProcessGroupCollection = MimeRia.Infrastructure.Interface.BusinessEntities.ProcessGroupCollection;
using SiteCollection = MimeRia.Infrastructure.Interface.BusinessEntities.SiteCollection;

namespace MimeRia.Infrastructure.PersistenceManager.WorkflowManager
{
    /// <summary>
    /// Workflow Persistence Manager.
    /// </summary>
    public interface IWorkflowPersistenceManager
    {


        /// <summary>
        /// This overload takes no argument. The overload with workflowJobGroupId narrows the result
        /// to one group.
        /// </summary>
        WorkflowJobTypeCollection GetWorkflowJobTypes();

        WorkflowJobGroupCollection GetWorkflowJobGroups();

        WorkflowJobGroupCollection GetWorkflowJobGroupsWithJobTypes();

        /// <summary>
        /// Locations are selected by the integer id of a job group, not by a WorkflowJobGroup
        /// object.
        /// </summary>
        JobLocationCollection GetJobLocations(int workflowJobGroupId);

        WorkflowJobTypeCollection GetWorkflowJobTypes(int workflowJobGroupId);

        /// <summary>
        /// The processes are selected by a pair of job group and job type, the same pair used by
        /// GetWorkflow and GetWorkflowLock.
        /// </summary>
        WorkflowProcessCollection GetWorkflowProcesses(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType);

        ProcessGroupCollection GetProcessGroupCollection();

        /// <summary>
        /// The date range is given by two DateTime values. The interface does not say whether the
        /// ends are inclusive.
        /// </summary>
        BatchCollection GetAllBatchesWithJobs(DateTime startDate, DateTime endDate);

        JobCollection GetJobCollectionInDateRange(DateTime StartDate, DateTime EndDate);

        JobCollection GetJobCollection();

        ProcessGroupCollection GetTrackingProcessGroups();

        PSJDataCollection GetTrackingNodes();

        /// <summary>
        /// This lock takes the same group and type pair as GetWorkflow. ReleaseWorkflowLock takes
        /// no lock object back.
        /// </summary>
        OptifabLock GetWorkflowLock(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType);

        OptifabLock GetJobTypeLock();

        Workflow GetWorkflow(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType);

        UpdateResult SaveWorkflowProcessCollection(Workflow workflow);
        
        void ReleaseJobTypeCollectionLock();

        void ReleaseWorkflowLock();

        UpdateResult SaveJobProcessCollection(SiteCollection selectedSites);

        UpdateResult SaveJobTypeCollection(WorkflowJobTypeCollection jobTypes);

        /// <summary>
        /// Returns one boolean for the whole collection, not one per job type.
        /// </summary>
        bool IsJobTypeInUse(WorkflowJobTypeCollection jobTypes);

        void ReleaseWorkflowCollectionLock();

        OptifabLock GetWorkflowCollectionLock();

        WorkflowCollection GetWorkflowCollection();

        UpdateResult SaveWorkflowCollection(WorkflowCollection allWorkflows);

        /// <summary>
        /// Returns a yes or no check for a single workflow, apart from SaveWorkflowCollection.
        /// </summary>
        bool CanWorkflowBeDeleted(Workflow workflow);

        JobProcessCollection GetJobProcesses(Job job);
    }
}
