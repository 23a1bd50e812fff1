/*
 * Presenter for the job schedule detail grid view that only forwards view-ready and close-view
 * calls to its base presenter.
 */
using MimeRia.Infrastructure.Interface;
using Infragistics.Win.UltraWinGrid;

namespace MimeRia.Modules.Jobs
{
    public class JobScheduleDetailGridViewPresenter : bribeLioPresenterBase<IJobScheduleDetailGridView>
    {
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            base.CloseView();
        }
    }
}
