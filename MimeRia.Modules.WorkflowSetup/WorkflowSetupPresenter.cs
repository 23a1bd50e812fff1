using System.Collections.Generic;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.Constants;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.SharedServices.Services.Interface.Services;

namespace MimeRia.Modules.WorkflowSetup
{
    /// <summary>
    /// Presenter Class for the WOrkflow Setup Task.
    /// </summary>
    public class WorkflowSetupPresenter : bribeLioPresenterBase<IWorkflowSetup>
    {
        #region Members

        /// <summary>
        /// Workflow Service object
        /// </summary>
        private IWorkflowService workflowService;

        /// <summary>
        /// Instance of Message Box service to the
        /// user confirmation messages.
        /// </summary>
        private IiLevelMessageBoxService msgBoxService;

        /// <summary>
        /// Instance of Current Workflow selected
        /// by the user.
        /// </summary>
        private Workflow workflow;

        /// <summary>
        /// List of deleted Processes from the grid
        /// </summary>
        private WorkflowProcessCollection deletedProcesses = new WorkflowProcessCollection();

        /// <summary>
        /// specifies wheather current workflow's order has been changed or not.
        /// </summary>
        private bool orderChanged;

        #endregion Members

        #region Public Methods and Properties

        /// <summary>
        /// get and set Ordered Changed flag
        /// </summary>
        public bool OrderChanged
        {
            get { return orderChanged; }
            set { orderChanged = value; }
        }

        /// <summary>
        /// Get and Set the Current assigned Workflow
        /// </summary>
        public Workflow Workflow
        {
            get { return workflow; }
            set { workflow = value; }
        }
        /// <summary>
        /// Get a Reference of the Workflow Service
        /// </summary>
        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            set { workflowService = value; }
        }

        /// <summary>
        /// Get a reference of the bribeLioMessageBox Service.
        /// </summary>
        [ServiceDependency]
        public IiLevelMessageBoxService bribeLioMessageBoxSevice
        {
            set { msgBoxService = value; }
        }

        /// <summary>
        /// Get or set the Collection of Deleted Processes 
        /// from the UI.
        /// </summary>
        public WorkflowProcessCollection DeletedProcesses
        {
            get { return deletedProcesses; }
            set { deletedProcesses = value; }
        }

        /// <summary>
        /// Get the reference of the WorkFlow SetupWorkItem
        /// </summary>
        public WorkflowSetupWorkItem WorkflowWorkItem
        {
            get { return (WorkflowSetupWorkItem)WorkItem; }
        }
        #endregion Public Methods and Properties

        #region Event Handlers

        /// <summary>
        /// WorkflowSetupView's Ready Event handlers.
        /// Clears the OrderChanged flag if already set.
        /// Calls the Base Class implementation to Add View.
        /// </summary>
        public override void OnViewReady()
        {
            // Opening the view starts with no pending reorder, so the unsaved-changes prompt
            // reflects only edits made in this view.
            this.orderChanged = false;
            //Call base class implementation to Add view to the workspace.
            base.OnViewReady();
        }

        /// <summary>
        /// WorkflowSetupView's CloseView command Handler.
        /// Calls the Base class implementation to Close the view.
        /// </summary>
        public void OnCloseView()
        {
            //Call base class implementation to close the view.
            this.CloseView();
        }
        #endregion Event Handlers

        #region Public Methods

        /// <summary>
        /// Gets the Collection of Process Groups available in the system.
        /// </summary>
        /// <returns>ProcessGroup Collection</returns>
        public ProcessGroupCollection GetProcessGroups()
        {
            return this.workflowService.GetProcessGroupCollection();
        }


        /// <summary>
        /// Saves the changes to the workflow processes associated with the current workflow.
        /// </summary>
        /// <param name="processes">Work Flow Process Collection</param>
        /// <returns>Success or failure</returns>
        public bool SaveWorkflowProcesses(WorkflowProcessCollection processes)
        {
            bool result = true;

            //First Validate the processes collection
            UpdateResult res = this.workflowService.ValidateWorkflowProcessCollection
                (this.orderChanged ? processes : this.workflow.WorkflowProcessCollection);
            // Validation runs on the collection that will be saved: the grid items when the order
            // has changed, otherwise the workflow's current collection.
            if (res.Result == true)
            {
                //Take over the grid's order if it has changed.
                if (this.orderChanged)
                {
                    // update collction to send to Data Access.
                    processes = UpdateProcessIndiciesFromOrder(processes);
                    this.workflow.WorkflowProcessCollection = processes;
                }

                //Add Deleted Processes to current processes.
                deletedProcesses.ForEach(p =>
                {
                    this.workflow.WorkflowProcessCollection.Add(p);
                });
                //Reinitialize the deleted Processes list.
                this.deletedProcesses = new WorkflowProcessCollection();
                //Mark New Processes (No Primary Key)as New Processes
                MarkNewProcesses(this.workflow.WorkflowProcessCollection);

                // Save the collection.
                res = this.workflowService.SaveWorkflowProcessCollection(this.workflow);
                result = res.Result;
                // The lock is released only after a successful save; on failure it stays held so
                // the user can correct the steps and save again.
                if (result == true)
                {
                    this.workflowService.ReleaseWorkflowCollectionLock();
                }
                else
                {
                    this.msgBoxService.ShowDialog(res.Message,
                        DisplayOption.OkOnly, "Workflow Setup");
                }
            }
            else
            {
                this.msgBoxService.ShowDialog(res.Message,
                    DisplayOption.OkOnly, "Workflow Setup");
                result = false;
            }
            return result;
        }

