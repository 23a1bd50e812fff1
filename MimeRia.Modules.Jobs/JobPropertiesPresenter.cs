/*
 * Presenter behind a job properties view that hands workflow lookups, scheduling and date moves to
 * an injected workflow service and shows results through an injected message box service. Both
 * services are set through ServiceDependency setters and must be in place before any presenter
 * method is called. ScheduleJob and ChangeShipmentDate deep-copy the job's process collection
 * before changing it, so an invalid ship date can be reported and the processes put back. The
 * confirmation helpers turn dialog results into booleans for the view.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Modules.SharedServices.Services.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;

namespace MimeRia.Modules.Jobs
{
    public class JobPropertiesPresenter : bribeLioPresenterBase<IJobProperties>
    {
        /// <summary>
        /// Stays null until the WorkflowService setter runs; every presenter method that schedules
        /// or looks up data reads it.
        /// </summary>
        private IWorkflowService workflowService;
        private IiLevelMessageBoxService msgBoxService;

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            CloseView();
        }

        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            set { workflowService = value; }
        }

        [ServiceDependency]
        public IiLevelMessageBoxService bribeLioMessageBoxSevice
        {
            set { msgBoxService = value; }
        }
        #region Presenter Methods

        /// <summary>
        /// These lookups pass straight through to the workflow service and add no caching or
        /// checks.
        /// </summary>
        internal WorkflowJobGroupCollection GetWorkflowJobGroupsWithJobTypes()
        { 
            return (workflowService.GetWorkflowJobGroupsWithJobTypes());
        }

        internal JobLocationCollection GetJobLocations(int workflowJobGroupId)
        {
            return (workflowService.GetJobLocations(workflowJobGroupId));
        }

        internal WorkflowJobTypeCollection GetWorkflowJobTypes(int workflowJobGroupId)
        {
            return (workflowService.GetWorkflowJobTypes(workflowJobGroupId));
        }
        
        /// <summary>
        /// Looks up the workflow processes for the job's group and type, then asks the service to
        /// schedule against them; the returned job replaces the one passed in.
        /// </summary>
        public Job ScheduleJob(Job job)
        {
            JobProcessCollection backupJobProcessCollection = new JobProcessCollection();
            try
            {
                WorkflowProcessCollection workflowProcessCollection = workflowService.GetWorkflowProcesses(job.JobGroup, job.WorkflowJobType);
                if (job.JobProcessCollection != null)
                {
                    // The deep copy means the backup is not affected by what ScheduleJob does to
                    // the job's own processes.
                    backupJobProcessCollection = (JobProcessCollection)job.JobProcessCollection.DeepCopy();
                }
                job = workflowService.ScheduleJob(job, workflowProcessCollection);
            }
            catch (InvalidShipmentDateException invalidShipex)
            {
                AlertUserOfInvalidShipDate(invalidShipex);
                // If the job had no processes, or the lookup threw before the copy, an empty
                // collection is assigned here.
                job.JobProcessCollection = backupJobProcessCollection;
            }
            catch (ApplicationException ex)
            {
                // Shows the stale data message and then passes the exception on to the caller.
                msgBoxService.ShowDialogForMessageId("JobTypeDataStale", DisplayOption.Ok, "Job Manager");
                throw ex;
            }
            return job;
        }

        private void AlertUserOfInvalidShipDate(InvalidShipmentDateException ex)
        {
            msgBoxService.ShowDialog(ex.Message, DisplayOption.Ok, "Job Manager");
        }
        internal bool WereJobProcessesScheduledInThePast(JobProcessCollection jobProcessCollection)
        {
            return workflowService.WereJobProcessesScheduledInThePast(jobProcessCollection);
        }

        internal bool AlertJobProcessesInPast()
        {
            // The dialog offers only Ok, so this is true unless the box is closed some other way.
            return (DialogResult.OK == msgBoxService.ShowDialogForMessageId("JobProcessesInPast", DisplayOption.Ok));
        }

        internal bool ConfirmChangeJobWorkflow(string jobGroupJobTypeString)
        {
            // The job group and type text is put into the message; Cancel gives false.
            return DialogResult.OK == msgBoxService.ShowDialogForMessageId("WorkFlowChanged", jobGroupJobTypeString, DisplayOption.OkCancel, "Job Manager");
        }

        internal Job ChangeShipmentDate(Job job, DateTime newShipDate)
        {
            JobProcessCollection backupJobProcessCollection = new JobProcessCollection();
            try
            {
                workflowService.ValidateShipmentDate(job.JobProcessCollection, newShipDate);
                if (job.JobProcessCollection != null)
                {
                    backupJobProcessCollection = (JobProcessCollection)job.JobProcessCollection.DeepCopy();
                }
                // Starts as Yes so that a job with no saved workflow moves its processes without
                // asking.
                DialogResult dialogResult = DialogResult.Yes;
                if (JobHasSavedWorflow(job))
                {
                    dialogResult = msgBoxService.ShowDialogForMessageId("ShipmentDateChanged", DisplayOption.YesNoCancel);
                }
                // Validation runs before the backup, so a date rejected there leaves the processes
                // untouched.
                if (dialogResult == DialogResult.Yes)
                {
                    // For example, ship date the 10th and new date the 15th gives CompareTo below
                    // zero, so processes move forward by the working days between them.
                    bool moveForward = job.ShipDate.CompareTo(newShipDate) < 0;
                    double numDays = workflowService.GetNumberOfWorkingDaysInTimeSpan(job.ShipDate, newShipDate,
                            moveForward);
                    job.JobProcessCollection = workflowService.MoveJobProcesses(job.JobProcessCollection, numDays,
                            moveForward);
                    workflowService.ValidateJobProcessDates(job.JobProcessCollection);
                }
                // No keeps the process dates but still takes the new ship date; Cancel or None
                // leave the job as it was.
                if (dialogResult != DialogResult.Cancel && dialogResult != DialogResult.None)
                {
                    job.ShipDate = newShipDate;
                }
            }
            catch (InvalidShipmentDateException invalidShipex)
            {
                AlertUserOfInvalidShipDate(invalidShipex);
                // The backup is empty when validation failed before copying, and in that case the
                // processes are left as they are.
                if (!bribeLioUtility.IsCollectionNullOrEmpty(backupJobProcessCollection))
                {
                    job.JobProcessCollection = backupJobProcessCollection;
                }
            }
            return job;
        }
        /// <summary>
        /// Returns false for an empty or null collection, and for any collection that holds an
        /// unsaved process; for example, IDs 5 and 0 give false.
        /// </summary>
        internal bool JobHasSavedWorflow(Job job)
        {
            //Since moving job processes is valid only when a job has a saved workflow
            // find if there are any that are not saved thru using the JobProcessID
            return (!bribeLioUtility.IsCollectionNullOrEmpty(job.JobProcessCollection) &&
                bribeLioUtility.FindObject<JobProcess>("JobProcessID", 0, job.JobProcessCollection) == null); 
        }
        #endregion Presenter Methods
    }
}
