using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.Reports.Services;
using Infragistics.Win.UltraWinListView;
using MimeRia.Infrastructure.Interface.Constants;
using Infragistics.Win.Misc;
using Infragistics.Win;

namespace MimeRia.Modules.Reports
{
	/// <summary>
	/// available reports
	/// </summary>
	[SmartPart]
	public class AvailableReports : bribeLioUserControlBase
	{
		private System.ComponentModel.IContainer components = null;
		private UltraGroupBox grpBoxAvailableReports;
		private UltraListView lstVwAvailableReports;
		private UltraButton btnDeselectAll;
		private UltraButton btnSelectAll;
		private ReportsService reportService;
  
		/// <summary>
		/// Available report double clicked
		/// </summary>
		public event ItemDoubleClickEventHandler ItemDoubleClick;
  
		/// <summary>
		/// available reports constructor
		/// </summary>
		public AvailableReports()
		{
			// Building the list view and buttons here also wires the selection-changed and
			// double-click handlers.
			InitializeComponent();
		}
  
		
		#region Events Subscribed
	
		/// <summary>
		/// Subscribes ReportItemSelected so when a tree node is seleted, the available reports can be populated
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		[EventSubscription("topic://bribeLioEventBroker/ReportItemSelected")]
		public void PopulateReportList(object sender, SelectedItemArgs e)
		{
			// Hands the entry list from the tree-node selection on to the overload, which replaces
			// the visible list.
			PopulateReportList(e.ReportType, e.SelectedItemID, e.ReportList);
		}
		
		/// <summary>
		/// Subscribes ReportTabChanging so that the report list can be cleared
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		[EventSubscription("topic://bribeLioEventBroker/ReportTabChanging")]
		public void ClearReportList(object sender, EventArgs e)
		{
			ClearReportList();
		}
		
		#endregion
		#region Events Published
		/// <summary>
		/// Publishing ReportDataChanged event so presenter can update report data if list changed
		/// </summary>
		[EventPublication("topic://bribeLioEventBroker/ReportDataChanged", PublicationScope.WorkItem)]
		public virtual event EventHandler ReportDataChanged;
		#endregion
		#region Service Dependencies
		/// <summary>
		/// Reference to OptiFabReportingService
		/// </summary>
		[ServiceDependency()]
		public ReportsService ReportingService
		{
			// Set by the CAB builder when this smart part is built up, so it is null before that.
			get { return reportService; }
			set{reportService = value;}
		}

		#endregion
		#region Methods
		/// <summary>
		/// Returns an arraylist of keys (report type - display name) of reports selected in Available Reports list
		/// </summary>
		/// <returns></returns>
		public ArrayList  GetSelectedReports()
		{
			ArrayList reports = new ArrayList();		
		
			// With nothing selected the result is an empty list, never null.
			if(lstVwAvailableReports.SelectedItems.Count > 0)
			{
				// Each key is element 0 of the entry passed to PopulateReportList.
				foreach ( UltraListViewItem item in lstVwAvailableReports.SelectedItems )
					reports.Add(item.Key.ToString());
			}
			
			return reports;
		}
		/// <summary>
		/// Publishes Report Data Changed Event.  Event picked up in ReportsSelectorPresenter if available report selection changes
		/// </summary>
		protected virtual void UpdateReportData()
		{
			// Only the selected report keys are published here. The inventory subclass overrides
			// this to add location tables as the second argument.
			ReportDataChanged(this, new ReportDataArgs(null,null, this.GetSelectedReports()));
		}
		
		/// <summary>
		/// populate the available report list
		/// </summary>
		/// <param name="ReportType"></param>
		/// <param name="ItemID"></param>
		/// <param name="ReportList"></param>
		protected void PopulateReportList(string ReportType, string ItemID, ArrayList ReportList)
		{			
			// Cleared first so entries from the previously selected node do not pile up. Each
			// entry must be an ArrayList with the string key at index 0 and the display value at
			// index 1.
			ClearReportList();
			foreach(ArrayList report in ReportList)
				lstVwAvailableReports.Items.Add((string)report[0], report[1]);
		}
		
		#endregion
		#region Events
		/// <summary>
		/// select all available reports
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected void btnSelectAll_Click(object sender, EventArgs e)
		{
			foreach(UltraListViewItem item in lstVwAvailableReports.Items)
			{
				// The Contains check keeps an item from being added to the selection twice.
				if(!lstVwAvailableReports.SelectedItems.Contains(item))
				{
					lstVwAvailableReports.SelectedItems.Add(item);
				}
			}
		}
		