        /// <summary>
        /// Builds a new collection from the grid's WorkflowProcess items in their
        /// current order and marks every item as Modified.
        /// </summary>
        /// <param name="processes">Collection grid items as a WorkflowProcessCollection</param>
        /// <returns>The updated collection</returns>
        private WorkflowProcessCollection UpdateProcessIndiciesFromOrder(WorkflowProcessCollection processes)
        {
            WorkflowProcessCollection wfProcColl = new WorkflowProcessCollection();
            // Gridcould have represent the processes in different order.
            foreach (WorkflowProcess wfprocess in processes)
            {
                wfprocess.EntityAction = EntityAction.Modified;
                wfProcColl.Add(wfprocess);
            }
            return wfProcColl;
        }

        /// <summary>
        /// Marks the entitites as New
        /// </summary>
        /// <param name="workflowProcessCollection"></param>
        private void MarkNewProcesses(WorkflowProcessCollection workflowProcessCollection)
        {
            foreach (WorkflowProcess wfProcess in workflowProcessCollection)
            {
                // An ID of 0 means the row has not been stored yet.
                if (wfProcess.WorkflowProcessID == 0)
                {
                    wfProcess.EntityAction = EntityAction.New;
                }
            }
        }

        /// <summary>
        /// Gets user confirmation to delete workflow processes from the UI.
        /// </summary>
        /// <param name="workflowProcessCollection">Collection of workflow processes to Delete.</param>
        /// <returns>Success or Failure</returns>
        public bool ConfirmDeleteProcesses(WorkflowProcessCollection workflowProcessCollection)
        {
            DialogResult result;
            // One item gets a named confirmation; none or several get the generic message. A step
            // with no Process falls back to a generic name.
            if (workflowProcessCollection.Count == 1)
            {
                string processName = workflowProcessCollection[0].Process == null ? "the selected Process" :
                    workflowProcessCollection[0].Process.ProcessName;
                result = this.msgBoxService.ShowDialogForMessageId("ConfirmDeleteWorkflowEntity", processName,
                    DisplayOption.OkCancel, "Workflow Setup");
            }
            else
            {
                result = this.msgBoxService.ShowDialogForMessageId("ConfirmDeleteProcesses");
            }
            // Anything other than OK, including a closed dialog, counts as a refusal.
            return (result == DialogResult.OK);
        }

        /// <summary>
        /// Confirm with User about Saving workflow changes.
        /// </summary>
        /// <returns>User selection</returns>
        internal DialogResult ConfirmSaveWorkflowChanges()
        {
            return this.msgBoxService.ShowDialogForMessageId("WorkflowProcessesNotSaved",
                this.workflow.WorkflowJobType.JobTypeName, DisplayOption.YesNoCancel, "Workflow Setup");
        }

        /// <summary>
        /// Whether current workflow has been modified or not.
        /// </summary>
        /// <returns>Status</returns>
        internal bool CurrentWorkflowModified()
        {
            bool result = false;
            int zero = 0;
            // The workflow counts as modified if any of these holds: a row was deleted, the order
            // changed, a row is marked Modified, or a row has no key yet. With no changes of any
            // kind the method returns false.
            if (deletedProcesses.Count > 0 ||
                this.orderChanged ||
                this.workflow.WorkflowProcessCollection.FindBy("EntityAction",EntityAction.Modified).Count > 0 ||
                 this.workflow.WorkflowProcessCollection.FindBy("WorkflowProcessID", zero).Count > 0
                )
            {
                result = true;
            }
            return result;
        }
        
        /// <summary>
        /// Releases lock on current workflow.
        /// </summary>
        internal void ReleaseWorkflowCollectionLock()
        {
            this.workflowService.ReleaseWorkflowCollectionLock();
        }
        #endregion Public Methods
    }
}
