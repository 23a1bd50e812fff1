using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface.Services;
using Infragistics.Win.UltraWinListView;
using System.Text;
using MimeRia.Modules.Reports.Services;
using Infragistics.Win.Misc;

namespace MimeRia.Modules.Reports
{
	/// <summary>
	/// Summary description for AvailableInventoryReports.
	/// </summary>
	public class AvailableInventoryReports : AvailableReports
	{
		private System.ComponentModel.IContainer components = null;
		private RenvoRaConfigService cutConfigService = null;
		
		/// <summary>
		/// Publishing ReportDataChanged event so presenter can update report data if list changed
		/// </summary>
		[EventPublication("topic://bribeLioEventBroker/ReportDataChanged", PublicationScope.WorkItem)]
        public override event EventHandler ReportDataChanged;
		
		/// <summary>
		/// AvailableInventoryReports constructor
		/// </summary>
		public AvailableInventoryReports()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

        /// <summary>
        /// Publishes the selected reports together with their location parameters
        /// </summary>
        protected override void UpdateReportData()
        {
            // The locations list is built in step with the reports list, so locations[i] belongs
            // to reports[i].
            ArrayList reports = GetSelectedReports();
            
            ArrayList locations = new ArrayList();

            for(int i = 0; i < reports.Count; i++)
            {
                // Only the InventorySummary report reads InventorySummaryLocations. Every other
                // selected key uses InventoryReportLocations.
                if(reports[i].Equals(InventoryReportTypes.InventorySummary.Name.ToString()))
                {
                    locations.Add(GetLocationParameters(Configs.InventorySummaryLocations.Name));
                }
                else
                {
                    locations.Add(GetLocationParameters(Configs.InventoryReportLocations.Name));
                }
            }
            
            // Raises the event declared in this class, so subscribers receive the location tables
            // along with the report keys.
            this.ReportDataChanged(this, new ReportDataArgs(null, locations, reports));
        }

        /// <summary>
        /// Service dependency for CutConfigService
        /// </summary>
        [ServiceDependency()]
        public RenvoRaConfigService CutConfigService
        {
            get{return cutConfigService;}
            set{cutConfigService = value;}
        }

        /// <summary>
        /// Returns a one-entry table keyed "Locations" that holds the quoted location list.
        /// </summary>
        private Hashtable GetLocationParameters(string locationConfig) 
        {
            string locations;
            Hashtable location = new Hashtable();
            // NewValue of the configuration setting is the value used.
            locations = this.CutConfigService.GetConfigValue(locationConfig).NewValue;
            locations = this.ConvertLocation(locations);
            location.Add("Locations", locations);
            return location;
        }
        
        /// <summary>
        /// Turns "A1, B2" into "'A1','B2'". All spaces are removed, including any inside a name. An
        /// empty setting gives "''".
        /// </summary>
        private string ConvertLocation(string locations)
        {
            string [] locArray;
            StringBuilder loc = new StringBuilder ();
            string location = locations.Replace(" ","");
            locArray = location.Split(System.Convert.ToChar(","));
            for(int i=0; i< locArray.Length; i++)
            {
                loc.Append("'" + locArray[i] + "',");
            }
            location = loc.ToString();
            // Drops the trailing comma. Split always yields at least one element, so a comma is
            // always found.
            location = location.Substring(0,location.LastIndexOf(","));
            return location;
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
			this.components = new System.ComponentModel.Container();
		}
		#endregion
	}
}
