/*
 * Workflow and job-type calls pass straight to the persistence manager; the validation and
 * scheduling logic is done here. Scheduling reads settings through Config, which needs
 * CutConfigService to be injected first. GetAllWorkingDays turns the day-of-week settings into a
 * list, and Step walks dates over that list. Back-scheduling lays processes out from the shipment
 * date towards today, and the move methods shift only processes that have not started. Process
 * filters are saved as lists of unchecked process IDs in the user settings, and ApplyFilter turns
 * those lists back into check marks.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.PersistenceManager.WorkflowManager;
using MimeRia.Modules.SharedServices.Services.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Constants;
using MimeRia.Modules.SharedServices.Services.Interface.Services;

namespace MimeRia.Modules.SharedServices.Services
{
    /// <summary>
    /// Workflows, job types and job processes over the WorkflowPersistenceManager. Durations and moves
    /// count working days (the JobScheduling DOW settings); a step that lands on a day off goes on
    /// to the next working day in the same direction.
    /// </summary>
    public class WorkflowService : IWorkflowService
    {
        private readonly WorkflowPersistenceManager manager = new WorkflowPersistenceManager();
        /// <summary>
        /// Indexed by (int)DayOfWeek, where Sunday is 0, so this array must keep the
        /// Sunday-to-Saturday order.
        /// </summary>
        private static readonly SYREVANPrototype[] dayConfigs = { Configs.DOWSunday, Configs.DOWMonday, Configs.DOWTuesday,
            Configs.DOWWednesday, Configs.DOWThursday, Configs.DOWFriday, Configs.DOWSaturday };

        /// <summary>
        /// Every Config call goes through this property, so any method that reads a setting throws
        /// NullReferenceException until it is injected.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigService { get; set; }

        #region Job groups, job types, workflows

        public WorkflowJobTypeCollection GetWorkflowJobTypes() { return manager.GetWorkflowJobTypes(); }
        public WorkflowJobGroupCollection GetWorkflowJobGroups() { return manager.GetWorkflowJobGroups(); }
        public WorkflowJobGroupCollection GetWorkflowJobGroupsWithJobTypes() { return manager.GetWorkflowJobGroupsWithJobTypes(); }
        public JobLocationCollection GetJobLocations(int workflowJobGroupId) { return manager.GetJobLocations(workflowJobGroupId); }
        public WorkflowJobTypeCollection GetWorkflowJobTypes(int workflowJobGroupId) { return manager.GetWorkflowJobTypes(workflowJobGroupId); }
        public WorkflowProcessCollection GetWorkflowProcesses(WorkflowJobGroup jobGroup, WorkflowJobType jobType) { return manager.GetWorkflowProcesses(jobGroup, jobType); }
        public Workflow GetWorkflow(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType) { return manager.GetWorkflow(workflowJobGroup, workflowJobType); }
        public WorkflowCollection GetWorkflowCollection() { return manager.GetWorkflowCollection(); }
        public UpdateResult SaveWorkflowProcessCollection(Workflow workflow) { return manager.SaveWorkflowProcessCollection(workflow); }
        public UpdateResult SaveWorkflowCollection(WorkflowCollection allWorkflows) { return manager.SaveWorkflowCollection(allWorkflows); }
        public UpdateResult SaveJobTypeCollection(WorkflowJobTypeCollection jobTypes) { return manager.SaveJobTypeCollection(jobTypes); }
        public UpdateResult SaveJobProcessCollection(SiteCollection selectedSites) { return manager.SaveJobProcessCollection(selectedSites); }
        public JobProcessCollection GetJobProcesses(Job job) { return manager.GetJobProcesses(job); }

        /// <summary>An empty Message lets the caller name the group/type pair in its own message.</summary>
        public UpdateResult CanWorkflowBeDeleted(Workflow workflow) { return Result(manager.CanWorkflowBeDeleted(workflow), string.Empty); }

        public bool IsJobTypeInUse(WorkflowJobTypeCollection jobTypes, ref string msg)
        {
            bool inUse = manager.IsJobTypeInUse(jobTypes);
            // msg is written only when the type is in use; otherwise the caller's value is left
            // unchanged.
            if (inUse) msg = "The job type is in use and can't be removed.";
            return inUse;
        }

        public bool IsDefaultJobType(string strJobType)
        {
            // The comparison ignores case, so "rush" matches a configured "Rush".
            return string.Equals(strJobType, Config(Configs.DefaultJobType), StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>Every step needs a process, a process group, a starting status and a duration above zero.</summary>
        public UpdateResult ValidateWorkflowProcessCollection(WorkflowProcessCollection workflowProcessCollection)
        {
            foreach (WorkflowProcess p in workflowProcessCollection)
            {
                // Steps marked for deletion are skipped, so removing an incomplete step does not
                // block the save.
                if (p.EntityAction == EntityAction.Delete) continue;
                // StartingStatus is checked for null before its name is read; the short-circuit
                // order prevents a NullReferenceException.
                if (p.Process == null || p.ProcessGroup == null || p.StartingStatus == null || string.IsNullOrEmpty(p.StartingStatus.ProcessStatusName))
                    return Result(false, "Each step of the workflow needs a process group, a process and a starting status.");
                // p.Process is known to be non-null here because the check above already returned
                // for a null process.
                if (p.ProcessDuration <= 0)
                    return Result(false, "The duration of " + p.Process.ProcessName + " must be more than zero days.");
            }
            return Result(true, string.Empty);
        }

        /// <summary>Each workflow needs a job group and a job type, and no pair of them may stand twice.</summary>
        public UpdateResult ValidateWorkflowCollection(WorkflowCollection workflowCollection)
        {
            var pairs = new List<string>();
            foreach (Workflow w in workflowCollection)
            {
                if (w.EntityAction == EntityAction.Delete) continue;
                if (w.WorkflowJobGroup == null || w.WorkflowJobType == null)
                    return Result(false, "Each workflow needs a job group and a job type.");
                // Key example: group "Doors" and type "Rush" give "Doors/Rush"; "doors/rush" then
                // counts as a duplicate because the match ignores case.
                string pair = w.WorkflowJobGroup.JobGroupName + "/" + w.WorkflowJobType.JobTypeName;
                if (pairs.Exists(p => string.Equals(p, pair, StringComparison.OrdinalIgnoreCase)))
                    return Result(false, "The workflow " + pair + " is listed more than once.");
                pairs.Add(pair);
            }
            return Result(true, string.Empty);
        }

        /// <summary>Job type names may not be blank nor stand twice.</summary>
        public UpdateResult ValidateJobTypeCollection(WorkflowJobTypeCollection workflowjobtypeCollection)
        {
            var names = new List<string>();
            foreach (WorkflowJobType t in workflowjobtypeCollection)
            {
                if (t.EntityAction == EntityAction.Delete) continue;
                // A null name counts as blank, and trimming makes "  " blank and " Rush " equal to
                // "rush".
                string name = (t.JobTypeName ?? string.Empty).Trim();
                if (name.Length == 0) return Result(false, "A job type needs a name.");
                // Names are stored in upper case so this Contains check ignores case.
                if (names.Contains(name.ToUpperInvariant())) return Result(false, "The job type " + name + " is listed more than once.");
                names.Add(name.ToUpperInvariant());
            }
            return Result(true, string.Empty);
        }

        #endregion

        #region Locks

        /// <summary>
        /// The lock's Success and Message are copied into an UpdateResult through the Result
        /// helper.
        /// </summary>
        public UpdateResult GetJobTypeLock() { return Result(manager.GetJobTypeLock()); }
        public UpdateResult GetWorkflowCollectionLock() { return Result(manager.GetWorkflowCollectionLock()); }
        public void ReleaseJobTypeCollectionLock() { manager.ReleaseJobTypeCollectionLock(); }
        public void ReleaseWorkflowCollectionLock() { manager.ReleaseWorkflowCollectionLock(); }

        #endregion

        #region Scheduling

        /// <summary>The first valid shipment date, or today, as the DefaultShipmentDate setting says.</summary>
        public DateTime GetDefaultShipmentDate(WorkflowProcessCollection workflowProcessCollection)
        {
            // The setting text is parsed ignoring case; text that is not a member name throws
            // ArgumentException.
            var option = (DefaultShipmentDateOptions)Enum.Parse(typeof(DefaultShipmentDateOptions), Config(Configs.DefaultShipmentDate), true);
            return option == DefaultShipmentDateOptions.Today ? DateTime.Today : GetFirstValidShipmentDate(workflowProcessCollection);
        }

        /// <summary>The earliest shipment date whose back-scheduled first process starts no earlier than the first working day from today.</summary>
        public DateTime GetFirstValidShipmentDate(WorkflowProcessCollection workflowProcessCollection)
        {
            double total = 0;
            foreach (WorkflowProcess p in workflowProcessCollection) total += p.ProcessDuration;
            List<DayOfWeek> days = GetAllWorkingDays();
            // The inner Step with zero days only moves today forward to a working day. Example
            // with Mon–Fri working days, today Saturday and durations adding up to 3: the inner
            // Step gives Monday, then Tue, Wed, Thu, so Thursday is returned. Back-scheduling 3
            // days from Thursday lands on Monday.
            return Step(Step(DateTime.Today, 0, 1, days), total, 1, days);
        }

        /// <summary>Refuses the job's ship date, then lays out a fresh set of processes from the workflow back from it.</summary>
        public Job ScheduleJob(Job job, WorkflowProcessCollection workflowProcessCollection)
        {
            // A null collection limits the check to past dates and days off; a bad date throws
            // InvalidShipmentDateException before anything is scheduled.
            ValidateShipmentDate(null, job.ShipDate);
            // Starting from an empty collection means every workflow step gets a new process
            // marked Add.
            job.JobProcessCollection = BackScheduleJobProcesses(new JobProcessCollection(), workflowProcessCollection, job.ShipDate);
            return job;
        }

        /// <summary>
        /// The last process ends on the shipment date and each one before it ends where the next starts.
        /// A job process of the same workflow step gets the new dates; a step without one gets a new process.
        /// </summary>
        public JobProcessCollection BackScheduleJobProcesses(JobProcessCollection jobProcessCollection, WorkflowProcessCollection workflowProcessCollection, DateTime ShipmentDate)
        {
            JobProcessCollection result = jobProcessCollection ?? new JobProcessCollection();
            List<DayOfWeek> days = GetAllWorkingDays();
            DateTime end = ShipmentDate;
            // Walking from the last step to the first lets each step's start date become the end
            // date of the step before it.
            for (int i = workflowProcessCollection.Count - 1; i >= 0; i--)
            {
                WorkflowProcess step = workflowProcessCollection[i];
                // Existing processes are matched to steps by template ID; if several match, Find
                // returns the first one.
                JobProcess jp = result.Find(p => p.TemplateWorkflowProcessID == step.WorkflowProcessID);
                if (jp == null)
                {
                    jp = new JobProcess();
                    jp.TemplateWorkflowProcessID = step.WorkflowProcessID;
                    jp.Process = step.Process;
                    jp.ProcessGroup = step.ProcessGroup;
                    // A new ProcessStatus is built from the starting status's ID and name, so the
                    // job's status object is separate from the workflow step's status.
                    jp.ProcessStatus = new ProcessStatus { ProcessStatusID = step.StartingStatus.ProcessStatusID, ProcessStatusName = step.StartingStatus.ProcessStatusName };
                    jp.PredecessorIDs = new List<int>();
                    jp.SuccessorIDs = new List<int>();
                    jp.EntityAction = EntityAction.Add;
                    // New processes are inserted at the front; because the loop runs backwards,
                    // they end up in step order ahead of any processes that were already there.
                    result.Insert(0, jp);
                }
                else if (jp.JobProcessID != 0)
                {
                    jp.EntityAction = EntityAction.Edit;
                }
                jp.EndDate = end;
                // Example with Mon–Fri working days: end on Friday with a duration of 2 gives a
                // start on Wednesday, which becomes the end of the previous step.
                jp.StartDate = end = Step(end, step.ProcessDuration, -1, days);
            }
            return result;
        }

        /// <summary>Moves the processes that haven't started by that many working days; started ones stay.</summary>
        public JobProcessCollection MoveJobProcesses(JobProcessCollection jobProcessCollection, double numberOfDaysToMove, bool movingForwardInTime)
        {
            List<DayOfWeek> days = GetAllWorkingDays();
            int direction = movingForwardInTime ? 1 : -1;
            foreach (JobProcess jp in jobProcessCollection)
            {
                // Processes that are in progress or completed keep their dates; only the ones not
                // yet started move.
                if (HasStarted(jp)) continue;
                // Start and end are stepped separately, and each one snaps to a working day in the
                // direction of travel.
                jp.StartDate = Step(jp.StartDate, numberOfDaysToMove, direction, days);
                jp.EndDate = Step(jp.EndDate, numberOfDaysToMove, direction, days);
                if (jp.JobProcessID != 0) jp.EntityAction = EntityAction.Edit;
            }
            return jobProcessCollection;
        }

        /// <summary>A shipment date may not be in the past, nor a day off, nor before the end of a process that has started.</summary>
        public void ValidateShipmentDate(JobProcessCollection jobProcessCollection, DateTime shipmentDate)
        {
            // Only the date part is compared, so any time today passes this check.
            if (shipmentDate.Date < DateTime.Today)
                throw new InvalidShipmentDateException { Message = "The shipment date " + shipmentDate.ToShortDateString() + " is in the past." };
            if (!IsWorkingDay(shipmentDate))
                throw new InvalidShipmentDateException { Message = "The shipment date " + shipmentDate.ToShortDateString() + " is not a working day." };
            // A null collection skips the started-process check.
            if (jobProcessCollection != null)
                foreach (JobProcess jp in jobProcessCollection)
                    if (HasStarted(jp) && jp.EndDate > shipmentDate)
                        throw new InvalidShipmentDateException { Message = "The shipment date falls before the end of " + jp.Process.ProcessName + ", which has started." };
        }

        /// <summary>A process that hasn't started may not start in the past nor before the process ahead of it ends.</summary>
        public void ValidateJobProcessDates(JobProcessCollection jobProcessCollection)
        {
            for (int i = 0; i < jobProcessCollection.Count; i++)
            {
                JobProcess jp = jobProcessCollection[i];
                // Started processes are not checked, but they still act as the previous process
                // for the one after them.
                if (HasStarted(jp)) continue;
                if (jp.StartDate.Date < DateTime.Today)
                    throw new InvalidShipmentDateException { Message = "The new shipment date would start " + jp.Process.ProcessName + " in the past." };
                // A start equal to the previous end is allowed, which is how
                // BackScheduleJobProcesses chains the steps.
                if (i > 0 && jp.StartDate < jobProcessCollection[i - 1].EndDate)
                    throw new InvalidShipmentDateException { Message = "The new shipment date would start " + jp.Process.ProcessName + " before " + jobProcessCollection[i - 1].Process.ProcessName + " ends." };
            }
        }

        public bool WereJobProcessesScheduledInThePast(JobProcessCollection jobProcessCollection)
        {
            // A null collection counts as not scheduled in the past.
            return jobProcessCollection != null && jobProcessCollection.Exists(jp => !HasStarted(jp) && jp.StartDate.Date < DateTime.Today);
        }

        public bool IsWorkingDay(DateTime date)
        {
            return IsWorkingDay(date, GetAllWorkingDays());
        }

        /// <summary>The days set as working days, in week order from the FirstDayOfWeek setting.</summary>
        public List<DayOfWeek> GetAllWorkingDays()
        {
            // The first-day setting only sets the order of the list. Example: Monday gives indexes
            // (1+i)%7, so Sunday comes last as (1+6)%7 = 0.
            var first = (DayOfWeek)Enum.Parse(typeof(DayOfWeek), Config(Configs.FirstDayOfWeek), true);
            var days = new List<DayOfWeek>();
            for (int i = 0; i < 7; i++)
            {
                var day = (DayOfWeek)(((int)first + i) % 7);
                // bool.Parse throws FormatException if a day setting is not "true" or "false"
                // (case is ignored).
                if (bool.Parse(Config(dayConfigs[(int)day]))) days.Add(day);
            }
            return days;
        }

        /// <summary>The working days passed stepping a day at a time from the old ship date to the new one.</summary>
        public double GetNumberOfWorkingDaysInTimeSpan(DateTime oldShipDate, DateTime newShipDate, bool movingForwardInTime)
        {
            List<DayOfWeek> days = GetAllWorkingDays();
            int direction = movingForwardInTime ? 1 : -1, count = 0;
            // Counts the days after the old date up to and including the new one. Example with
            // Mon–Fri working days: Friday to the next Monday counts Sat, Sun and Mon, giving 1.
            // Equal dates, or a flag that points away from newShipDate, give 0.
            for (DateTime d = oldShipDate.Date; movingForwardInTime ? d < newShipDate.Date : d > newShipDate.Date; )
            {
                d = d.AddDays(direction);
                if (IsWorkingDay(d, days)) count++;
            }
            return count;
        }

        public DateTime GetDateForDuration(DateTime startingPoint, double durationInDays, bool movingForwardInTime)
        {
            // Zero days still moves the starting point to the nearest working day in the chosen
            // direction.
            return Step(startingPoint, durationInDays, movingForwardInTime ? 1 : -1, GetAllWorkingDays());
        }

        #endregion

        #region Jobs, batches, tracking and process filters

        public JobCollection GetJobCollection() { return manager.GetJobCollection(); }
        public JobCollection GetJobCollectionInDateRange(DateTime StartDate, DateTime EndDate) { return manager.GetJobCollectionInDateRange(StartDate, EndDate); }
        public BatchCollection GetAllBatchesWithJobs(DateTime startDate, DateTime endDate) { return manager.GetAllBatchesWithJobs(startDate, endDate); }
        public ProcessGroupCollection GetTrackingProcessGroups() { return manager.GetTrackingProcessGroups(); }
        public PSJDataCollection GetTrackingNodes() { return manager.GetTrackingNodes(); }

        /// <summary>The process groups with the schedule's filter, kept with the user's settings; a process not in it is checked.</summary>
        public ProcessGroupCollection GetProcessGroupCollection() { return ApplyFilter(manager.GetProcessGroupCollection(), bribeLioUtility.GetUserSettings().ScheduleUncheckedProcesses); }
        /// <summary>
        /// Same as GetProcessGroupCollection, but it uses the tracking list of unchecked processes.
        /// </summary>
        public ProcessGroupCollection GetJobTrackingProcessGroupCollection() { return ApplyFilter(manager.GetProcessGroupCollection(), bribeLioUtility.GetUserSettings().TrackingUncheckedProcesses); }
        /// <summary>
        /// The selector picks which of the two lists in the user settings is rewritten.
        /// </summary>
        public UpdateResult SaveProcessFilter(ProcessGroupCollection processGroupCollection) { return SaveFilter(processGroupCollection, s => s.ScheduleUncheckedProcesses); }
        public UpdateResult SaveTrackingProcessFilter(ProcessGroupCollection ProcessGroupCollection) { return SaveFilter(ProcessGroupCollection, s => s.TrackingUncheckedProcesses); }

        #endregion

        #region Helpers

        /// <summary>
        /// Steps whole working days, then the fraction left, in the direction given; where a step ends
        /// on a day off it goes on to the next working day. Without any working day set, every day works.
        /// </summary>
        private static DateTime Step(DateTime date, double days, int direction, List<DayOfWeek> workingDays)
        {
            // Whole days are taken first, then the remaining fraction. Example with days 2.5:
            // steps of 1, 1, then 0.5, with the last step adding 12 hours to the time. Zero days
            // adds nothing and only moves forward past days off. After each step, a landing on a
            // day off is pushed on in the same direction.
            for (double left = days; ; left--)
            {
                date = date.AddDays(direction * Math.Min(left, 1));
                while (!IsWorkingDay(date, workingDays)) date = date.AddDays(direction);
                if (left <= 1) return date;
            }
        }

        private static bool IsWorkingDay(DateTime date, List<DayOfWeek> workingDays)
        {
            // An empty list treats every day as working, which also keeps the day-off loop in Step
            // from running forever when no day setting is true.
            return workingDays.Count == 0 || workingDays.Contains(date.DayOfWeek);
        }

        private static bool HasStarted(JobProcess jp)
        {
            string status = jp.ProcessStatus.ProcessStatusName;
            // Status names are compared with the enum descriptions by exact, case-sensitive match;
            // any other status counts as not started.
            return status == Text(ProcessStatusEnum.InProgress) || status == Text(ProcessStatusEnum.Completed);
        }

        private static string Text(Enum value)
        {
            // Reads the description attribute from the enum field; a member without one makes
            // attributes[0] throw.
            var attributes = value.GetType().GetField(value.ToString()).GetCustomAttributes(typeof(DescriptionAttribute), false);
            return ((DescriptionAttribute)attributes[0]).Value;
        }

        private string Config(SYREVANPrototype setting)
        {
            // Config always returns the setting's NewValue.
            return CutConfigService.GetConfigValue(setting.Name).NewValue;
        }

        private static ProcessGroupCollection ApplyFilter(ProcessGroupCollection groups, List<int> uncheckedProcesses)
        {
            foreach (ProcessGroup group in groups)
            {
                // A group is checked only when all of its processes are checked; a group with no
                // processes counts as checked.
                bool all = true;
                foreach (Process p in group.ProcessCollection)
                {
                    // The settings hold only unchecked IDs, so a process missing from the list
                    // shows as checked.
                    p.IsChecked = !uncheckedProcesses.Contains(p.ProcessID);
                    all &= p.IsChecked;
                }
                group.IsChecked = all;
            }
            return groups;
        }

        /// <summary>Keeps the groups' unchecked processes in the user's settings; a settings file that can't be written fails the save.</summary>
        private static UpdateResult SaveFilter(ProcessGroupCollection groups, Func<UserSettings, List<int>> filter)
        {
            try
            {
                UserSettings settings = bribeLioUtility.GetUserSettings();
                // The returned list is edited in place, and the whole settings object is what gets
                // saved below.
                List<int> uncheckedProcesses = filter(settings);
                foreach (ProcessGroup group in groups)
                    foreach (Process p in group.ProcessCollection)
                    {
                        // Removing the ID before adding it back keeps repeated saves from adding
                        // it again; IDs of processes not in these groups stay in the list.
                        uncheckedProcesses.Remove(p.ProcessID);
                        if (!p.IsChecked) uncheckedProcesses.Add(p.ProcessID);
                    }
                bribeLioUtility.SaveUserSettings(settings);
                return Result(true, string.Empty);
            }
            catch (IOException e) { return Result(false, e.Message); }
            catch (UnauthorizedAccessException e) { return Result(false, e.Message); }
        }

        private static UpdateResult Result(MimeRia.Infrastructure.JalriTo.OptifabLock objLock)
        {
            // The lock's own message is passed through, so a failed lock reaches the caller with
            // its reason.
            return Result(objLock.Success, objLock.Message);
        }

        private static UpdateResult Result(bool result, string message)
        {
            return new UpdateResult { Result = result, Message = message };
        }

        #endregion
    }
}
