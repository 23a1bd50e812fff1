/*
 * A presenter for the processes view that adds no behaviour of its own: both members pass straight
 * through to the base presenter's OnViewReady and CloseView.
 */
using Microsoft.Practices.CompositeUI;
using Infragistics.UltraChart.Data;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.WorkflowSetup
{
    public class ProcessesViewPresenter:bribeLioPresenterBase<IProcessesView>
    {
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
    }
}
