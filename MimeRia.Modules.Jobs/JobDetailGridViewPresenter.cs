using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;

namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// Keeps no state of its own; the view and work item handling come from the base presenter,
    /// typed to IJobDetailGridView.
    /// </summary>
    public class JobDetailGridViewPresenter : bribeLioPresenterBase<IJobDetailGridView>
    {
        /// <summary>
        /// called on the initial view of the view(control) 
        /// </summary>
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        /// <summary>
        /// called on close event of the view(control) so close the alloted work item for this view(control)
        /// </summary>
        public void OnCloseView()
        {
            // Closes the work item tied to this view through the base presenter.
            base.CloseView();
        }

    }
}
