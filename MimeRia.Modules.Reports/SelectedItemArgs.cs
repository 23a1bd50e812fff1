/*
 * Event data carrying a selected item's identifier, its report type and a list of reports, all set
 * by the constructor and exposed as public fields.
 */
using System.Collections;
using System;

namespace MimeRia.Modules.Reports
{
	public class SelectedItemArgs : EventArgs
	{
		#region Properties

		#region Properties - SelectedItemID
		public string SelectedItemID;
		#endregion

		#region Properties - ReportType
		public string ReportType;
		#endregion

		#region Properties - ReportList
		public System.Collections.ArrayList ReportList;
		#endregion

		#endregion


		public SelectedItemArgs(string reportType, string selectedItemID, System.Collections.ArrayList reportList)
		{
			this.ReportType = reportType;
			this.SelectedItemID = selectedItemID;
			this.ReportList = reportList;
		}
	}
}
