/*
 * Lets a view maintain workflow job types through an injected workflow service and an injected
 * message box service. The view loads job types with GetWorkflowJobTypeCollection, checks one type
 * with validateJobtype before deleting it, and asks the user with ConfirmDeleteJobTypes. Deleted
 * items are held in a separate collection. SaveJobType validates the working collection, folds the
 * deleted items back in, marks unsaved items for creation, and saves. It releases the collection
 * lock only when the save succeeds.
 */
using Microsoft.Practices.CompositeUI.EventBroker;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using  MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Infrastructure.Interface.Services;


namespace MimeRia.Modules.WorkflowSetup
{
    public class ManageLookUpTablesPresenter : bribeLioPresenterBase<IManageLookUpTables>
    {
            internal IiLevelMessageBoxService msgBoxService;

            /// <summary>
            /// The working set of job types that SaveJobType validates and saves. It must be
            /// assigned before saving, because it is used directly without a null check.
            /// </summary>
            internal WorkflowJobTypeCollection jobtypescollection;

            /// <summary>
            /// Holds job types removed in the view, kept apart so that validation runs only on the
            /// remaining ones. It is emptied after each save attempt that passes validation.
            /// </summary>
            WorkflowJobTypeCollection deletedworkflowjobtype = new WorkflowJobTypeCollection();
            public override void OnViewReady()
            {
               
                base.OnViewReady();
            }


            public void OnCloseView()
            {
                base.CloseView();
            }

            IWorkflowService workflowservice;
            [ServiceDependency]
            public IWorkflowService WorkflowService
            {
                get { return this.workflowservice; }
                set { this.workflowservice = value; }
            }

            [ServiceDependency]
            public IiLevelMessageBoxService bribeLioMessageBoxSevice
            {
                get { return this.msgBoxService; }
                set { this.msgBoxService = value; }
            }

            public WorkflowJobTypeCollection DeletedWorkFlowJobType
            {

                get { return this.deletedworkflowjobtype; }
                set { this.deletedworkflowjobtype = value; }

            }

            public WorkflowSetupWorkItem WorkflowSetupWorkItem
            {
                // Looks up the child work item by the key "WorkflowSetupWorkItem" each time the
                // property is read.
                get { return this.bribeLioWorkItem.WorkItems.Get<WorkflowSetupWorkItem>("WorkflowSetupWorkItem"); }
            }

        internal WorkflowJobTypeCollection GetWorkflowJobTypeCollection()
        {
            return (this.workflowservice.GetWorkflowJobTypes());
        }

        internal bool validateJobtype(WorkflowJobType Jobtype,ref string msg)
        {
            bool result =false;
            // Wraps the single job type in a new collection because the service check takes a
            // collection. The service result is returned as is, and msg is left for the service to
            // fill.
            WorkflowJobTypeCollection jobtypes = new WorkflowJobTypeCollection();
            jobtypes.Add(Jobtype);
            result = this.workflowservice.IsJobTypeInUse(jobtypes,ref msg); 



            return result;
        }

        internal bool ConfirmDeleteJobTypes(WorkflowJobType Jobtype)
        {
            bool result = false;
            // The job type's string form is passed as the message argument, so the confirmation
            // names the item being deleted.
            string info = Jobtype.ToString();
          if( DialogResult.OK == this.msgBoxService.ShowDialogForMessageId("ConfirmDeleteWorkflowEntity", info, DisplayOption.OKCancel,
                      "Maintain Job Types"))
            {
                result = true;
            }
            return result;
        }

        internal bool SaveJobType()
        {
            bool result = true;
            UpdateResult Validationresult = this.workflowservice.ValidateJobTypeCollection(jobtypescollection);
            if (Validationresult.Result)
            {
              
                // Deleted items are added only after validation succeeds, so they take no part in
                // it. The save call then receives them together with the remaining job types.
                this.deletedworkflowjobtype.ForEach(p => jobtypescollection.Add(p));
              
                // The deleted list is reset before the save call. If the save fails, those items
                // are still held only in jobtypescollection.
                this.deletedworkflowjobtype = new WorkflowJobTypeCollection();
                // A job type with JobTypeId 0 has not been stored yet, so it is marked Create. One
                // with id 12 keeps its current EntityAction.
                MarkNewJobtypes(this.jobtypescollection);
                UpdateResult res = this.workflowservice.SaveJobTypeCollection(jobtypescollection);
                result = res.Result;
                if (result)
                {
                    // The lock is released only on success. On failure, the save result's message
                    // is shown and false is returned.
                    this.workflowservice.ReleaseJobTypeCollectionLock();
                }
                else
                {
                    this.msgBoxService.ShowDialog(res.Message, DisplayOption.OK, "Maintain Job Types");
                }
            }
           else{
                this.msgBoxService.ShowDialog(Validationresult.Message, DisplayOption.OK, "Maintain Job Types");
                result = false;
              }
            
            return result;
          
        }

        void MarkNewJobtypes(WorkflowJobTypeCollection workflowJobTypeCollection)
        {
            foreach (WorkflowJobType w in workflowJobTypeCollection)
            {
                if (w.JobTypeId == 0)
                {
                    w.EntityAction = EntityAction.Create;
                }
            }

        }




           
    }
}
