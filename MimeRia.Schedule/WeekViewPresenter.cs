/*
 * Presents the week view; beyond the base presenter it only closes the view and looks up the
 * shared job-scheduling work item.
 */
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Modules.JobScheduling;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Schedule 
{
    public class WeekViewPresenter:
          
        bribeLioPresenterBase< IWeekView >
    {
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            CloseView();
        }

        public JobSchedulingWorkItem JobSchedulingWorkItem
        {
            // The work item is fetched by its key each time the property is read.
            get { return bribeLioWorkItem.WorkItems.Get<JobSchedulingWorkItem>("JobSchedulingWorkItem"); }

        }
    }
}
