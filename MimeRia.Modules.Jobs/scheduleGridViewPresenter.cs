using System.Windows.Forms;

using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinToolbars;


using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;

using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// Presenter for IscheduleGridView; all view handling comes from bribeLioPresenterBase, so shared
    /// presenter behaviour changes belong there.
    /// </summary>
    public class scheduleGridViewPresenter : bribeLioPresenterBase<IscheduleGridView>
    {

        public override void OnViewReady()
        {
            base.OnViewReady();
        }
        /// <summary>
        /// Public entry for closing the view on request, forwarding to the protected base
        /// CloseView.
        /// </summary>
        public void OnCloseView()
        {
            base.CloseView();
        }
    }
}
