/*
 * Supplies the Open Workflow dialog with data from the workflow service and stores the chosen
 * workflow on the owning work item. The composite UI builder sets both service dependencies
 * through write-only properties. GetJobGroupCollection and GetJobTypes forward directly to the
 * service. SetWorkflow asks the service for the workflow that matches a group and type and writes
 * it to the work item.
 */
using Microsoft.Practices.CompositeUI;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.WorkflowSetup
{
    public class OpenWorkflowDialogPresenter : bribeLioPresenterBase<IOpenWorkflowDialog>
    {
        #region Dependency Injections
        IWorkflowService workflowService;
        IiLevelMessageBoxService msgBoxService;
        #endregion // Dependency Injections

        #region Properties
        #region Public
        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            set { workflowService = value; }
        }

        [ServiceDependency]
        public IiLevelMessageBoxService MessageBoxService
        {
            set { msgBoxService = value; }
        }
        #endregion // Public
        #endregion // Properties

        #region Ancestry
        /// <summary>
        /// Casts the base WorkItem, so this presenter must live under a WorkflowSetupWorkItem or
        /// the cast throws InvalidCastException.
        /// </summary>
        public WorkflowSetupWorkItem WorkflowWorkItem
        {
            get { return (WorkflowSetupWorkItem)WorkItem; }
        }
        #endregion // Ancestry

        #region Public
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            base.CloseView();
        }
        #endregion // Public

        #region Internal

        /// <summary>
        /// Gets Job group collection.
        /// </summary>
        internal WorkflowJobGroupCollection GetJobGroupCollection()
        {
            return workflowService.GetWorkflowJobGroupsWithJobTypes();
        }

        /// <summary>
        /// Gets Job types for the paticular Job group.
        /// </summary>
        internal WorkflowJobTypeCollection GetJobTypes(int jobGroupID)
        {
            // The dialog passes the JobGroupId of the currently selected group.
            return workflowService.GetWorkflowJobTypes(jobGroupID);
        }

        /// <summary>
        /// Sets Workflow with respect to JobGroup and JobType.
        /// </summary>
        internal void SetWorkflow(WorkflowJobGroup workflowJobGroup, WorkflowJobType workflowJobType)
        {
            // The service's result is assigned as it is, replacing any workflow the work item
            // already held.
            WorkflowWorkItem.CurrentWorkflow = workflowService.GetWorkflow(workflowJobGroup, workflowJobType);
        }
        #endregion // Internal
    }
}
