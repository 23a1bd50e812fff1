/*
 * Presents the process-group filter and the month navigation of the schedule. The
 * ProcessGroupCollection getter loads groups from the workflow service on first read and keeps
 * them sorted by ID, so WorkflowService must be injected before that read. Clicks on a process or
 * a group flip IsChecked on the business objects and recompute the parent group's state. When
 * UpdateTreeState is true, each state change is also copied by name into the work item's tree
 * collections. Job and batch loads record ActiveDate's month and year, which IsDateInRange later
 * compares against, and SaveProcessFilterOnClosing persists the final checked states.
 */
using System;
using System.Collections;
using MimeRia.Modules.JobScheduling;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.JobScheduling.Helper;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Infragistics.Win.UltraWinSchedule;
using System.Windows.Forms;


namespace MimeRia.Schedule
{
    public class ScheduleNavigationViewPresenter :
           
         bribeLioPresenterBase< IScheduleNavigationView >


    {
        private IWorkflowService workflowService;
        private ProcessGroupCollection processGroupCollection;
        private RenvoRaConfigService cutConfigService;
        private BatchCollection batchCollection;
        /// <summary>
        /// Month of ActiveDate at the last job or batch load; zero means nothing has been loaded
        /// yet, and IsDateInRange then answers false.
        /// </summary>
        private int currentmonthnumber;
        private int currentyearnumber;
        private DateTime activeDate;
        private IiLevelMessageBoxService messageBoxService;
        /// <summary>
        /// When false, check changes touch only the Process and ProcessGroup objects and leave the
        /// work item's tree collections unchanged.
        /// </summary>
        private bool updateTreeState;
       


        public ProcessGroupCollection ProcessGroupCollection
        {
            get
            {
                
                // The lazy load goes through GetProcessGroupCollection, which also stores its
                // result in the field, so later reads reuse the same sorted objects whose
                // IsChecked values are toggled.
                if (processGroupCollection == null)
                {
                    processGroupCollection = GetProcessGroupCollection();
                }
                return processGroupCollection;
            }
            set
            {
                processGroupCollection = value;
            } 
        }

        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            get { return workflowService; }
            set { workflowService = value; }
        }

        [ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            get { return cutConfigService; }
            set { cutConfigService = value; }
        }

        [ServiceDependency]
        public IiLevelMessageBoxService MessageBoxService
        {
            get { return messageBoxService; }
            set { messageBoxService = value; }
        }

        public BatchCollection BatchCollection
        {
            get { return batchCollection; }
            set { batchCollection = value; }
        }

        public int CurrentMonthNumber
        {
            get { return currentmonthnumber; }
            set { currentmonthnumber = value; }
        }

        public DateTime ActiveDate
        {
            get { return activeDate; }
            set { activeDate = value; }
        }

        public bool UpdateTreeState
        {
            get { return updateTreeState; }
            set { updateTreeState = value; }
        }
       
