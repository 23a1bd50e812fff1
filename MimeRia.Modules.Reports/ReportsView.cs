using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win.UltraWinListView;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;

using Infragistics.Win.Misc;
using Infragistics.Win;

namespace MimeRia.Modules.Reports
{
	/// <summary>
	/// Form view for selecting, viewing and printing reports.
	/// </summary>
	[SmartPart]
    public partial class ReportsView : MimeRia.Infrastructure.Library.UI.bribeLioViewBase, IReportsView
    {
        /// <summary>
        /// The presenter associated with this view.
        /// </summary>
        private ReportsViewPresenter _presenter;

        /// <summary>
        /// Default Constructor
        /// </summary>
        public ReportsView()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The presenter associated with this view.
        /// </summary>
        [CreateNew]
        public ReportsViewPresenter Presenter
        {
            set
            {
                this._presenter = value;
                // The presenter is given this view as soon as the container injects it, so the
                // presenter must be set before OnLoad or any event handler runs.
                this._presenter.View = this;
            }
        }

        /// <summary>
        /// Perform actions after the view is loaded.
        /// </summary>
        /// <param name="e">Event Arguments</param>
        protected override void OnLoad(EventArgs e)
        {
            // The data index is sized from the designer's tab count, currently 4, so adding or
            // removing a tab changes the index range without code edits here. This must run before
            // OnViewReady so the index exists when the presenter first uses it.
            this._presenter.BuildDataIndex(this.ReportsTabControl.Tabs.Count);
            this._presenter.OnViewReady();
        }

        /// <summary>
        /// (Event) Occurs when a new report tab has been selected.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/ReportTabChanging", PublicationScope.WorkItem)]
        public event EventHandler NewTabSelected;

        /// <summary>
        /// (Event) Occurs when new tab selection is complete.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/ReportTabChanged", PublicationScope.WorkItem)]
        public event EventHandler TabSelectionComplete;

        /// <summary>
        /// Event reciever for indicating new report data is available.
        /// </summary>
        /// <param name="sender">Event Sender.</param>
        /// <param name="e">Event Arguments.</param>
        [EventSubscription("topic://bribeLioEventBroker/ReportDataChanged")]
        public void ReportDataChanged(object sender, ReportDataArgs e)
        {
            // Uses the tab selected when the data arrives, so the cache update is tied to that
            // tab's index.
            this._presenter.UpdateReportDataCache(e, this.ReportsTabControl.SelectedTab.Index);
        }

        /// <summary>
        /// Event handler for tab change event. Invokes appropriate events and updates current tab ids.
        /// </summary>
        /// <param name="sender">event sender object</param>
        /// <param name="e">event argument</param>
        private void ReportsTabControl_SelectedTabChanged(object sender, SelectedTabChangedEventArgs e)
        {
            //Invoke event
            this.NewTabSelected(this, new EventArgs());
            // The presenter's current tab is set between the two publications, so
            // ReportTabChanging subscribers see the old tab and ReportTabChanged subscribers see
            // the new one. Tab indexes follow the designer order: 0 History, 1 Batch (key
            // "Production"), 2 Job (key "Batch"), 3 Inventory.
            this._presenter.SetCurrentTab(this.ReportsTabControl.SelectedTab.Index);
            //Raise complete event to display current data
            this.TabSelectionComplete(this, new EventArgs());
        }

        /// <summary>
        /// Event handler for printing the selected report
        /// </summary>
        /// <param name="sender">Event Sender Object.</param>
        /// <param name="e">Event Argument Object.</param>
        private void btnPrintReports_Click(object sender, EventArgs e)
        {
            // Printing depends on the presenter's current tab, which is set only in the
            // tab-changed handler.
            this._presenter.PrintReports();
        }

        /// <summary>
        /// Event handler for showing the selected report.
        /// </summary>
        /// <param name="sender">Event Sender Object.</param>
        /// <param name="e">Event Argument Object.</param>
        private void btnViewReports_Click(object sender, EventArgs e)
        {
            this._presenter.ShowReports();
        }

        /// <summary>
        /// Event handler for double-clicking on a report to show it.
        /// </summary>
        /// <param name="sender">Event Sender Object.</param>
        /// <param name="e">Event Argument Object.</param>
        private void AvailableReportsBatch_ItemDoubleClick(object sender, ItemDoubleClickEventArgs e)
        {
            // All four report lists route a double-click to the same ShowReports call as the View
            // button, so the presenter decides which report applies from the current tab.
            this._presenter.ShowReports();
        }

        /// <summary>
        /// Event handler for double-clicking on a report to show it.
        /// </summary>
        /// <param name="sender">Event Sender Object.</param>
        /// <param name="e">Event Argument Object.</param>
        private void AvailableReportsProduction_ItemDoubleClick(object sender, ItemDoubleClickEventArgs e)
        {
            this._presenter.ShowReports();
        }

        /// <summary>
        /// Event handler for double-clicking on a report to show it.
        /// </summary>
        /// <param name="sender">Event Sender Object.</param>
        /// <param name="e">Event Argument Object.</param>
        private void AvailableReportsInventory_ItemDoubleClick(object sender, ItemDoubleClickEventArgs e)
        {
            this._presenter.ShowReports();
        }

        /// <summary>
        /// Event handler for double-clicking on a report to show it.
        /// </summary>
        /// <param name="sender">Event Sender Object.</param>
        /// <param name="e">Event Argument Object.</param>
        private void AvailableReportsHistory_ItemDoubleClick(object sender, ItemDoubleClickEventArgs e)
        {
            this._presenter.ShowReports();
        }

        /// <summary>
        /// Releases unmanaged and - optionally - managed resources
        /// </summary>
        /// <param name="disposing"><c>true</c> to release both managed and unmanaged resources; <c>false</c> 
        /// to release only unmanaged resources.</param>
        protected override void Dispose(bool disposing)
        {
            // The presenter is disposed only on an explicit Dispose, not from a finalizer, because
            // it is a managed object.
            if (disposing)
            {
                if (this._presenter != null)
                {
                    this._presenter.Dispose();
                }

                if (this.components != null)
                {
                    this.components.Dispose();
                }
            }

            // The base Form releases its window handle and child controls after the presenter and
            // components are gone.
            base.Dispose(disposing);
        }
    }
}
