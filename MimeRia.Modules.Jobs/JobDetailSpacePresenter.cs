/*
 * Presents one job-tree entity (a PSJBase node) in a detail view and keeps the parent JobsWorkItem
 * in step with it. Assigning PSJEntity stores it on the work item and raises its saved event so
 * other views refresh. Save compares the stored OldStatus with the entity's current status, passes
 * the work item's SelectedPSJData to the job service only for certain status changes, and then
 * shows a lock message or records the new status and fires the saved and batch-close events. The
 * presenter also sets node icons for a collection and fetches the entity's lock message.
 */
using System;
using System.Collections.Generic;
using Microsoft.Practices.CompositeUI;
using Infragistics.Win.UltraWinEditors;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabControl;
using System.Collections;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.Jobs
{
    public class JobDetailSpacePresenter : bribeLioPresenterBase<IJobDetailSpace>
    {
        private IJobDataService jobService;
        private IWorkflowService workflowService;
        string _oldStatus = string.Empty;
        string oldName = string.Empty;

        public string OldStatus
        {
            get { return _oldStatus; }
            set { _oldStatus = value; }
        }

        public override void OnViewReady()
        {
            base.OnViewReady();            
        }

        public void OnCloseView()
        {
            base.CloseView();
        }

        private PSJBase psjEntity;
        private UltraTextEditor currentTextControl;

        public UltraTextEditor CurrentTextControl
        {
            get { return currentTextControl; }
            set { currentTextControl = value; }
        }

        [ServiceDependencyAttribute]
        public IJobDataService JobService
        {
            get { return jobService; }
            set { jobService = value; }
        }

        [ServiceDependencyAttribute]
        public IWorkflowService WorkflowService
        {
            get { return workflowService; }
            set { workflowService = value; }
        }

        public JobsWorkItem JobsWorkItem
        {
            get
            {
                // The child work item is looked up by its "JobsWorkItem" key on every access, not
                // cached.
                return (this.bribeLioWorkItem as WorkItem).WorkItems.Get<JobsWorkItem>("JobsWorkItem");

            }
        }

        public PSJBase PSJEntity
        {
            get { return psjEntity; }
            set
            {
                // A null assignment is ignored, so the previous entity and the work item's entity
                // stay as they were and no saved event fires.
                if (value != null)
                {
                    this.JobsWorkItem.PSJEntity = value;
                    psjEntity = value;
                    this.JobsWorkItem.RaiseEntitySavedEvent(this.JobsWorkItem.PSJEntity);
                }


            }
        }

        public bool Save()
        {
            UpdateResult result = null;
            string oldStatusval = OldStatus.ToString();
            string newStatusval = string.Empty;
            if (PSJEntity != null && Validate(PSJEntity.Description))
            {
                // Only nodes other than Job and Product have their "Status" property read by
                // reflection; Job and Product keep the old status, so no status change is ever
                // seen for them.
                newStatusval = (PSJEntity.NodeType.Equals(PSJNodeType.Job) == false) && (PSJEntity.NodeType.Equals(PSJNodeType.Product) == false) ? bribeLioReflectionHelper.GetPropertyValue(PSJEntity, "Status").ToString() : oldStatusval;
                PSJData tempInputData = null;
                // For example, OldStatus "Open" and a Project now "Closed" differ and the new
                // value is not Open, so the selected data goes to Save; a change back to Open, or
                // any Job, Product or other node type, passes null instead.
                if (oldStatusval != newStatusval && newStatusval != MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Open.ToString())
                {
                    if (PSJEntity.NodeType == PSJNodeType.Project || PSJEntity.NodeType == PSJNodeType.Schedule)
                    {
                        tempInputData = this.JobsWorkItem.SelectedPSJData;
                    }
                }
                // The string Validate overload sets this flag before this check is reached.
                if (this.JobsWorkItem.IsDataValid)
                {
                    result = jobService.Save(PSJEntity, tempInputData);
                    // A null result takes the success branch, the same as a result whose Result is
                    // true.
                    if (result != null && result.Result == false)
                    {
                        DisplayLockMessage(result.Message);
                    }
                    else
                    {
                        PSJBase tempPSJEntity = (PSJBase)PSJEntity;
                        // Recording the saved status here makes the next Save compare against it
                        // rather than the status the view started with.
                        OldStatus = newStatusval;
                        if (newStatusval == "Closed")
                        {
                            RaiseCloseJobInBatchEvent(tempPSJEntity.ChildID);
                        }
                        //It is used for refreshing Hierarchy so that all nodes are updated 
                        this.JobsWorkItem.RaiseEntitySavedEvent(tempPSJEntity);
                    }
                }
                // True is returned whenever the entity exists and validates, even if the save
                // reported a lock or was skipped because the data was invalid.
                return true;
            }
            return false;
        }

        public bool Validate(UltraTextEditor txtEditorName)
        {
            // On failure the dialog is shown, the text is reset to oldName and focus returns to
            // the editor.
            if (Validate(txtEditorName.Text) == false)
            {
                bribeLioWorkItem.MessageBoxService.ShowDialog("Project Name cannot be empty");
                txtEditorName.Text = oldName;
                txtEditorName.Focus();
                return false;
            }
            return true;
        }

        private bool Validate(string value)
        {
            this.JobsWorkItem.IsDataValid = true;
            return true;
        }        

        private void RaiseCloseJobInBatchEvent(int jobId)
        {
            // JobsInBatch is searched by the job id as a string, so the event fires only for jobs
            // listed in a batch.
            if (this.JobsWorkItem.JobsInBatch.Contains(jobId.ToString()))
            {
                bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/JobClosed", new EventBrokerArgs(jobId));
            }
        }

        #region Collection Properties
       
        public void SetImageForCollection(IList col)
        {
            if (col != null)
            {
                // Each item is cast to PSJBase, and the Product node type is cast to Product to
                // read IsBatched.
                foreach (PSJBase item in col)
                {
                    if (item.NodeType == PSJNodeType.Product && ((Product)item).IsBatched)
                    {
                        // Batched products use the "ProductBatched" resource image; every other
                        // node uses the resource named after its node type.
                        item.ImageIcon = (System.Drawing.Image)MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetImageFromResx("ProductBatched");
                    }
                    else
                    {
                        item.ImageIcon = (System.Drawing.Image)MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetImageFromResx(item.NodeType.ToString());
                    }
                }
            }
        }
        #endregion

        #region Validation

        public void DisplayLockMessage(String message)
        {
            bribeLioWorkItem.MessageBoxService.ShowDialog(message, MimeRia.Infrastructure.Interface.Constants.DisplayOption.Ok, "Job Manager");
        }        

        internal string GetLock()
        {
            if (PSJEntity != null)
            {
                // Only the message of the lock result is returned; with no entity the result is an
                // empty string.
                return JobService.GetLock(PSJEntity).Message;
            }
            return string.Empty;
        }
        #endregion
    }
}
