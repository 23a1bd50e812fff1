/*
 * Declares the workflow service contract: reading job groups, job types, job locations and
 * workflow processes; scheduling a job's processes back from a shipment date; moving and checking
 * those dates against working days; and loading and saving workflows, job types, job processes and
 * process filters. Most save and validate methods report their outcome through UpdateResult
 * instead of a bool. Job types and the workflow collection each have a Get...Lock and a
 * Release...Lock method.
 */
using System;
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.SharedServices.Services.Interface.Services
{
    public interface IWorkflowService
    {
        WorkflowJobTypeCollection GetWorkflowJobTypes();
        WorkflowJobGroupCollection GetWorkflowJobGroups();
        WorkflowJobGroupCollection GetWorkflowJobGroupsWithJobTypes();
        JobLocationCollection GetJobLocations(int workflowJobGroupId);
        /// <summary>
        /// This overload limits GetWorkflowJobTypes to one job group, given by its id.
        /// </summary>
        WorkflowJobTypeCollection GetWorkflowJobTypes(int workflowJobGroupId);
        WorkflowProcessCollection GetWorkflowProcesses(WorkflowJobGroup jobGroup, WorkflowJobType jobType);
        DateTime GetDefaultShipmentDate(WorkflowProcessCollection workflowProcessCollection);
        Job ScheduleJob(Job job, WorkflowProcessCollection workflowProcessCollection);
        DateTime GetFirstValidShipmentDate(WorkflowProcessCollection workflowProcessCollection);
        JobProcessCollection BackScheduleJobProcesses(JobProcessCollection jobProcessCollection, WorkflowProcessCollection workflowProcessCollection, DateTime ShipmentDate);
        /// <summary>
        /// The day count is a double, so fractional days can be passed, and the bool sets the
        /// direction of the move.
        /// </summary>
        JobProcessCollection MoveJobProcesses(JobProcessCollection jobProcessCollection, double numberOfDaysToMove, bool movingForwardInTime);
        void ValidateShipmentDate(JobProcessCollection jobProcessCollection, DateTime shipmentDate);
        bool IsWorkingDay(DateTime date);
        List<DayOfWeek> GetAllWorkingDays();

        bool WereJobProcessesScheduledInThePast(JobProcessCollection jobProcessCollection);

        ProcessGroupCollection GetProcessGroupCollection();

        BatchCollection GetAllBatchesWithJobs(DateTime startDate, DateTime endDate);

        JobCollection GetJobCollection();

        JobCollection GetJobCollectionInDateRange(DateTime StartDate, DateTime EndDate);

        /// <summary>
        /// Uses the same movingForwardInTime flag as MoveJobProcesses and GetDateForDuration, and
        /// returns the count as a double.
        /// </summary>
        double GetNumberOfWorkingDaysInTimeSpan(DateTime oldShipDate, DateTime newShipDate, bool movingForwardInTime);

        DateTime GetDateForDuration(DateTime startingPoint, double durationInDays, bool movingForwardInTime);

        void ValidateJobProcessDates(JobProcessCollection jobProcessCollection);
        

        ProcessGroupCollection GetTrackingProcessGroups();

        PSJDataCollection GetTrackingNodes();
        Workflow GetWorkflow(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType);

        UpdateResult SaveWorkflowProcessCollection(Workflow workflow);

        UpdateResult ValidateWorkflowProcessCollection(WorkflowProcessCollection workflowProcessCollection);
        UpdateResult ValidateJobTypeCollection(WorkflowJobTypeCollection workflowjobtypeCollection);

        /// <summary>
        /// The release methods take no token or argument, so the implementation decides which lock
        /// state to clear.
        /// </summary>
        void ReleaseJobTypeCollectionLock();
        UpdateResult SaveJobTypeCollection(WorkflowJobTypeCollection jobTypes);
        UpdateResult SaveJobProcessCollection(SiteCollection selectedSites);

        UpdateResult GetJobTypeLock();

        /// <summary>
        /// The ref parameter lets the method pass a message back to the caller along with its bool
        /// result.
        /// </summary>
        bool IsJobTypeInUse(WorkflowJobTypeCollection jobTypes, ref string msg);

        bool IsDefaultJobType(string strJobType);
        void ReleaseWorkflowCollectionLock();

        UpdateResult GetWorkflowCollectionLock();

        WorkflowCollection GetWorkflowCollection();
        UpdateResult SaveWorkflowCollection(WorkflowCollection allWorkflows);
        UpdateResult CanWorkflowBeDeleted(Workflow workflow);
        UpdateResult ValidateWorkflowCollection(WorkflowCollection workflowCollection);

        JobProcessCollection GetJobProcesses(Job job);

        UpdateResult SaveProcessFilter(ProcessGroupCollection processGroupCollection);
        ProcessGroupCollection GetJobTrackingProcessGroupCollection();

        UpdateResult SaveTrackingProcessFilter(ProcessGroupCollection ProcessGroupCollection);

    }
}
