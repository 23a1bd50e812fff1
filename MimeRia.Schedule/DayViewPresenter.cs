/*
 * Gives the day view the schedule work item, found by name among bribeLioWorkItem's child work
 * items on each read.
 */
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Schedule
{
    public class DayViewPresenter : bribeLioPresenterBase<IDayView>
    {
        public Modules.JobScheduling.JobSchedulingWorkItem JobSchedulingWorkItem
        {
            get { return bribeLioWorkItem.WorkItems.Get<Modules.JobScheduling.JobSchedulingWorkItem>("JobSchedulingWorkItem"); }
        }
    }
}
