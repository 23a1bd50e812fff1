/*
 * Presenter for the site-detail grid view that adds no behaviour of its own. View readiness goes
 * straight to the base class, and OnCloseView lets the view ask the base class to close it.
 */
using MimeRia.Modules.Jobs.Interface;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.WinForms;
using System.Windows.Forms;
using MimeRia.Modules.Jobs.Interface.Services;

namespace MimeRia.Modules.Jobs
{
    public class SiteDetailGridViewPresenter : bribeLioPresenterBase<ISiteDetailGridView>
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
