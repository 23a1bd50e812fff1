using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface;


namespace MimeRia.Schedule
{
    /// <summary>
    /// MonthViewPresenter
    /// </summary>
    public class MonthViewPresenter : bribeLioPresenterBase<IMonthView>
    {
        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        /// <summary>
        /// This action may act to close the view from either the control or the presenter.
        /// </summary>
        public void OnCloseView()
        {
            base.CloseView();
        }


        #region Accessor methods

        /// <summary>
        /// Looked up on every access by the id "JobSchedulingWorkItem"; the view reads the
        /// navigation view and CalenderView through it.
        /// </summary>
        public Modules.JobScheduling.JobSchedulingWorkItem JobSchedulingWorkItem
        {
            get
            {
                return bribeLioWorkItem.WorkItems.Get<Modules.JobScheduling.JobSchedulingWorkItem>("JobSchedulingWorkItem");
            }
        }

        #endregion
    }
}
