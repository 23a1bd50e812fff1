using MimeRia.Modules.JobTracking.Interface;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.UI.SharedSmartParts;

namespace MimeRia.Modules.JobTracking
{
    /// <summary>
    /// Presenter for the Jobs view. It adds nothing to the base class, and OnCloseView only passes
    /// closing on to the base CloseView.
    /// </summary>
    public class JobProcessTrackingViewPresenter : bribeLioPresenterBase<IJobProcessTrackingView>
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
