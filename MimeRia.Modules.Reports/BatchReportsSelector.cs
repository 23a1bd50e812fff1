/*
 * Shows production runs filtered by an optional batch-date range and passes the one the user picks
 * to the presenter. On load it bounds the date editors, enables or disables them from the option
 * set, fills the run list from the presenter and then tells the presenter the view is ready. Any
 * change to the option or to either date re-applies the bounds and refetches runs, and each
 * refetch also clears the report list through the presenter. Picking a run asks the presenter to
 * load that run's reports and then hands it a parameter table keyed "ProductionRunID". The
 * presenter must be injected before OnLoad, because loading and every refresh call it.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.Reports.Services;
using Infragistics.Win.UltraWinListView;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.Reports
{
	/// <summary>
	/// Summary description for BatchReportsSelector.
	/// </summary>
	[SmartPart]
	public class BatchReportsSelector : ReportsSelectorBase
	{

		#region object creation

		BatchReportsSelectorPresenter _presenter;

		/// <summary>
		/// Presenter is built-up by CAB/SCSF because of the CreateNew attribute
		/// </summary>
		[CreateNew]
		public BatchReportsSelectorPresenter Presenter
		{
			set
			{
				_presenter = value;
				// Gives the presenter its back-reference to this view as soon as it is injected.
				_presenter.View = this;
			}
		}

		#endregion


		#region event subscribing

		/// <summary>
		/// Tab changing event handler
		/// will clear the selected production run list,
		/// so that no report data is displayed in the viewer
		/// if a production run was selected in a previous tab
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		[EventSubscription("topic://bribeLioEventBroker/ReportTabChanging")]
		public void ClearSelectedList(object sender, EventArgs e)
		{
			// The selection handler acts only when something is selected, so clearing here does
			// not load any reports.
			this.lstProductionRuns.SelectedItems.Clear();
		}

		#endregion event subscribing
        
		#region methods

		/// <summary>
		/// Returns a hash table of key (production run id) - value (selected production run id) pairing of report
		/// parameters selected in the Batch Report Selector
		/// </summary>
		/// <returns></returns>
		public Hashtable GetReportParameters()
		{
			Hashtable reportParams = new Hashtable();
            
			// The list allows only single selection, so this adds at most one entry; with nothing
			// selected an empty table is returned.
			if(this.lstProductionRuns.SelectedItems.Count == 1)
			{
				foreach(UltraListViewItem item in this.lstProductionRuns.SelectedItems)
				{
					reportParams.Add("ProductionRunID", item.Key.ToString());
				}
			}
            
			return reportParams;
		}
        
		#endregion

		#region events

		/// <summary>
		/// override OnLoad of SmartPartBase to handle ObjectBuilder Builtup    
		/// </summary>
		/// <param name="e">empty event args</param>
		protected override void OnLoad(EventArgs e)
		{
			// Bounds go on the editors first, and the editors are enabled before the fetch,
			// because GetMinDate and GetMaxDate read the Enabled flags.
			SetDateParameters(ref dtpFromDate, ref dtpToDate);
			this.EnableDateRanges();
			this.PopulateProdRuns();
			_presenter.OnViewReady();
		}

        /// <summary>
        /// PopulateProdRuns
        /// </summary>
        protected void PopulateProdRuns()
        {
            lstProductionRuns.Items.Clear();

            // Each entry is an ArrayList holding the key (the run id) at index 0 and the display
            // text at index 1.
            foreach(ArrayList prodRun in _presenter.GetProdRunList(GetMinDate(), GetMaxDate()))
                lstProductionRuns.Items.Add((string)prodRun[0], (string)prodRun[1]);
            
            // Rebuilding the list drops any previous selection, so the report list for it is
            // cleared as well.
            _presenter.ClearReportList(String.Empty);
        }

        /// <summary>
        /// GetMinDate
        /// </summary>
        /// <returns></returns>
        private DateTime GetMinDate()
        {
            // With the date filter off, the lower bound is 36500 days (876000 hours) before now,
            // which in practice covers all runs.
            if(this.dtpFromDate.Enabled == true)
                return this.dtpFromDate.DateTime;
            else
                return DateTime.Now - new TimeSpan(36500 * 24, 0, 0);
        }

        /// <summary>
        /// GetMaxDate
        /// </summary>
        /// <returns></returns>
        private DateTime GetMaxDate()
        {
            // Adds 86399 seconds, so a To date at midnight becomes 23:59:59 of that same day and
            // the whole day is included. With the filter off, the bound is the current time.
            if(this.dtpToDate.Enabled == true)
                return this.dtpToDate.DateTime.AddSeconds(23*60*60 + 59*60 + 59);
            else
                return DateTime.Now;
        }

        /// <summary>
        /// EnableDateRanges
        /// </summary>
        private void EnableDateRanges()
        {
            // "Date" is the data value of the second option, which is checked at design time, so
            // the range editors start out enabled.
            if(this.rdoBatchDate.CheckedItem.DataValue.Equals("Date"))
            {
                this.dtpFromDate.Enabled = true;
                this.dtpToDate.Enabled = true;
            }
            else
            {
                this.dtpFromDate.Enabled = false;
                this.dtpToDate.Enabled = false;
            }
        }

        /// <summary>
        /// rdoBatchDate_ValueChanged
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void rdoBatchDate_ValueChanged(object sender, EventArgs e)
        {
            // The enabled state must be set before the refetch, because the bounds depend on it.
            this.EnableDateRanges();
            this.PopulateProdRuns();
        }

        /// <summary>
        /// dtpFromDate_ValueChanged
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dtpFromDate_ValueChanged(object sender, EventArgs e)
        {
            // Re-ties the limits so that From never passes To, and To stays between From and now.
            SetDateParameters(ref dtpFromDate, ref dtpToDate);
            this.PopulateProdRuns();
        }

        /// <summary>
        /// dtpToDate_ValueChanged
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dtpToDate_ValueChanged(object sender, EventArgs e)
        {
            SetDateParameters(ref dtpFromDate, ref dtpToDate);
            this.PopulateProdRuns();
        }

		/// <summary>
		/// populates report list for batch report or batch summary report when
		/// a specific batch is selected
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void lstProductionRuns_ItemSelectionChanged(object sender, System.EventArgs e)
		{
			// Deselecting leaves the count at zero, so the reports and report data shown stay as
			// they were.
			if(this.lstProductionRuns.SelectedItems.Count > 0) 
			{
				_presenter.LoadReportList(this.lstProductionRuns.SelectedItems[0].Key);
				// Report data is sent only after the report list for the chosen run has been
				// loaded.
				_presenter.UpdateReportData(this.GetReportParameters());
			}
		}
        
		#endregion

		#region designer generated code

		private System.ComponentModel.IContainer components = null;
		private UltraGroupBox gboxSelectBatch;
		private UltraListView lstProductionRuns;
		private UltraGroupBox gboxDateFilter;
		private UltraDateTimeEditor dtpFromDate;
		private UltraLabel lblFromDate;
		private UltraLabel lblChooseProdRun;
		private UltraOptionSet rdoBatchDate;
		private UltraDateTimeEditor dtpToDate;
		private UltraLabel lblBatchDateTo;
		
		/// <summary>
		/// report selector constructor
		/// </summary>
		public BatchReportsSelector()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
        
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
			Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
			Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
			this.gboxSelectBatch = new Infragistics.Win.Misc.UltraGroupBox();
			this.lstProductionRuns = new Infragistics.Win.UltraWinListView.UltraListView();
			this.gboxDateFilter = new Infragistics.Win.Misc.UltraGroupBox();
			this.dtpToDate = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.lblBatchDateTo = new Infragistics.Win.Misc.UltraLabel();
			this.lblFromDate = new Infragistics.Win.Misc.UltraLabel();
			this.dtpFromDate = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.rdoBatchDate = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
			this.lblChooseProdRun = new Infragistics.Win.Misc.UltraLabel();
			((System.ComponentModel.ISupportInitialize)(this.gboxSelectBatch)).BeginInit();
			this.gboxSelectBatch.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.lstProductionRuns)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.gboxDateFilter)).BeginInit();
			this.gboxDateFilter.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.dtpToDate)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.dtpFromDate)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.rdoBatchDate)).BeginInit();
			this.SuspendLayout();
			// 
			// gboxSelectBatch
			// 
			appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.gboxSelectBatch.Appearance = appearance6;
			this.gboxSelectBatch.Controls.Add(this.lstProductionRuns);
			this.gboxSelectBatch.Controls.Add(this.gboxDateFilter);
			this.gboxSelectBatch.Controls.Add(this.lblChooseProdRun);
			appearance7.ForeColor = System.Drawing.SystemColors.ControlText;
			this.gboxSelectBatch.HeaderAppearance = appearance7;
			this.gboxSelectBatch.Location = new System.Drawing.Point(3, 3);
			this.gboxSelectBatch.Name = "gboxSelectBatch";
			this.gboxSelectBatch.Size = new System.Drawing.Size(300, 389);
			this.gboxSelectBatch.TabIndex = 0;
			this.gboxSelectBatch.Text = "Select Batch";
			// 
			// lstProductionRuns
			// 
			appearance8.BackColor = System.Drawing.Color.White;
			this.lstProductionRuns.Appearance = appearance8;
			this.lstProductionRuns.ItemSettings.HideSelection = false;
			this.lstProductionRuns.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Single;
			this.lstProductionRuns.Location = new System.Drawing.Point(16, 182);
			this.lstProductionRuns.Name = "lstProductionRuns";
			this.lstProductionRuns.Size = new System.Drawing.Size(269, 174);
			this.lstProductionRuns.TabIndex = 3;
			this.lstProductionRuns.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.SmallIcon;
			this.lstProductionRuns.ViewSettingsList.ImageSize = new System.Drawing.Size(0, 0);
			this.lstProductionRuns.ViewSettingsList.MultiColumn = false;
			this.lstProductionRuns.ItemSelectionChanged += new Infragistics.Win.UltraWinListView.ItemSelectionChangedEventHandler(this.lstProductionRuns_ItemSelectionChanged);
			// 
			// gboxDateFilter
			// 
			this.gboxDateFilter.Controls.Add(this.dtpToDate);
			this.gboxDateFilter.Controls.Add(this.lblBatchDateTo);
			this.gboxDateFilter.Controls.Add(this.lblFromDate);
			this.gboxDateFilter.Controls.Add(this.dtpFromDate);
			this.gboxDateFilter.Controls.Add(this.rdoBatchDate);
			appearance9.ForeColor = System.Drawing.SystemColors.ControlText;
			this.gboxDateFilter.HeaderAppearance = appearance9;
			this.gboxDateFilter.Location = new System.Drawing.Point(16, 30);
			this.gboxDateFilter.Name = "gboxDateFilter";
			this.gboxDateFilter.Size = new System.Drawing.Size(269, 118);
			this.gboxDateFilter.TabIndex = 2;
			this.gboxDateFilter.Text = "Show Batches";
			// 
			// dtpToDate
			// 
			appearance10.BackColor = System.Drawing.Color.White;
			this.dtpToDate.Appearance = appearance10;
			this.dtpToDate.Location = new System.Drawing.Point(160, 78);
			this.dtpToDate.Name = "dtpToDate";
			this.dtpToDate.Size = new System.Drawing.Size(94, 21);
			this.dtpToDate.TabIndex = 5;
			this.dtpToDate.ValueChanged += new System.EventHandler(this.dtpToDate_ValueChanged);
			// 
			// lblBatchDateTo
			// 
			this.lblBatchDateTo.Location = new System.Drawing.Point(116, 82);
			this.lblBatchDateTo.Name = "lblBatchDateTo";
			this.lblBatchDateTo.Size = new System.Drawing.Size(23, 13);
			this.lblBatchDateTo.TabIndex = 4;
			this.lblBatchDateTo.Text = "To:";
			// 
			// lblFromDate
			// 
			this.lblFromDate.Location = new System.Drawing.Point(116, 50);
			this.lblFromDate.Name = "lblFromDate";
			this.lblFromDate.Size = new System.Drawing.Size(38, 13);
			this.lblFromDate.TabIndex = 3;
			this.lblFromDate.Text = "From:";
			// 
			// dtpFromDate
			// 
			appearance11.BackColor = System.Drawing.Color.White;
			this.dtpFromDate.Appearance = appearance11;
			this.dtpFromDate.Location = new System.Drawing.Point(160, 46);
			this.dtpFromDate.Name = "dtpFromDate";
			this.dtpFromDate.Size = new System.Drawing.Size(94, 21);
			this.dtpFromDate.TabIndex = 2;
			this.dtpFromDate.ValueChanged += new System.EventHandler(this.dtpFromDate_ValueChanged);
			// 
			// rdoBatchDate
			// 
			this.rdoBatchDate.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed1;
			this.rdoBatchDate.CheckedIndex = 1;
			valueListItem1.DataValue = "All";
			valueListItem1.DisplayText = " All Dates";
			valueListItem2.DataValue = "Date";
			valueListItem2.DisplayText = " Batch Date";
			this.rdoBatchDate.Items.AddRange(new Infragistics.Win.ValueListItem[] {
																					  valueListItem1,
																					  valueListItem2});
			this.rdoBatchDate.ItemSpacingVertical = 11;
			this.rdoBatchDate.Location = new System.Drawing.Point(15, 19);
			this.rdoBatchDate.Name = "rdoBatchDate";
			this.rdoBatchDate.Size = new System.Drawing.Size(79, 48);
			this.rdoBatchDate.TabIndex = 1;
			this.rdoBatchDate.Text = " Batch Date";
			this.rdoBatchDate.ValueChanged += new System.EventHandler(this.rdoBatchDate_ValueChanged);
			// 
			// lblChooseProdRun
			// 
			this.lblChooseProdRun.Location = new System.Drawing.Point(16, 163);
			this.lblChooseProdRun.Name = "lblChooseProdRun";
			this.lblChooseProdRun.Size = new System.Drawing.Size(126, 13);
			this.lblChooseProdRun.TabIndex = 0;
			this.lblChooseProdRun.Text = "Choose Batch";
			// 
			// BatchReportsSelector
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.Transparent;
			this.Controls.Add(this.gboxSelectBatch);
			this.Name = "BatchReportsSelector";
			this.Size = new System.Drawing.Size(303, 392);
			((System.ComponentModel.ISupportInitialize)(this.gboxSelectBatch)).EndInit();
			this.gboxSelectBatch.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.lstProductionRuns)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.gboxDateFilter)).EndInit();
			this.gboxDateFilter.ResumeLayout(false);
			this.gboxDateFilter.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.dtpToDate)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.dtpFromDate)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.rdoBatchDate)).EndInit();
			this.ResumeLayout(false);
		
		}
		#endregion
	}
}