       public override void  OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            CloseView();
        }

        public JobSchedulingWorkItem JobSchedulingWorkItem
        {
            // The work item is looked up by key on every read rather than cached.
            get { return bribeLioWorkItem.WorkItems.Get<JobSchedulingWorkItem>("JobSchedulingWorkItem"); }
        }


        #region CodeFromScheduleNavigationViewForm

        public ProcessGroupCollection GetProcessGroupCollection()
        {
            // The sort copies the IDs, sorts them, then for each ID scans the whole service
            // collection and appends the matching groups; for example, IDs 7, 2, 5 come out in the
            // order 2, 5, 7.
            ProcessGroupCollection processGroupCollection = this.workflowService.GetProcessGroupCollection();
            ProcessGroupCollection sortedProcessGroupCollection = new ProcessGroupCollection();
            ArrayList sortedList = new ArrayList();
            foreach (ProcessGroup pg in processGroupCollection)
                sortedList.Add(pg.ProcessGroupID);
            sortedList.Sort();

            foreach(int i in sortedList)
                foreach (ProcessGroup pg in processGroupCollection)
                {
                    if (pg.ProcessGroupID == i)
                        sortedProcessGroupCollection.Add(pg);
                }
            processGroupCollection = sortedProcessGroupCollection;
            // Replaces any cached collection, so check states set on the previous objects are not
            // carried over.
            this.processGroupCollection = processGroupCollection;
            return processGroupCollection;

        }

        public JobCollection GetJobCollection(DateTime StartDate, DateTime EndDate)
        {
            // Month and year come from ActiveDate, not from StartDate, so the caller must set
            // ActiveDate before loading for IsDateInRange to agree with the loaded range.
            currentmonthnumber = this.ActiveDate.Month;
            currentyearnumber = this.ActiveDate.Year;
            return workflowService.GetJobCollectionInDateRange(StartDate, EndDate);
        }

        public BatchCollection GetBatchCollection(DateTime startDate, DateTime endDate)
        {
            currentmonthnumber = this.ActiveDate.Month;
            currentyearnumber = this.ActiveDate.Year;
            return WorkflowService.GetAllBatchesWithJobs(startDate, endDate);
        }

        /// <summary>
        /// True only when something has been loaded and the date falls in the same month number
        /// and year.
        /// </summary>
        public bool IsDateInRange(DateTime activeDate)
        {
            if (currentmonthnumber != 0)
            {
                // Compares month and year only, so for example 3 March and 28 March of the same
                // year both match a load made for any March date of that year.
                if (currentmonthnumber == activeDate.Month && currentyearnumber == activeDate.Year)
                    return true;
                else
                    return false;
            }
            return false;
        }

        public int FindDayNumber(Month selectedMonth, int ActiveDayNumber)
        {
            // Clamps a day number to the selected month, e.g. day 31 in a 30-day month gives 30
            // and day 15 stays 15.
            if (selectedMonth.DaysInMonth < ActiveDayNumber)
                return selectedMonth.DaysInMonth;
            else
                return ActiveDayNumber;
        } 

        public void ClickOnProcess(string processNumber)
        {
            // A string that is not a number makes Convert.ToInt32 throw; a null string gives 0.
            int proNumb = Convert.ToInt32(processNumber);
            Process process = getProcessByID(proNumb);
            // An ID that matches no process is ignored without any change.
            if (process == null)
                return;
            else
            {
                // The process is toggled and pushed to the tree first, because the group state
                // that follows is derived from its children's current IsChecked values.
                process.IsChecked = !process.IsChecked;
                updateProcessTreeCollection(process.ProcessName, getCheckState(process.IsChecked));
                updateProcessGroupCheckedStatus(process);
            }
        }
         

        public void ClickOnProcessGroup(string processGroupID)
        {
            string[] separatingChars = { ":" };
            // The key is split on ':' and the part before the first colon is the group ID, e.g.
            // "12:Name" gives 12; a key with no colon is converted whole.
            string[] id = processGroupID.Split(separatingChars, System.StringSplitOptions.None);
            int processgroupID = Convert.ToInt32(id[0]);
            ProcessGroup processGroup = getProcessGroupByID(processgroupID);
            if (processGroup == null)
            {
                return;
            }
            // Every child is set to the group's new value, so the group needs no recomputation
            // afterwards.
            bool checkNode = !processGroup.IsChecked;
            processGroup.IsChecked = checkNode;
            updateProcessGroupTreeCollection(processGroup.ProcessGroupName, getCheckState(checkNode));
            foreach (Process process in processGroup.ProcessCollection)
            {
                process.IsChecked = checkNode;
                updateProcessTreeCollection(process.ProcessName, getCheckState(checkNode));
            } 
           
            
        }

        public void SaveProcessFilterOnClosing()
        {
            // Reading the property loads the groups if they have not been loaded yet, so this also
            // works when the filter was never opened; a failed result shows a message box and
            // nothing else.
            UpdateResult result = this.workflowService.SaveProcessFilter(this.ProcessGroupCollection);
            if (!result.Result)
            {
                this.messageBoxService.ShowDialogForMessageId("UnableToSaveProcessFilter");
            }

        }

        internal int ProcessChecked()
        {
            // Counts checked processes across all groups; the group flags themselves are not
            // counted.
            int i = 0;
            foreach (ProcessGroup group in ProcessGroupCollection)
            {
                foreach(Process process in group.ProcessCollection)
                    if(process.IsChecked)
                        i++;
            }
            return i;
        }        
        
        #region Protected Methods

        protected ProcessGroup getProcessGroupByID(int processGroupID)
        {
            foreach (ProcessGroup group in ProcessGroupCollection)
            {
                if (group.ProcessGroupID == processGroupID)
                    return group;
            }
            return null;
        }

        protected Process getProcessByID(int processID)
        {
            foreach (ProcessGroup group in ProcessGroupCollection)
            {
                foreach (Process process in group.ProcessCollection)
                {
                    if (process.ProcessID == processID)
                        return process;
                }
            }
            return null;
        }

        protected void updateProcessGroupCheckedStatus(Process process)
        {
            // In ClickOnProcess the process was found in this same collection, so a containing
            // group is found here.
            ProcessGroup processGroup = getProcessGroupByProcess(process);
            // All children checked gives Checked and none gives Unchecked; a mix keeps IsChecked
            // false but shows Indeterminate in the tree. A group without processes passes the
            // first test and becomes Checked.
            if (allProcessesAreChecked(processGroup))
            {
                processGroup.IsChecked = true;
                updateProcessGroupTreeCollection(processGroup.ProcessGroupName, getCheckState(processGroup.IsChecked));
            }
            else if (allProcessesAreNotChecked(processGroup))
            {
                processGroup.IsChecked = false;
                updateProcessGroupTreeCollection(processGroup.ProcessGroupName, getCheckState(processGroup.IsChecked));
            }
            else
            {
                processGroup.IsChecked = false;
                updateProcessGroupTreeCollection(processGroup.ProcessGroupName, CheckState.Indeterminate);
            }
        }

        protected bool allProcessesAreNotChecked(ProcessGroup processGroup)
        {
            foreach (Process process in processGroup.ProcessCollection)
            {
                if (process.IsChecked)
                    return false;
            }
            return true;
        }

        protected bool allProcessesAreChecked(ProcessGroup processGroup)
        {
            foreach (Process process in processGroup.ProcessCollection)
            {
                if (!process.IsChecked)
                    return false;
            }
            return true;
        }

        protected ProcessGroup getProcessGroupByProcess(Process process)
        {
            foreach (ProcessGroup processgroup in ProcessGroupCollection)
            {
                // Uses the collection's own Contains test; the first group containing the process
                // wins.
                if (processgroup.ProcessCollection.Contains(process))
                    return processgroup;
            }
            return null;
        }

        private void updateProcessTreeCollection(string Name, CheckState state)
        {
            if (UpdateTreeState)
            {
                // Tree nodes are matched by display name, and only the first node with that name
                // is updated.
                foreach (JobSchedulingHelper.ProcessBase process in JobSchedulingWorkItem.TreeProcessCollection)
                {
                    if (process.Name == Name)
                    {
                        process.State = state;
                        break;
                    }
                       
                }
            }
        }


        private void updateProcessGroupTreeCollection(string Name, CheckState state)
        {
            if (UpdateTreeState)
            {
                // As with processes, only the first group node whose name matches is updated, and
                // an unmatched name changes nothing.
                foreach (JobSchedulingHelper.ProcessBase processgroup in JobSchedulingWorkItem.TreeProcessGroupCollection)
                {
                    if (processgroup.Name == Name)
                    {
                        processgroup.State = state;
                        break;
                    }
                }
            }
        }

       

        private CheckState getCheckState(bool checkStatus)
        {
            if (checkStatus)
                return CheckState.Checked;
            else
                return CheckState.Unchecked;
        }    
       
        #endregion


        #endregion



    }
}
