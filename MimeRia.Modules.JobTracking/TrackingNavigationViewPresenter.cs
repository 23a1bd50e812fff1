/*
 * Presenter that keeps the process filter as a collection of process groups, each holding
 * processes with checked flags. It loads that collection from the workflow service on first use
 * and sorts the groups by ID. Clicks on a process or group toggle these flags and keep each group
 * consistent with its children. When UpdateTreeState is true, the new CheckState is also copied,
 * by name, onto the work item's tree node collections. The collection is published through event
 * broker topics on refresh and saved through the workflow service when closing, with a message
 * shown if saving fails.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Modules.JobTracking.Helper;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;

namespace MimeRia.Modules.JobTracking
{
    public class TrackingNavigationViewPresenter : bribeLioPresenterBase<ITrackingNavigationView>
    {
        #region local data
        private IWorkflowService workflowService;
        private IJobDataService jobDataService;
        /// <summary>
        /// Stays null until ProcessGroupCollection is first read; assigning null through the
        /// property forces a reload on the next read.
        /// </summary>
        private ProcessGroupCollection processGroupCollection = null;
        private RenvoRaConfigService cutConfigservice;
        private IiLevelMessageBoxService messageBoxService;

        /// <summary>
        /// While false, clicks change only the model flags, and the work item's tree node
        /// collections keep their old CheckState values.
        /// </summary>
        private bool updateTreeState = false;
        #endregion

        #region event declaration
        /// <summary>
        /// Raised by a full refresh; subscribers in the same work item receive the current
        /// collection.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/ProcessTreeRefeshed", PublicationScope.WorkItem)]
        public event EventHandler<EventArgs<ProcessGroupCollection>> ProcessTreeRefreshed;

        /// <summary>
        /// Raised instead of ProcessTreeRefreshed when RefreshProcessTree is called with filterOnly
        /// set.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/ProcessTreeFilterChanged", PublicationScope.WorkItem)]
        public event EventHandler<EventArgs<ProcessGroupCollection>> ProcessTreeFilterChanged;
        #endregion

        #region bribeLioPresenterBase Overrides and Custom Methods
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            base.CloseView();
        }
        #endregion

        #region Service Dependency
        // Services used by the Controller  
        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            get { return this.workflowService; }
            set { this.workflowService = value; }
        }

        [ServiceDependency]
        public IJobDataService JobDataService
        {
            get { return jobDataService; }
            set { jobDataService = value; }
        }

        [ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            get { return cutConfigservice; }
            set { cutConfigservice = value; }
        }

        [ServiceDependency]
        public IiLevelMessageBoxService MessageBoxService
        {
            get { return messageBoxService; }
            set { messageBoxService = value; }
        }
        #endregion

        #region local proeprty accessor
        public JobTrackingWorkItem JobTrackingWorkItem
        {
            get
            {
                // Looks up the child work item registered under the id "JobTrackingWorkItem"; both
                // tree node collections updated below come from it.
                return this.bribeLioWorkItem.WorkItems.Get<JobTrackingWorkItem>("JobTrackingWorkItem");
            }
        }

        public ProcessGroupCollection ProcessGroupCollection
        {
            get
            {
                // Lazy load; GetProcessGroupCollection also assigns the result through this
                // property's setter, so the cache is filled either way.
                if (processGroupCollection == null)
                {
                    processGroupCollection = GetProcessGroupCollection();
                }
                return processGroupCollection;
            }

            set { processGroupCollection = value; }
        }

        public bool UpdateTreeState
        {
            get { return updateTreeState; }
            set { updateTreeState = value; }
        }
        #endregion

        #region public Methods
        public PSJDataCollection GetSiteJobTreeCollection()
        {
            return this.workflowService.GetTrackingNodes();
        }

        /// <summary>
        /// Returns the first node whose Name equals text, using ordinal, case-sensitive string
        /// comparison, or null when nothing matches or the list is empty.
        /// </summary>
        public ProcessBase FindProcess(string text, List<ProcessBase> TreeCollection)
        {
            foreach (ProcessBase node in TreeCollection)
            {
                if (node.Name == text) return node;
            }

            return null;
        }

        public void ClickOnProcess(string processNumber)
        {
            // Convert.ToInt32 throws FormatException for non-numeric text and returns 0 for null.
            int processID = Convert.ToInt32(processNumber);
            Process process = getProcessByID(processID);

            // An ID not found in any group leaves every flag and node unchanged.
            if (process == null) return;

            process.IsChecked = !(process.IsChecked);
            // The order matters: toggle the flag, mirror it onto the tree node, then recompute the
            // parent group's state from all of its children.
            updateProcessTreeCollection(process.ProcessName, getCheckState(process.IsChecked));
            updateProcessGroupCheckedStatus(process);
        }

        public void ClickOnProcessGroup(string processGroupID)
        {
            // Only the text before the first colon is parsed as the ID, so "12:Printing" gives 12;
            // text without a colon is parsed whole.
            int id = Convert.ToInt32(processGroupID.Split(':')[0]); ;
            ProcessGroup processGroup = getProcessGroupByID(id);

            if (processGroup == null) return;

            processGroup.IsChecked = !(processGroup.IsChecked);
            updateProcessGroupTreeCollection(processGroup.ProcessGroupName, getCheckState(processGroup.IsChecked));
            // Every child takes the group's new flag, so after a group click the group is fully
            // checked or fully unchecked and never indeterminate.
            foreach (Process process in processGroup.ProcessCollection)
            {
                process.IsChecked = processGroup.IsChecked;
                updateProcessTreeCollection(process.ProcessName, getCheckState(process.IsChecked));
            }
        }

        public void SaveProcessFilterOnClosing()
        {
            // Saves the whole collection, loading it from the service first if it was never read.
            UpdateResult updateResult = this.workflowService.SaveTrackingProcessFilter(ProcessGroupCollection);
            if (!updateResult.Result)
            {
                this.messageBoxService.ShowDialogForMessageId("UnableToSaveProcessFilter");
            }
        }
        #endregion

        #region internal methods
        /// <summary>
        /// Counts checked processes across all groups; the groups' own flags are not counted.
        /// </summary>
        internal int ProcessChecked()
        {
            int processChecked = 0;
            foreach (ProcessGroup processGroup in ProcessGroupCollection)
            {
                foreach (Process process in processGroup.ProcessCollection)
                {
                    if (process.IsChecked) processChecked++;
                }
            }
            return processChecked;
        }

        internal void RefreshProcessTree(bool filterOnly)
        {
            if (filterOnly) fireTreeFilterChangedEvent();
            else fireTreeRefeshedEvent();
        }
        #endregion

        #region protected Methods
        /// <summary>
        /// Reloads from the workflow service and orders the groups by ascending ProcessGroupID,
        /// replacing any cached collection.
        /// </summary>
        protected ProcessGroupCollection GetProcessGroupCollection()
        {
            ProcessGroupCollection processGroupCollectionTmp = workflowService.GetJobTrackingProcessGroupCollection();
            ProcessGroupCollection collectionTmp = new ProcessGroupCollection();
            ArrayList arrayListTmp = new System.Collections.ArrayList();

            foreach (ProcessGroup processGroup in processGroupCollectionTmp)
            {
                arrayListTmp.Add(processGroup.ProcessGroupID);
            }
            // Sorts the boxed integer IDs; for example, groups with IDs 3, 1, 2 are ordered 1, 2,
            // 3.
            arrayListTmp.Sort();

            // Each sorted ID is matched back to its group by scanning the whole source collection
            // again.
            foreach (int index in arrayListTmp)
            {
                foreach (ProcessGroup processGroup in processGroupCollectionTmp)
                {
                    if (processGroup.ProcessGroupID == index)
                    {
                        collectionTmp.Add(processGroup);
                    }
                }
            }

            // Stored through the setter so later reads and lookups use the sorted copy.
            ProcessGroupCollection = collectionTmp;
            return ProcessGroupCollection;
        }

        /// <summary>
        /// Linear search; null when no group has that ID.
        /// </summary>
        protected ProcessGroup getProcessGroupByID(int processGroupID)
        {
            foreach (ProcessGroup processGroup in ProcessGroupCollection)
            {
                if (processGroup.ProcessGroupID == processGroupID) return processGroup;
            }
            return null;
        }

        protected Process getProcessByID(int processID)
        {
            foreach (ProcessGroup processGroup in ProcessGroupCollection)
            {
                foreach (Process process in processGroup.ProcessCollection)
                {
                    if (process.ProcessID == processID) return process;
                }
            }
            return null;
        }

        /// <summary>
        /// The process must belong to a group in ProcessGroupCollection, which holds when it comes
        /// from ClickOnProcess, since that method found it there. If all children are checked, the
        /// group becomes Checked; if none are, it becomes Unchecked. In a mix, the flag becomes
        /// false but the tree node shows Indeterminate. For example, with 2 of 3 processes checked,
        /// IsChecked is false and the node is Indeterminate.
        /// </summary>
        protected void updateProcessGroupCheckedStatus(Process process)
        {
            ProcessGroup processGroup = getProcessGroupByProcess(process);

            if (this.allProcessesAreChecked(processGroup))
            {
                processGroup.IsChecked = true;
                updateProcessGroupTreeCollection(processGroup.ProcessGroupName, getCheckState(processGroup.IsChecked));
            }
            else if (this.allProcessesAreNotChecked(processGroup))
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

        /// <summary>
        /// An empty group returns true here and in allProcessesAreChecked;
        /// updateProcessGroupCheckedStatus tests the checked case first, so an empty group becomes
        /// Checked.
        /// </summary>
        protected bool allProcessesAreNotChecked(ProcessGroup processGroup)
        {
            foreach (Process process in processGroup.ProcessCollection)
            {
                if (process.IsChecked) return false;
            }
            return true;
        }

        protected bool allProcessesAreChecked(ProcessGroup processGroup)
        {
            foreach (Process process in processGroup.ProcessCollection)
            {
                if (!process.IsChecked) return false;
            }
            return true;
        }

        /// <summary>
        /// Returns the first group whose process collection contains the given process, or null.
        /// </summary>
        protected ProcessGroup getProcessGroupByProcess(Process process)
        {
            foreach (ProcessGroup processGroup in ProcessGroupCollection)
            {
                if (processGroup.ProcessCollection.Contains(process)) return processGroup;
            }
            return null;
        }
        #endregion

        #region private methods
        private void updateProcessTreeCollection(string Name, CheckState state)
        {
            // Nodes are matched by display name rather than ID, so the first node with an equal
            // Name receives the state.
            if (UpdateTreeState == true)
            {
                foreach (ProcessBase process in JobTrackingWorkItem.ProcessTreeCollection)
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
            if (UpdateTreeState == true)
            {
                // Same name-matching rule as for processes, applied to the group node collection.
                foreach (ProcessBase processGroup in JobTrackingWorkItem.ProcessGroupTreeCollection)
                {
                    if (processGroup.Name == Name)
                    {
                        processGroup.State = state;
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Yields only Checked or Unchecked; Indeterminate is set explicitly in
        /// updateProcessGroupCheckedStatus.
        /// </summary>
        private CheckState getCheckState(bool checkStatus)
        {
            if (checkStatus)
                return CheckState.Checked;
            else
                return CheckState.Unchecked;
        }

        private void fireTreeRefeshedEvent()
        {
            // Wraps the current collection, loading it first if needed; the event is raised with a
            // null sender.
            EventArgs<ProcessGroupCollection> args = new EventArgs<ProcessGroupCollection>(ProcessGroupCollection);
            ProcessTreeRefreshed(null, args);
        }

        private void fireTreeFilterChangedEvent()
        {
            // Same payload as a full refresh, published on the filter-changed topic.
            EventArgs<ProcessGroupCollection> args = new EventArgs<ProcessGroupCollection>(ProcessGroupCollection);
            ProcessTreeFilterChanged(null, args);
        }
        #endregion
    }
}
