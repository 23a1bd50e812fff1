/*
 * Presenter for the work-week view: it passes the view-ready and close calls to the base presenter
 * and gives the view the job-scheduling work item.
 */
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI;

using MimeRia.Infrastructure.Interface;


namespace MimeRia.Schedule
{
	/// <summary>
	/// WorkWeekViewPresenter
	/// 
	/// </summary>
    public class WorkWeekViewPresenter : bribeLioPresenterBase<IWorkWeekView>
    {

		#region ******** Control Events ********

		/// <summary>
		/// Implementation to receive notification of when a view
		/// is ready to be initialized.
		/// </summary>
		public override void OnViewReady()
		{
            base.OnViewReady();
		}

        public void OnCloseView()
        {
            base.CloseView();
        }
		#endregion

        #region ******** Properties ********
        /// <summary>
        /// Looks up the child work item by the key "JobSchedulingWorkItem" on every get; nothing is
        /// cached between calls.
        /// </summary>
        public Modules.JobScheduling.JobSchedulingWorkItem JobSchedulingWorkItem
        {
            get
            {
                return this.bribeLioWorkItem.WorkItems.Get<Modules.JobScheduling.JobSchedulingWorkItem>("JobSchedulingWorkItem");
            }
        }

        #endregion
    }
}
