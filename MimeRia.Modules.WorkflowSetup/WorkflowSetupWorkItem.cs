using System;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Collections;
using Microsoft.Practices.CompositeUI.Commands;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
namespace MimeRia.Modules.WorkflowSetup
{
    /// <summary>
    /// Workitem for the WorkflowSetupModule
    /// </summary>
    public class WorkflowSetupWorkItem : bribeLioWorkItem
    {
        # region Member Variables

        /// <summary>
        /// Currently selected Worklfow
        /// </summary>
        private Workflow currentWorkflow;

        /// <summary>
        /// Indicates if the grid is to be read only
        /// </summary>
        private bool readOnly;

        /// <summary>
        /// Reference to the Workfow Service
        /// </summary>
        private IWorkflowService workflowService;
        # endregion

        #region Public Properties

        /// <summary>
        /// Gets a reference to the Workflow Service
        /// </summary>
        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            set { this.workflowService = value; }
        }

        /// <summary>
        /// Get or Set the currently selected Workflow
        /// </summary>
        public Workflow CurrentWorkflow
        {
            get { return this.currentWorkflow; }
            set { this.currentWorkflow = value; }
        }

        /// <summary>
        /// Get or Set wheteher the grid should be editable or not
        /// </summary>
        public bool ReadOnly
        {
            get { return this.readOnly; }
            set { this.readOnly = value; }
        }
        #endregion Public Properties

        #region Event Handling Methods

        /// <summary>
        /// Handles the Command registered to open the Open Workflow Dialog.
        /// </summary>
        /// <param name="sender">Object registering the command</param>
        /// <param name="e">EventArgs</param>
        [CommandHandler("OpenWorkflowDialogCommand")]
        public void OpenWorkflowPopup(object sender, EventArgs e)
        {
            OpenWorkflowDialog dlg = SmartParts.Get<OpenWorkflowDialog>("OpenWorkflowDialog");
            DialogResult result = dlg.ShowDialog();
            if (result == DialogResult.OK)
            {
                this.OpenWorkflowSetup(this.currentWorkflow);
            }
        }

        /// <summary>
        /// Handles the Command registered to open the Job Type Setup Dialog.
        /// </summary>
        /// <param name="sender">Object registering the command</param>
        /// <param name="e">EventArgs</param>
        [CommandHandler("OpenJobTypesCommand")]
        public void OpenJobTypes(object sender, EventArgs e)
        {
            try
            {
                //lock workflow collection
                UpdateResult result = this.workflowService.GetWorkflowCollectionLock();

                DialogResult dlgResult = DialogResult.OK;
                // When the lock is refused, the user is asked whether to continue read-only; only
                // OK opens the dialog.
                if (!result.Result)
                {
                    dlgResult = base.MessageBoxService.ShowDialogForMessageId("WorkflowEntityLocked", "Job Types are");
                }

                if (dlgResult == DialogResult.OK)
                {
                    // Read-only exactly when the lock was not obtained.
                    readOnly = !result.Result;
                    JobTypesView dlg = SmartParts.Get<JobTypesView>("JobTypesView");
                    //Set ReadOnly Status.
                    dlg.SetReadOnlyStatusForWorkflowCollection(readOnly);
                    dlg.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                // A failure releases the lock even when this call never obtained it.
                this.workflowService.ReleaseWorkflowCollectionLock();
                this.ExceptionService.HandleException(ex);
            }
        }

        /// <summary>
        /// Handles the Command registered to open the ManageLookUp Tables Dialog.
        /// </summary>
        /// <param name="sender">Object registering the command</param>
        /// <param name="e">EventArgs</param>
        [CommandHandler("ManageLookUpTablesCommand")]
        public void OpenManageLookUpTables(object sender, EventArgs e)
        {
            try
            {
                UpdateResult result = this.workflowService.GetJobTypeLock();
                DialogResult dlgResult = DialogResult.OK;
                if (!result.Result)
                {
                    // This lock guards job types, although the dialog opened here is the
                    // lookup-table maintenance.
                    dlgResult = base.MessageBoxService.ShowDialogForMessageId("JobTypeViewReadonly",
                                        DisplayOption.OkCancel, "Maintain Job Types");
                }

                if (dlgResult == DialogResult.OK)
                {
                    readOnly = !result.Result;
                    ManageLookUpTables dlg = SmartParts.Get<ManageLookUpTables >("ManageLookUpTables");
                    dlg.ShowJobtypes();
                    dlg.SetReadOnlyStatusforJobTypes(this.readOnly);
                    dlg.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                // Releases the job-type lock, while OpenJobTypes releases the workflow collection
                // lock.
                this.workflowService.ReleaseJobTypeCollectionLock();
                base.ExceptionService.HandleException(ex);
            }
        }

        #endregion

        #region Public Methods
        /// <summary>
        /// Opens the Workflow Setup View passing the selected workflow.
        /// </summary>
        /// <param name="workflow">Currently selected Workflow</param>
        public void OpenWorkflowSetup(Workflow workflow)
        {
            try
            {
                UpdateResult result = this.workflowService.GetWorkflowCollectionLock();
                DialogResult dlgResult = DialogResult.OK;
                if (!result.Result)
                {
                    dlgResult = base.MessageBoxService.ShowDialogForMessageId(
                        "WorkflowEntityLocked", "Workflow is");
                }
                if (dlgResult == DialogResult.OK)
                {
                    // The chosen workflow is stored only once the user goes ahead, so cancelling
                    // at the lock prompt keeps the previous selection.
                    this.currentWorkflow = workflow;
                    readOnly = !result.Result;
                    WorkflowSetup dlg = SmartParts.Get<WorkflowSetup>("WorkflowSetup");
                    dlg.LoadWorkflow(workflow);
                    dlg.SetReadOnlyStatus(readOnly);
                    DialogResult res = dlg.ShowDialog();
                    // User wants to select another workflow.User has already selected new workflow.
                    if (res == DialogResult.Retry)
                    {
                        // This recursion goes on for as long as the user keeps choosing Retry.
                        this.OpenWorkflowPopup(null, null);
                    }
                }
            }
            catch (Exception ex)
            {
                // This runs even when the lock was not obtained, and also when the failure came
                // from a nested reopen.
                workflowService.ReleaseWorkflowCollectionLock();
                this.ExceptionService.HandleException(ex);
            }
        }
        # endregion
    }
}
