using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;

namespace MimeRia.Modules.Reports
{
    partial class ReportsView
    {
        /// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		#region Windows Form Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ReportsView));
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.historyReportsSelector = new MimeRia.Modules.Reports.HistoryReportsSelector();
            this.AvailableReportsHistory = new MimeRia.Modules.Reports.AvailableReports();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.batchReportsSelector = new MimeRia.Modules.Reports.BatchReportsSelector();
            this.AvailableReportsProduction = new MimeRia.Modules.Reports.AvailableReports();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.jobReportsSelector = new MimeRia.Modules.Reports.JobReportsSelector();
            this.AvailableReportsBatch = new MimeRia.Modules.Reports.AvailableReports();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.inventoryReportsSelector = new MimeRia.Modules.Reports.InventoryReportsSelector();
            this.AvailableReportsInventory = new MimeRia.Modules.Reports.AvailableInventoryReports();
            this.ReportsTabControl = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.btnViewReports = new Infragistics.Win.Misc.UltraButton();
            this.btnClose = new Infragistics.Win.Misc.UltraButton();
            this.btnPrintReports = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabPageControl1.SuspendLayout();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ReportsTabControl)).BeginInit();
            this.ReportsTabControl.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.historyReportsSelector);
            this.ultraTabPageControl1.Controls.Add(this.AvailableReportsHistory);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Padding = new System.Windows.Forms.Padding(5);
            this.ultraTabPageControl1.Size = new System.Drawing.Size(727, 405);
            // 
            // historyReportsSelector
            // 
            this.historyReportsSelector.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.historyReportsSelector.Location = new System.Drawing.Point(3, 0);
            this.historyReportsSelector.Name = "historyReportsSelector";
            this.historyReportsSelector.Size = new System.Drawing.Size(303, 392);
            this.historyReportsSelector.TabIndex = 2;
            this.historyReportsSelector.TypeFilterList = null;
            // 
            // AvailableReportsHistory
            // 
            this.AvailableReportsHistory.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.AvailableReportsHistory.Location = new System.Drawing.Point(308, 0);
            this.AvailableReportsHistory.Name = "AvailableReportsHistory";
            this.AvailableReportsHistory.ReportingService = null;
            this.AvailableReportsHistory.Size = new System.Drawing.Size(400, 395);
            this.AvailableReportsHistory.TabIndex = 1;
            this.AvailableReportsHistory.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("AvailableReportsHistory.TypeFilterList")));
            this.AvailableReportsHistory.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.AvailableReportsHistory_ItemDoubleClick);
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.batchReportsSelector);
            this.ultraTabPageControl2.Controls.Add(this.AvailableReportsProduction);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(727, 405);
            // 
            // batchReportsSelector
            // 
            this.batchReportsSelector.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.batchReportsSelector.Location = new System.Drawing.Point(3, 0);
            this.batchReportsSelector.Name = "batchReportsSelector";
            this.batchReportsSelector.Size = new System.Drawing.Size(303, 392);
            this.batchReportsSelector.TabIndex = 3;
            this.batchReportsSelector.TypeFilterList = null;
            // 
            // AvailableReportsProduction
            // 
            this.AvailableReportsProduction.BackColor = System.Drawing.Color.Transparent;
            this.AvailableReportsProduction.Location = new System.Drawing.Point(308, 0);
            this.AvailableReportsProduction.Name = "AvailableReportsProduction";
            this.AvailableReportsProduction.ReportingService = null;
            this.AvailableReportsProduction.Size = new System.Drawing.Size(400, 395);
            this.AvailableReportsProduction.TabIndex = 2;
            this.AvailableReportsProduction.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("AvailableReportsProduction.TypeFilterList")));
            this.AvailableReportsProduction.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.AvailableReportsProduction_ItemDoubleClick);
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.jobReportsSelector);
            this.ultraTabPageControl3.Controls.Add(this.AvailableReportsBatch);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(727, 405);
            // 
            // jobReportsSelector
            // 
            this.jobReportsSelector.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.jobReportsSelector.Location = new System.Drawing.Point(3, 0);
            this.jobReportsSelector.Name = "jobReportsSelector";
            this.jobReportsSelector.Size = new System.Drawing.Size(303, 392);
            this.jobReportsSelector.TabIndex = 4;
            this.jobReportsSelector.TypeFilterList = null;
            // 
            // AvailableReportsBatch
            // 
            this.AvailableReportsBatch.BackColor = System.Drawing.Color.Transparent;
            this.AvailableReportsBatch.Location = new System.Drawing.Point(308, 0);
            this.AvailableReportsBatch.Name = "AvailableReportsBatch";
            this.AvailableReportsBatch.ReportingService = null;
            this.AvailableReportsBatch.Size = new System.Drawing.Size(400, 395);
            this.AvailableReportsBatch.TabIndex = 3;
            this.AvailableReportsBatch.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("AvailableReportsBatch.TypeFilterList")));
            this.AvailableReportsBatch.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.AvailableReportsBatch_ItemDoubleClick);
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.inventoryReportsSelector);
            this.ultraTabPageControl4.Controls.Add(this.AvailableReportsInventory);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(727, 405);
            // 
            // inventoryReportsSelector
            // 
            this.inventoryReportsSelector.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.inventoryReportsSelector.Location = new System.Drawing.Point(3, 0);
            this.inventoryReportsSelector.Name = "inventoryReportsSelector";
            this.inventoryReportsSelector.Size = new System.Drawing.Size(0, 0);
            this.inventoryReportsSelector.TabIndex = 0;
            this.inventoryReportsSelector.TabStop = false;
            this.inventoryReportsSelector.TypeFilterList = null;
            // 
            // AvailableReportsInventory
            // 
            this.AvailableReportsInventory.BackColor = System.Drawing.Color.Transparent;
            this.AvailableReportsInventory.Location = new System.Drawing.Point(3, 0);
            this.AvailableReportsInventory.Name = "AvailableReportsInventory";
            this.AvailableReportsInventory.ReportingService = null;
            this.AvailableReportsInventory.Size = new System.Drawing.Size(400, 395);
            this.AvailableReportsInventory.TabIndex = 4;
            this.AvailableReportsInventory.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("AvailableReportsInventory.TypeFilterList")));
            this.AvailableReportsInventory.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.AvailableReportsInventory_ItemDoubleClick);
            // 
            // ReportsTabControl
            // 
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ReportsTabControl.ActiveTabAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.ControlLight;
            appearance5.BackColor2 = System.Drawing.Color.White;
            this.ReportsTabControl.Appearance = appearance5;
            this.ReportsTabControl.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ReportsTabControl.Controls.Add(this.ultraTabPageControl1);
            this.ReportsTabControl.Controls.Add(this.ultraTabPageControl2);
            this.ReportsTabControl.Controls.Add(this.ultraTabPageControl3);
            this.ReportsTabControl.Controls.Add(this.ultraTabPageControl4);
            this.ReportsTabControl.Location = new System.Drawing.Point(13, 13);
            this.ReportsTabControl.Name = "ReportsTabControl";
            this.ReportsTabControl.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ReportsTabControl.Size = new System.Drawing.Size(731, 431);
            this.ReportsTabControl.TabIndex = 0;
            appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight;
            ultraTab1.Appearance = appearance1;
            ultraTab1.Key = "History";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "History";
            appearance2.BackColor = System.Drawing.SystemColors.ControlLightLight;
            ultraTab2.Appearance = appearance2;
            ultraTab2.Key = "Production";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Batch";
            appearance3.BackColor = System.Drawing.SystemColors.ControlLightLight;
            ultraTab3.Appearance = appearance3;
            ultraTab3.Key = "Batch";
            ultraTab3.TabPage = this.ultraTabPageControl3;
            ultraTab3.Text = "Job";
            appearance.BackColor = System.Drawing.SystemColors.ControlLightLight;
            ultraTab4.Appearance = appearance;
            ultraTab4.Key = "Inventory";
            ultraTab4.TabPage = this.ultraTabPageControl4;
            ultraTab4.Text = "Inventory";
            this.ReportsTabControl.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4});
            this.ReportsTabControl.SelectedTabChanged += new Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventHandler(this.ReportsTabControl_SelectedTabChanged);
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(727, 405);
            // 
            // btnViewReports
            // 
            this.btnViewReports.Location = new System.Drawing.Point(585, 450);
            this.btnViewReports.Name = "btnViewReports";
            this.btnViewReports.Size = new System.Drawing.Size(75, 23);
            this.btnViewReports.TabIndex = 1;
            this.btnViewReports.Text = "View";
            this.btnViewReports.Click += new System.EventHandler(this.btnViewReports_Click);
            // 
            // btnClose
            // 
            this.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnClose.Location = new System.Drawing.Point(666, 450);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(75, 23);
            this.btnClose.TabIndex = 2;
            this.btnClose.Text = "Close";
            // 
            // btnPrintReports
            // 
            this.btnPrintReports.Location = new System.Drawing.Point(504, 450);
            this.btnPrintReports.Name = "btnPrintReports";
            this.btnPrintReports.Size = new System.Drawing.Size(75, 23);
            this.btnPrintReports.TabIndex = 3;
            this.btnPrintReports.Text = "Print";
            this.btnPrintReports.Click += new System.EventHandler(this.btnPrintReports_Click);
            // 
            // ReportsView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ClientSize = new System.Drawing.Size(752, 476);
            this.Controls.Add(this.btnPrintReports);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.btnViewReports);
            this.Controls.Add(this.ReportsTabControl);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(760, 510);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(760, 510);
            this.Name = "ReportsView";
            this.Padding = new System.Windows.Forms.Padding(10);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Reports";
            this.ultraTabPageControl1.ResumeLayout(false);
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            this.ultraTabPageControl4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ReportsTabControl)).EndInit();
            this.ReportsTabControl.ResumeLayout(false);
            this.ResumeLayout(false);

		}

		#endregion

        private UltraTabControl ReportsTabControl;
        private UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private UltraTabPageControl ultraTabPageControl1;
        private UltraTabPageControl ultraTabPageControl2;
        private UltraTabPageControl ultraTabPageControl3;
        private UltraTabPageControl ultraTabPageControl4;
        private MimeRia.Modules.Reports.AvailableReports AvailableReportsHistory;
        private MimeRia.Modules.Reports.AvailableReports AvailableReportsProduction;
        private MimeRia.Modules.Reports.AvailableReports AvailableReportsBatch;
        private MimeRia.Modules.Reports.AvailableInventoryReports AvailableReportsInventory;
        private UltraButton btnViewReports;
        private UltraButton btnClose;
        private UltraButton btnPrintReports;
        private MimeRia.Modules.Reports.BatchReportsSelector batchReportsSelector;
        private MimeRia.Modules.Reports.JobReportsSelector jobReportsSelector;
        private MimeRia.Modules.Reports.HistoryReportsSelector historyReportsSelector;
        private MimeRia.Modules.Reports.InventoryReportsSelector inventoryReportsSelector;
    }
}
