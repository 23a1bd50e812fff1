/*
 * Presenter for the total linear footage view, which also handles the "LinearFtg" command.
 * CompositeUI injects the job data service. The command handler reaches the job module through the
 * presenter's WorkItem cast to JobsWorkItem. It opens the TotalLinearFtgView dialog only when
 * validation of the selected PSJ data returns false.
 */
using System;
using MimeRia.Modules.Jobs.Interface;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.WinForms;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.Jobs.Interface.Services;

namespace MimeRia.Modules.Jobs
{
    public class TotalLinearFtgViewPresenter : bribeLioPresenterBase<ITotalLinearFtgView>
    {
        private IJobDataService jobService;

        public override void OnViewReady()
        {
            base.OnViewReady();            
        }

        public void OnCloseView()
        {
            base.CloseView();
        }

        /// <summary>
        /// CompositeUI fills this from the work item's registered services when it builds up the
        /// presenter.
        /// </summary>
        [ServiceDependency]
        public IJobDataService JobService
        {
            get { return jobService; }
            set { jobService = value; }
        }

        public JobsWorkItem JobsWorkItem
        {
            get { return WorkItem as JobsWorkItem; }
        }

        [CommandHandler("LinearFtg")]
        public void LinearFtg(object sender, EventArgs e)
        {
            // A true result stops the dialog from opening, so the view is shown only when
            // validation reports nothing blocking.
            if (!JobsWorkItem.ValidateForDeleteOrMove(JobsWorkItem.SelectedPSJData))
            {
                JobsWorkItem.ShowDialog("TotalLinearFtgView");
            }
        }

    }
}
