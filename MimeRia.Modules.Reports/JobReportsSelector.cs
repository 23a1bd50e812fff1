/*
 * Shows completed jobs within a date range and sends the chosen job to the presenter so it can
 * load that job's reports. OnLoad sets the date editors and their Enabled state, fills the list,
 * and only then calls OnViewReady. A change to the option set or to either date rebuilds the list,
 * which also clears the report list. Picking a job loads its reports and passes its key as report
 * data, and the ReportTabChanging topic clears the selection.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using System.Drawing;

using JalriTo;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.Reports
{
	/// <summary>
	/// Lists completed jobs in the chosen date range; the selected job's key becomes the
	/// MaterialListID report parameter.
	/// </summary>
	[SmartPart]
	public class JobReportsSelector : ReportsSelectorBase
	{
		#region Member Variables

		/// <summary>
		/// Every method that reloads or reports dereferences this field, so the Presenter setter
		/// must run before OnLoad or any event handler.
		/// </summary>
		private JobReportsSelectorPresenter	_presenter;
		private System.ComponentModel.IContainer components;
		private Infragistics.Win.Misc.UltraGroupBox gboxSelectJob;
		private Infragistics.Win.UltraWinListView.UltraListView lstJobList;
		private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
		private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor dtpToDate;
		private Infragistics.Win.Misc.UltraLabel lblBatchDateTo;
		private Infragistics.Win.Misc.UltraLabel lblFromDate;
		private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor dtpFromDate;
		private Infragistics.Win.UltraWinEditors.UltraOptionSet rdoBatchDate;
		private Infragistics.Win.Misc.UltraLabel lblChooseProdRun;

		#endregion Member Variables

		#region Constructors

		public JobReportsSelector()
		{
			InitializeComponent();
		}

		#endregion Constructors

		#region Properties

		[CreateNew]
		public JobReportsSelectorPresenter Presenter
		{
			set
			{
				_presenter = value;
				_presenter.View = this;
			}
		}

		#endregion Properties

		#region Events

		/// <summary>
		/// If clearing the selection raises ItemSelectionChanged, that handler's count check sees
		/// zero and reloads nothing.
		/// </summary>
		[EventSubscription("topic://bribeLioEventBroker/ReportTabChanging")]
		public void ClearSelectedList(object sender, System.EventArgs e)
		{
			lstJobList.SelectedItems.Clear();
		}

		#endregion Events

		#region Methods

		/// <summary>
		/// For a selected item with key "42", the result is {"MaterialListID": "42"}. The list is
		/// designer-set to Single selection, so the count is 0 or 1.
		/// </summary>
		public Hashtable GetReportParameters()
		{
			Hashtable	l_htReportParameters	= new Hashtable();

			// The table stays empty unless exactly one job is selected.
			if(lstJobList.SelectedItems.Count == 1)
				foreach (Infragistics.Win.UltraWinListView.UltraListViewItem l_lviListItem in lstJobList.SelectedItems)
					l_htReportParameters.Add("MaterialListID", l_lviListItem.Key.ToString());
			
			return l_htReportParameters;
		}

		protected override void OnLoad(System.EventArgs e)
		{
			// Load the calendar selection control with available dates
			SetDateParameters(ref dtpFromDate, ref dtpToDate);

			// PopulateJobs reads the Enabled flags and the dates, so both must be set first.
			EnableDateRanges();

			// Add Jobs to selection control
			PopulateJobs();

			// This runs after PopulateJobs, so the presenter is told the view is ready only once
			// the job list exists.
			_presenter.OnViewReady();
		}


		protected void PopulateJobs()
		{
			// Old rows are removed first so repeated reloads do not add duplicates.
			lstJobList.Items.Clear();
			// Each job row is an ArrayList with the key at index 0 and the display text at index
			// 1.
			foreach (ArrayList	l_htJob in _presenter.GetCompletedJobList(GetMinDate(), GetMaxDate()))
				lstJobList.Items.Add((String)l_htJob[0], (String)l_htJob[1]);

			// The rebuilt list has no selection, so reports for the previous job are cleared.
			_presenter.ClearReportList("");
		}


		private DateTime GetMinDate()
		{
			// With "All Dates" chosen, the lower bound is 36500 days back, about 100 years.
			if(dtpFromDate.Enabled)
				return dtpFromDate.DateTime;
			else
				return DateTime.Now - new TimeSpan(36500,0,0,0);
		}

		private DateTime GetMaxDate()
		{
			// Adding 86399 seconds takes in the whole To day; a midnight value becomes 23:59:59
			// that day.
			if(dtpToDate.Enabled)
				return dtpToDate.DateTime.AddSeconds(24 * 60 * 60 - 1);
			else
				return DateTime.Now;
		}

		private void EnableDateRanges()
		{
			// Depends on the "Date" data value and on some item being checked; the designer checks
			// index 1.
			if(((String)rdoBatchDate.CheckedItem.DataValue).Equals("Date"))
			{
				dtpFromDate.Enabled		= true;
				dtpToDate.Enabled		= true;
			}
			else
			{
				dtpFromDate.Enabled		= false;
				dtpToDate.Enabled		= false;
			}
		}

		/// <summary>
		/// Enabled must be updated before the reload, because GetMinDate and GetMaxDate choose
		/// their bounds from it.
		/// </summary>
		private void rdoBatchDate_ValueChanged(object sender, System.EventArgs e)
		{
			EnableDateRanges();
			PopulateJobs();
		}

		/// <summary>
		/// Each date edit reapplies SetDateParameters to both editors and then rebuilds the list
		/// with the new bounds.
		/// </summary>
		private void dtpFromDate_ValueChanged(object sender, System.EventArgs e)
		{
			SetDateParameters(ref dtpFromDate, ref dtpToDate);
			PopulateJobs();
		}

		private void dtpToDate_ValueChanged(object sender, System.EventArgs e)
		{
			SetDateParameters(ref dtpFromDate, ref dtpToDate);
			PopulateJobs();

		}

		/// <summary>
		/// A deselection also raises this event; reports reload only while a job is selected.
		/// </summary>
		private void lstJobList_ItemSelectionChanged(object sender, Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs e)
		{
			// Get selected job BatchID
			if(lstJobList.SelectedItems.Count > 0)
			{
				// The selected key is sent twice: once to pick the report list and once inside the
				// parameter table built by GetReportParameters.
				_presenter.LoadReportList((String)lstJobList.SelectedItems[0].Key);
				_presenter.UpdateReportData(this.GetReportParameters());
			}
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// The From and To editors and the option set are wired to handlers here. Their
		/// ValueChanged events can therefore rebuild the list through PopulateJobs, which uses the
		/// presenter.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
			Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
			this.gboxSelectJob = new Infragistics.Win.Misc.UltraGroupBox();
			this.lstJobList = new Infragistics.Win.UltraWinListView.UltraListView();
			this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
			this.dtpToDate = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.lblBatchDateTo = new Infragistics.Win.Misc.UltraLabel();
			this.lblFromDate = new Infragistics.Win.Misc.UltraLabel();
			this.dtpFromDate = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
			this.rdoBatchDate = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
			this.lblChooseProdRun = new Infragistics.Win.Misc.UltraLabel();
			((System.ComponentModel.ISupportInitialize)(this.gboxSelectJob)).BeginInit();
			this.gboxSelectJob.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.lstJobList)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
			this.ultraGroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.dtpToDate)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.dtpFromDate)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.rdoBatchDate)).BeginInit();
			this.SuspendLayout();
			// 
			// gboxSelectJob
			// 
			appearance1.BackColor = System.Drawing.Color.Transparent;
			this.gboxSelectJob.Appearance = appearance1;
			this.gboxSelectJob.Controls.Add(this.lstJobList);
			this.gboxSelectJob.Controls.Add(this.ultraGroupBox1);
			this.gboxSelectJob.Controls.Add(this.lblChooseProdRun);
			appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.gboxSelectJob.HeaderAppearance = appearance2;            
			this.gboxSelectJob.Location = new System.Drawing.Point(3, 3);
			this.gboxSelectJob.Name = "gboxSelectJob";            
			this.gboxSelectJob.Size = new System.Drawing.Size(300, 389);
			this.gboxSelectJob.TabIndex = 0;
			this.gboxSelectJob.Text = "Select Job";
			// 
			// lstJobList
			// 
			appearance3.BackColor = System.Drawing.Color.White;
			this.lstJobList.Appearance = appearance3;
			this.lstJobList.ItemSettings.HideSelection = false;
			this.lstJobList.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Single;
			this.lstJobList.Location = new System.Drawing.Point(16, 182);
			this.lstJobList.Name = "lstJobList";
			this.lstJobList.Size = new System.Drawing.Size(269, 174);
			this.lstJobList.TabIndex = 6;
			this.lstJobList.Text = "ultraListView1";
			this.lstJobList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List;
			this.lstJobList.ViewSettingsList.ImageSize = new System.Drawing.Size(0, 0);
			this.lstJobList.ViewSettingsList.MultiColumn = false;
			this.lstJobList.ItemSelectionChanged += new Infragistics.Win.UltraWinListView.ItemSelectionChangedEventHandler(this.lstJobList_ItemSelectionChanged);
			// 
			// ultraGroupBox1
			// 
			this.ultraGroupBox1.Controls.Add(this.dtpToDate);
			this.ultraGroupBox1.Controls.Add(this.lblBatchDateTo);
			this.ultraGroupBox1.Controls.Add(this.lblFromDate);
			this.ultraGroupBox1.Controls.Add(this.dtpFromDate);
			this.ultraGroupBox1.Controls.Add(this.rdoBatchDate);
			appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ultraGroupBox1.HeaderAppearance = appearance4;
			this.ultraGroupBox1.Location = new System.Drawing.Point(16, 30);
			this.ultraGroupBox1.Name = "ultraGroupBox1";
			this.ultraGroupBox1.Size = new System.Drawing.Size(269, 118);
			this.ultraGroupBox1.TabIndex = 5;
			this.ultraGroupBox1.Text = "Show Completed Jobs";
			// 
			// dtpToDate
			// 
			appearance5.BackColor = System.Drawing.Color.White;
			this.dtpToDate.Appearance = appearance5;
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
			appearance6.BackColor = System.Drawing.Color.White;
			this.dtpFromDate.Appearance = appearance6;
			this.dtpFromDate.Location = new System.Drawing.Point(160, 46);
			this.dtpFromDate.Name = "dtpFromDate";
			this.dtpFromDate.Size = new System.Drawing.Size(94, 21);
			this.dtpFromDate.TabIndex = 2;
			this.dtpFromDate.ValueChanged += new System.EventHandler(this.dtpFromDate_ValueChanged);
			// 
			// rdoBatchDate
			// 
			
			this.rdoBatchDate.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			this.rdoBatchDate.CheckedIndex = 1;
			valueListItem1.DataValue = "All";
			valueListItem1.DisplayText = " All Dates";
			valueListItem2.DataValue = "Date";
			valueListItem2.DisplayText = " Job Date";
			this.rdoBatchDate.Items.AddRange(new Infragistics.Win.ValueListItem[] {valueListItem1,
																				  valueListItem2});
			this.rdoBatchDate.ItemSpacingVertical = 11;
			this.rdoBatchDate.Location = new System.Drawing.Point(15, 19);
			this.rdoBatchDate.Name = "rdoBatchDate";
			this.rdoBatchDate.Size = new System.Drawing.Size(79, 48);
			this.rdoBatchDate.TabIndex = 1;
			this.rdoBatchDate.Text = " Job Date";
			this.rdoBatchDate.ValueChanged += new System.EventHandler(this.rdoBatchDate_ValueChanged);
			// 
			// lblChooseProdRun
			// 
			this.lblChooseProdRun.Location = new System.Drawing.Point(16, 163);
			this.lblChooseProdRun.Name = "lblChooseProdRun";
			this.lblChooseProdRun.Size = new System.Drawing.Size(126, 13);
			this.lblChooseProdRun.TabIndex = 4;
			this.lblChooseProdRun.Text = "Choose Job";
			// 
			// JobReportsSelector
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.Transparent;
			this.Controls.Add(this.gboxSelectJob);
			this.Name = "JobReportsSelector";
			this.Size = new System.Drawing.Size(303, 392);
			((System.ComponentModel.ISupportInitialize)(this.gboxSelectJob)).EndInit();
			this.gboxSelectJob.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.lstJobList)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
			this.ultraGroupBox1.ResumeLayout(false);
			this.ultraGroupBox1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.dtpToDate)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.dtpFromDate)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.rdoBatchDate)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion


		#endregion Methods

	}
}