		private void lstVwAvailableReports_ItemDoubleClick(object sender, ItemDoubleClickEventArgs e)
		{
			// Forwards the list view as sender, not this control, and only when something is
			// subscribed.
			if(ItemDoubleClick != null)
			{
				ItemDoubleClick(sender,e);
			}
		}
		
		/// <summary>
		/// deselect all available reports
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected void btnDeselectAll_Click(object sender, EventArgs e)
		{
			lstVwAvailableReports.SelectedItems.Clear();
		}

		/// <summary>
		/// select report
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected void lstVwAvailableReports_ItemSelectionChanged(object sender, 
			ItemSelectionChangedEventArgs e)
		{
			// Any selection change republishes the full set of selected keys, not just the item
			// that changed.
			this.UpdateReportData();
		}
		#endregion
		
		/// <summary>
		/// clear report list of all reports
		/// </summary>
		protected void ClearReportList()
		{
			this.lstVwAvailableReports.Items.Clear();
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
    
		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			this.grpBoxAvailableReports = new Infragistics.Win.Misc.UltraGroupBox();
			this.btnDeselectAll = new Infragistics.Win.Misc.UltraButton();
			this.btnSelectAll = new Infragistics.Win.Misc.UltraButton();
			this.lstVwAvailableReports = new Infragistics.Win.UltraWinListView.UltraListView();
			((System.ComponentModel.ISupportInitialize)(this.grpBoxAvailableReports)).BeginInit();
			this.grpBoxAvailableReports.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.lstVwAvailableReports)).BeginInit();
			this.SuspendLayout();
			// 
			// grpBoxAvailableReports
			// 
			this.grpBoxAvailableReports.Controls.Add(this.btnDeselectAll);
			this.grpBoxAvailableReports.Controls.Add(this.btnSelectAll);
			this.grpBoxAvailableReports.Controls.Add(this.lstVwAvailableReports);
			appearance3.ForeColor = System.Drawing.SystemColors.ControlText;
			this.grpBoxAvailableReports.HeaderAppearance = appearance3;
			this.grpBoxAvailableReports.Location = new System.Drawing.Point(3, 3);
			this.grpBoxAvailableReports.Name = "grpBoxAvailableReports";
			this.grpBoxAvailableReports.Size = new System.Drawing.Size(393, 389);
			this.grpBoxAvailableReports.TabIndex = 3;
			this.grpBoxAvailableReports.Text = "Available Reports";
			// 
			// btnDeselectAll
			// 
			this.btnDeselectAll.Location = new System.Drawing.Point(105, 345);
			this.btnDeselectAll.Name = "btnDeselectAll";
			this.btnDeselectAll.Size = new System.Drawing.Size(82, 23);
			this.btnDeselectAll.TabIndex = 2;
			this.btnDeselectAll.Text = "Deselect All";
			this.btnDeselectAll.Click += new System.EventHandler(this.btnDeselectAll_Click);
			// 
			// btnSelectAll
			// 
			this.btnSelectAll.Location = new System.Drawing.Point(17, 345);
			this.btnSelectAll.Name = "btnSelectAll";
			this.btnSelectAll.Size = new System.Drawing.Size(82, 23);
			this.btnSelectAll.TabIndex = 1;
			this.btnSelectAll.Text = "Select All";
			this.btnSelectAll.Click += new System.EventHandler(this.btnSelectAll_Click);
			// 
			// lstVwAvailableReports
			// 
			this.lstVwAvailableReports.ItemSettings.HideSelection = false;
			this.lstVwAvailableReports.Location = new System.Drawing.Point(17, 28);
			this.lstVwAvailableReports.Name = "lstVwAvailableReports";
			this.lstVwAvailableReports.Size = new System.Drawing.Size(360, 311);
			this.lstVwAvailableReports.TabIndex = 0;
			this.lstVwAvailableReports.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.SmallIcon;
			this.lstVwAvailableReports.ViewSettingsList.ImageSize = new System.Drawing.Size(0, 0);
			this.lstVwAvailableReports.ViewSettingsList.MultiColumn = false;
			this.lstVwAvailableReports.ItemSelectionChanged += new Infragistics.Win.UltraWinListView.ItemSelectionChangedEventHandler(this.lstVwAvailableReports_ItemSelectionChanged);
			this.lstVwAvailableReports.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.lstVwAvailableReports_ItemDoubleClick);
			// 
			// AvailableReports
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.Transparent;
			this.Controls.Add(this.grpBoxAvailableReports);
			this.Name = "AvailableReports";
			this.Size = new System.Drawing.Size(400, 395);
			((System.ComponentModel.ISupportInitialize)(this.grpBoxAvailableReports)).EndInit();
			this.grpBoxAvailableReports.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.lstVwAvailableReports)).EndInit();
			this.ResumeLayout(false);
		
		}
		#endregion
	}
}
