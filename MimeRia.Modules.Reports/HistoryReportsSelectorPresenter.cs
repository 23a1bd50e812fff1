/*
 * Drives the history report selector, filling product and production-run choices from the injected
 * ReportsService and publishing results through the CAB event broker. LoadReportList publishes the
 * chosen run IDs with the HistoryReportTypes catalog as name/description pairs, and
 * ClearReportList publishes the same topic with an empty list. UpdateReportData publishes report
 * parameters on a second topic, and both topics are scoped to the WorkItem.
 */
using System;
using System.Collections;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;

using Infragistics.Win.UltraWinListView;
using Infragistics.Win.UltraWinTabControl;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

using System.Data;
using MimeRia.Modules.Reports.Services;

namespace MimeRia.Modules.Reports
{
	public class HistoryReportsSelectorPresenter : bribeLioPresenterBase<IReportsSelector>
	{

		public HistoryReportsSelectorPresenter()
		{
		}

		[EventPublication("topic://bribeLioEventBroker/ReportItemSelected", PublicationScope.WorkItem)]
		public event EventHandler ProdRunSelected;

		[EventPublication("topic://bribeLioEventBroker/ReportDataChanged", PublicationScope.WorkItem)]
		public event EventHandler ReportDataChanged;

		public override void OnViewReady()
		{
			base.OnViewReady();
		}

		public void OnCloseView()
		{
			CloseView();
		}

		/// <summary>
		/// CAB's ObjectBuilder sets this when it builds the presenter, and GetProductList and
		/// GetProdRunList read reportService, so they need it in place.
		/// </summary>
		[ServiceDependency]
		public ReportsService ReportingService
		{
			get 
			{ 
				return reportService; 
			}
			set
			{
				reportService = value;
			}
		}

		public void LoadReportList(string prodRunIDs)
		{
			ProdRunSelected(this, new SelectedItemArgs("History", prodRunIDs, this.GetReportList()));
		}

		public void ClearReportList(string prodRunID)
		{
			ProdRunSelected(this, new SelectedItemArgs("History", prodRunID, new ArrayList()));
		}

		public void UpdateReportData(Hashtable parms)
		{
			ReportDataChanged(this, new ReportDataArgs(parms, null, null));
		}

		public DataTable GetProductList()
		{
			return reportService.GetProductList();
		}

		/// <summary>
		/// Returns one two-element list per accepted row, holding the int ID from column 0 and the
		/// text "column 1 - column 2". Columns 0 to 2 must hold int, string and DateTime, or the
		/// casts throw.
		/// </summary>
		public ArrayList GetProdRunList(string productID, DateTime minDate, DateTime maxDate, int maxRecords)
		{
			ArrayList o = new ArrayList();

			DataTable dtProdRuns = reportService.GetProductionRunListByProduct(productID);

			foreach (DataRow dr in dtProdRuns.Rows)
			{
				DateTime prodRunDt = (DateTime)dr[2];

				if ( PassesFilter(prodRunDt, minDate, maxDate, maxRecords, o.Count) )
				{
					ArrayList a = new ArrayList();
					a.Add((int)dr[0]);
					a.Add((string)dr[1] + " - " + ((DateTime)dr[2]).ToString());
					o.Add(a);
				}
					
			}

			return o;
		}

		public void PromptUser(string msg)
		{
			IiLevelMessageBoxService msgBox = bribeLioWorkItem.Services.Get<IiLevelMessageBoxService>();
			msgBox.ShowDialog(msg);
		}

		/// <summary>
		/// With maxRecords 3, the first three rows pass and every later row fails whatever its
		/// date. With -1, only rows where minDate &lt;= date &lt; maxDate pass, so a run exactly at
		/// maxDate is dropped.
		/// </summary>
		protected bool PassesFilter(DateTime prodRunDT, DateTime minDate, DateTime maxDate, int maxRecords, int currentCount)
		{
			//if maxRecords is not negative, we dont filter on dates

			if ( maxRecords >= 0 )
				return currentCount<maxRecords;
			else
				return ( (prodRunDT>=minDate) && (prodRunDT<maxDate) );
		}

		protected ArrayList GetReportList()
		{
			ArrayList iReports = new ArrayList();

			IEnumerator i = HistoryReportTypes.ISFT.Enumerator();

			while (i.MoveNext())
			{
				SYREVANPrototype j = (SYREVANPrototype)i.Current;
				ArrayList k = new ArrayList();
				k.Add(j.Name);
				k.Add(j.Description);

				iReports.Add(k);
	
			}
		
			return iReports;
		}

		private ReportsService reportService;
	}
}
