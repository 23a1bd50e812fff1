/*
 * A Windows Forms dialog lets the user tick reports in a fixed checkbox list and view or print
 * them for the current job through an injected reports service. The View and Print buttons read
 * the job ID from the ReportsWorkItem, collect the checked report names and build one parameter
 * table per name holding that ID. Loading the form unchecks every item.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Reports
{
	[Microsoft.Practices.CompositeUI.SmartParts.SmartPart()]
	public class DesignReportsView : bribeLioViewBase
	{
		private Services.ReportsService reportService;
		/// <summary>
		/// The CompositeUI container sets this property when it builds the view, and both button
		/// handlers call the service through it.
		/// </summary>
		[Microsoft.Practices.CompositeUI.ServiceDependency()]
		public Services.ReportsService ReportingService
		{
			get 
			{
				return this.reportService;
			}
			set 
			{
				this.reportService = value;
			}
		}

		private void showReport(string jobID)
		{
			reportService.ShowReports(GetparamList(jobID), GetReportList());
		}
		private void printReport(string jobID)
        {
            // Printing is skipped when nothing is checked; viewing has no such check.
            if (GetReportList().Count>0)
            {
                reportService.PrintReports(GetparamList(jobID), GetReportList());
            }
           
		}
        protected System.Collections.ArrayList GetReportList()
        {
            ArrayList ReportList = new ArrayList();
            // The collection is walked in order, and i indexes the list items, so the nth
            // prototype is compared with the nth list item.
            SYREVANPrototypeCollection sftc = DesignReportTypes.ISFT;

            IEnumerator myEnum = sftc.Enumerator();
            int i = 0;
            while (myEnum.MoveNext())
            {
                SYREVANPrototype sftp = (SYREVANPrototype)myEnum.Current;

                // A name is added only when that item is checked and its Key equals the
                // prototype's Name; for example, a checked item 1 keyed "LinearFtgbyProduct"
                // matches a second prototype of that name.
                if (LVReports.Items[i].CheckState == CheckState.Checked && LVReports.Items[i].Key == sftp.Name)
                {
                    ReportList.Add(sftp.Name);
                   
                }
              
                i++;
            }
            return ReportList;
           
           
        }

        protected ArrayList GetparamList(string jobID)
        {
            Hashtable h = null;
            ArrayList paramList = new ArrayList();

            string par = "MaterialListID";
            // One table is made per checked report, so both lists line up by position; two checked
            // reports give two tables, each mapping "MaterialListID" to jobID.
            for (int i = 0; i <= GetReportList().Count - 1; i++)
            {
                h = new Hashtable();
                h.Add(par, jobID);

                paramList.Add(h);
            }
            return paramList;
        }
 

		#region Constructors

		/// <summary>
		/// Constructor 
		/// </summary>
		public DesignReportsView()
		{
			// This call is required by the Win Form Designer.
			InitializeComponent();
		}

		#endregion

		#region Event Handlers

		private void BtnClose_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}

		private void BtnView_Click(object sender, System.EventArgs e)
		{
			showReport(GetSelectedJobID());
		}

		private void BtnPrint_Click(object sender, System.EventArgs e)
		{
			printReport(GetSelectedJobID());
		}

		private void DesignReportsView_Load(object sender, System.EventArgs e)
		{
            
            resetReportCheckBox();
           
		}
        private void resetReportCheckBox()
        {
            for (int i = 0; i <= this.LVReports.Items.Count - 1; i++)
            {
                LVReports.Items[i].CheckState = CheckState.Unchecked;
            }
        
        }
        private string GetSelectedJobID()
        {
            // The job ID is the current node of the work item registered as "ReportsWorkItem".
            ReportsWorkItem wi = bribeLioWorkItem.WorkItems.Get<ReportsWorkItem>("ReportsWorkItem");
            return wi.CurrentNodeID();
        }
     
		#endregion

		#region Dispose

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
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
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			Infragistics.Win.UltraWinListView.UltraListViewItem LVReports_Item = new Infragistics.Win.UltraWinListView.UltraListViewItem("POS Gain Report", null, null);
			Infragistics.Win.UltraWinListView.UltraListViewItem LVReports_Item2 = new Infragistics.Win.UltraWinListView.UltraListViewItem("POS Items Report", null, null);
			Infragistics.Win.UltraWinListView.UltraListViewItem LVReports_Item3 = new Infragistics.Win.UltraWinListView.UltraListViewItem("Detailed Material List", null, null);
			Infragistics.Win.UltraWinListView.UltraListViewItem LVReports_Item4 = new Infragistics.Win.UltraWinListView.UltraListViewItem("Detailed Material List with Operations", null, null);
			this.LVReports = new Infragistics.Win.UltraWinListView.UltraListView();
			this.BtnView = new Infragistics.Win.Misc.UltraButton();
			this.BtnClose = new Infragistics.Win.Misc.UltraButton();
			this.BtnPrint = new Infragistics.Win.Misc.UltraButton();
			((System.ComponentModel.ISupportInitialize)(this.LVReports)).BeginInit();
			this.SuspendLayout();
			// 
			// LVReports
			// 
			this.LVReports.Dock = System.Windows.Forms.DockStyle.Top;
			LVReports_Item.Key = "POSGainXref";
			LVReports_Item2.Key = "LinearFtgbyProduct";
			LVReports_Item3.Key = "DetailedMaterialList";
			LVReports_Item4.Key = "OperationList";
			this.LVReports.Items.AddRange(new Infragistics.Win.UltraWinListView.UltraListViewItem[] {
            LVReports_Item,
            LVReports_Item2,
            LVReports_Item3,
            LVReports_Item4});
			this.LVReports.Location = new System.Drawing.Point(10, 10);
			this.LVReports.Name = "LVReports";
			this.LVReports.Size = new System.Drawing.Size(303, 173);
			this.LVReports.TabIndex = 0;
			this.LVReports.Text = "ultraListView1";
			this.LVReports.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List;
			this.LVReports.ViewSettingsList.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox;
			this.LVReports.ViewSettingsList.ColumnWidth = 250;
			this.LVReports.ViewSettingsList.ImageSize = new System.Drawing.Size(0, 0);
			// 
			// BtnView
			// 
			this.BtnView.Location = new System.Drawing.Point(157, 197);
			this.BtnView.Name = "BtnView";
			this.BtnView.Size = new System.Drawing.Size(75, 23);
			this.BtnView.TabIndex = 1;
			this.BtnView.Text = "View";
			this.BtnView.Click += new System.EventHandler(this.BtnView_Click);
			// 
			// BtnClose
			// 
			this.BtnClose.Location = new System.Drawing.Point(238, 197);
			this.BtnClose.Name = "BtnClose";
			this.BtnClose.Size = new System.Drawing.Size(75, 23);
			this.BtnClose.TabIndex = 3;
			this.BtnClose.Text = "Close";
			this.BtnClose.Click += new System.EventHandler(this.BtnClose_Click);
			// 
			// BtnPrint
			// 
			this.BtnPrint.Location = new System.Drawing.Point(76, 197);
			this.BtnPrint.Name = "BtnPrint";
			this.BtnPrint.Size = new System.Drawing.Size(75, 23);
			this.BtnPrint.TabIndex = 4;
			this.BtnPrint.Text = "Print";
			this.BtnPrint.Click += new System.EventHandler(this.BtnPrint_Click);
			// 
			// DesignReportsView
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(323, 232);
			this.Controls.Add(this.BtnPrint);
			this.Controls.Add(this.BtnClose);
			this.Controls.Add(this.BtnView);
			this.Controls.Add(this.LVReports);
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "DesignReportsView";
			this.Padding = new System.Windows.Forms.Padding(10);
			this.ShowIcon = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Job Reports";
			this.Load += new System.EventHandler(this.DesignReportsView_Load);
			((System.ComponentModel.ISupportInitialize)(this.LVReports)).EndInit();
			this.ResumeLayout(false);
		}
		#endregion

        private IContainer components;

		#endregion

        /// <summary>
        /// Item keys set in InitializeComponent must equal prototype names for GetReportList to
        /// select them.
        /// </summary>
        private Infragistics.Win.UltraWinListView.UltraListView LVReports;
        private Infragistics.Win.Misc.UltraButton BtnView;
        private Infragistics.Win.Misc.UltraButton BtnClose;
        private Infragistics.Win.Misc.UltraButton BtnPrint;

	}
}
