using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.WorkflowSetup
{
    /// <summary>
    /// Presenter class implementing job types page behavior
    /// </summary>
    public class JobTypesViewPresenter : bribeLioPresenterBase<IJobTypesView>
    {
        private IWorkflowService workflowService;
        private IiLevelMessageBoxService msgBoxService;
        /// <summary>
        /// Holds rows the user removed from the grid but that are not yet saved.
        /// SaveWorkflowCollection sends them along with the next save.
        /// </summary>
        WorkflowCollection deletedWorkflows = new WorkflowCollection();

        #region Properties

        /// <summary>
        /// Gets or sets the Workflow Service.
        /// </summary>
        /// <value>The Workflow Service.</value>
        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            set
            {
                this.workflowService = value;
            }
        }

        /// <summary>
        /// Property injection setting for the MessageBox Service
        /// </summary>
        [ServiceDependency]
        public IiLevelMessageBoxService bribeLioMessageBoxSevice
        {
            set
            {
                this.msgBoxService = value;
            }
        }

        public WorkflowCollection DeletedWorkflows
        {
            get
            {
                return this.deletedWorkflows;
            }
            set
            {
                this.deletedWorkflows = value;
            }
        }
        #endregion

         /// <summary>
        /// Handler for view ready event hooking event from view
        /// </summary>        
        public override void OnViewReady()
        {
            base.OnViewReady();
        }
        /// <summary>
        /// Getter property for getting WorkItem
        /// </summary>
        public WorkflowSetupWorkItem WorkflowWorkItem
        {
            get { return (WorkflowSetupWorkItem)base.WorkItem; }
        }

        #region Functions
        /// <summary>
        /// Command to close the view
        /// </summary>        
        public void OnCloseView()
        {
            this.CloseView();
        }
        #endregion
        /// <summary>
        /// Open the Workflow setup corresponding to the jobgoup/jobtype
        /// </summary>
        internal void ShowWorkflow(Workflow workflow)
        {
            // A WorkflowID of 0 means the pair has not been stored yet. It must be saved before
            // its workflow can be fetched by job group and job type and then opened.
            if(workflow.WorkflowID == 0)
            {
                SaveAndOpenWorkflow(workflow);
            }
            else
            {
            WorkflowWorkItem.OpenWorkflowSetup(this.workflowService.GetWorkflow
                (
                workflow.WorkflowJobGroup, workflow.WorkflowJobType
                )
            );
        }
        }

        private void SaveAndOpenWorkflow(Workflow workflow)
        {
            WorkflowCollection workflowCol = new WorkflowCollection();
            workflowCol.Add(workflow);
            // The workflow setup opens only if validation and saving both succeed. Otherwise
            // SaveWorkflowCollection has already shown the error message, and nothing opens.
            if(SaveWorkflowCollection(workflowCol))
            {
                WorkflowWorkItem.OpenWorkflowSetup(this.workflowService.GetWorkflow
                (
                workflow.WorkflowJobGroup, workflow.WorkflowJobType
                )
            );
            }
        }
        /// <summary>
        /// Determine whether the jobgroup/jobtype can be deleted
        /// </summary>        
        internal bool CanWorkflowBeDeleted(Workflow workflow)
        {
            UpdateResult result = this.workflowService.CanWorkflowBeDeleted(workflow);
            if (!result.Result)
            {
                // If the service gives a reason for the refusal, that text is shown. Otherwise a
                // generic in-use message is shown, naming the pair as "JobGroupName/JobTypeName",
                // for example "Assembly/Repair".
                if (result.Message != string.Empty)
                {
                    this.msgBoxService.ShowDialog(result.Message,
                        DisplayOption.OK, @"Job Types");
                }
                else
                {
                    string id = workflow.WorkflowJobGroup.JobGroupName + "/" +
                        workflow.WorkflowJobType.JobTypeName;
                    this.msgBoxService.ShowDialogForMessageId(@"WorkflowKeyInUse", 
                        id, DisplayOption.OK, @"Job Types");
                }
            }
            
            return result.Result;
        }
       
        /// <summary>
        /// attach logged deleted workflow for saving while saving workflow collection
        /// </summary>        
        internal bool SaveWorkflowCollection(WorkflowCollection workflowCollection)
        {
            bool result = true;
            //business validation
            UpdateResult valResult = this.workflowService.ValidateWorkflowCollection(workflowCollection);
            if (valResult.Result)
            {
                //Get records marked as deleted
                this.deletedWorkflows.ForEach(wf => workflowCollection.Add(wf));

                //mark new workflows records with corresponding action
                MarkNewWorkflows(workflowCollection);

                //save workflow collection
                UpdateResult updateResult = this.workflowService.SaveWorkflowCollection(workflowCollection);
                // The result of the save, not of validation, decides the return value once
                // validation has passed.
                result = updateResult.Result;

                //if success
                if (updateResult.Result)
                {
                    //release the lock
                    this.workflowService.ReleaseWorkflowCollectionLock();
                }
                else
                {
                    this.msgBoxService.ShowDialog(updateResult.Message, DisplayOption.OK, @"Job Types"); 
                }
            }
            else
            {
                this.msgBoxService.ShowDialog(valResult.Message, DisplayOption.OK, @"Job Types"); 
                // Validation failed, so nothing is saved and the lock stays held.
                result = false;
            }
            return result;            
        }

        /// <summary>
        /// mark the new workflows with corresponding state 
        /// </summary>        
        private void MarkNewWorkflows(WorkflowCollection workflowCollection)
        {
            foreach (Workflow workflow1 in workflowCollection)
            {
                // New rows are recognised only by a zero ID.
                if (workflow1.WorkflowID == 0)
                    workflow1.EntityAction = Infrastructure.Interface.BusinessEntities.EntityAction.Add;
            }
        }

        /// <summary>
        /// Determine whether the jobgroup/jobtype needs to be deleted
        /// </summary>
        internal bool ConfirmDeleteWorkflow(string displayString)
        {
           // Only OK confirms the deletion. Cancel, or closing the dialog, keeps the pair.
           return (DialogResult.OK ==
                    this.msgBoxService.ShowDialogForMessageId(@"ConfirmDeleteWorkflowEntity", displayString,
                        DisplayOption.OKCancel, @"Job Types"));
        }

        /// <summary>
        /// Get the JobGroups from Workflow
        /// </summary>        
        internal WorkflowJobGroupCollection GetJobGroups()
        {
            return this.workflowService.GetWorkflowJobGroups();
        }

        /// <summary>
        /// Get the JobTypes from Workflow
        /// </summary>
        internal WorkflowJobTypeCollection GetWorkflowJobTypes()
        {
            return this.workflowService.GetWorkflowJobTypes();
        }

        /// <summary>
        /// Get the Workflow records.
        /// </summary>
        internal WorkflowCollection GetWorkflowColletion()
        {
            return this.workflowService.GetWorkflowCollection();
        }
        
        /// <summary>
        /// Release the Workflow lock.
        /// </summary>
        internal void ReleaseWorkflowCollectionLock()
        {
            this.workflowService.ReleaseWorkflowCollectionLock();
        }

        /// <summary>
        /// Opens ManageLookUpTables view.
        /// </summary>
        internal void OpenManageJobTypes()
        {
            // No arguments are passed beyond this presenter, so the lookup tables view opens with
            // no initial selection.
            WorkflowWorkItem.OpenManageLookUpTables(this, null);
        }

        /// <summary>
        /// Restrict the user from deleting last workflow record from the grid
        /// </summary>
        internal bool DeletingLastWorkflow(WorkflowCollection workflowCollection)
        {
            bool result = false;
            // This is checked against the collection as it stands before the removal. A count of
            // exactly 1 means the delete would empty the grid, so a message is shown and true
            // tells the caller to block it. An empty collection returns false.
            if (workflowCollection.Count == 1)
            {
                //cannot delete last record                
                this.msgBoxService.ShowDialogForMessageId("CannotDeleteLastJobGroupJobTypePair", DisplayOption.OK);
                result = true;
            }
            return result;
        }
    }
}
