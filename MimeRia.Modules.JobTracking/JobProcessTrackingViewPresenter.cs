/*
 * Presenter for the job process tracking view: it saves edited site processes through the injected
 * workflow service and, on success, raises a globally scoped refresh event so tracking views
 * reload.
 */
using System;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.JobTracking.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.UI.SharedSmartParts;

namespace MimeRia.Modules.JobTracking
{
    public class JobProcessTrackingViewPresenter : bribeLioPresenterBase<IJobProcessTrackingView>
    {
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        [ServiceDependency]
        public IWorkflowService WorkflowService { get; set; }

        [EventPublication(EventTopicNames.RefreshTracking, PublicationScope.Global)]
        public event EventHandler RefreshTracking;

        /// <summary>Saves the processes edited in the schedule; the tracking views then refresh themselves.</summary>
        public void SaveProcesses(SiteCollection sites)
        {
            // On failure the service's message is shown in an OK dialog titled Job Tracking, and
            // no refresh event is raised.
            UpdateResult result = WorkflowService.SaveJobProcessCollection(sites);
            if (!result.Result)
                bribeLioWorkItem.MessageBoxService.ShowDialog(result.Message, DisplayOption.Ok, "Job Tracking");
            else if (RefreshTracking != null)
                RefreshTracking(this, EventArgs.Empty);
        }

        /// <summary>
        /// Closes the view through the base presenter.
        /// </summary>
        public void OnCloseView()
        {
            base.CloseView();
        }
    }
}
