/*
 * Lists production runs whose production time falls in a date window, and builds the report list
 * for a chosen run. The view calls GetProdRunList to fill its run list, then LoadReportList or
 * ClearReportList; these raise ProdRunSelected through the CAB event broker at WorkItem scope,
 * which carries the run ID and its report pairs. Each report pair is a two-element ArrayList. The
 * standard types and the matching outfeed job types are merged and sorted on element [1].
 */
using System;
using System.Collections;
using System.Data;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;

using OrmLib;
using MimeRia.Infrastructure.Interface;

using MimeRia.Infrastructure.JalriTo;
using MimeRia.Modules.Reports.Services;

using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;


namespace MimeRia.Modules.Reports
{
	public class BatchReportsSelectorPresenter : bribeLioPresenterBase<IReportsSelector>
	{
		#region Private Fields
		private ReportsService reportService;
		/// <summary>
		/// Replaced on every GetProdRunList call with the full unfiltered run collection.
		/// </summary>
		private ProductionRunCollection prc;
		#endregion

		#region Events
		[EventPublication("topic://bribeLioEventBroker/ReportItemSelected", Microsoft.Practices.CompositeUI.EventBroker.PublicationScope.WorkItem)]
		public event EventHandler ProdRunSelected;

		[EventPublication("topic://bribeLioEventBroker/ReportDataChanged", Microsoft.Practices.CompositeUI.EventBroker.PublicationScope.WorkItem)]
		public event EventHandler ReportDataChanged;
		#endregion

		#region bribeLioPresenterBase Overrides
		public override void OnViewReady() 
		{
			base.OnViewReady();
		}

		#endregion

		public void OnCloseView()
		{
			base.CloseView();
		}


		#region Service Dependencies
		[ServiceDependency] 
		public ReportsService ReportingService
		{ 
			get { return reportService; } 
			set { reportService = value; } 
		}
		#endregion

		public void LoadReportList(string prodRunID)
		{
			// Builds the report list before raising, so service calls for the run's jobs happen on
			// every selection.
			ProdRunSelected(this, new SelectedItemArgs("Batch", prodRunID, GetReportList(prodRunID)));
		}

		public void ClearReportList(string prodRunID)
		{
			// Raises the same event with an empty list, so listeners see the run ID with no
			// reports.
			ProdRunSelected(this, new SelectedItemArgs("Batch", prodRunID, new ArrayList()));
		}

		public void UpdateReportData(Hashtable parms)
		{
			// Only the parameter table is passed; the other two argument slots stay null.
			ReportDataChanged(this, new ReportDataArgs(parms, null, null));
		}

		public ArrayList GetProdRunList(DateTime minDate, DateTime maxDate)
		{
			ArrayList prodRunList = new ArrayList();
			
			// Get List of all Production Runs
			prc = reportService.GetProductionRunList();

			// Filter the List
			foreach(ProductionRun prodRun in prc.SortByProductionDateTime(SortDirection.ASC))
			{
				if (PassesFilter(prodRun, minDate, maxDate))
				{
					ArrayList al = new ArrayList();
					al.Add(prodRun.ProductionRunID.ToString());
					// Element [0] is the ID used later as prodRunID; element [1] is display text.
					al.Add(prodRun.ProductionRunName + " - " + prodRun.ProductionDateTime.ToString());
					prodRunList.Add(al);
				}
			}
			
			return prodRunList;
		}


		/// <summary>
		/// The range is half-open: a run at exactly minDate passes, one at exactly maxDate does
		/// not.
		/// </summary>
		protected bool PassesFilter(ProductionRun prodRun, DateTime minDate, DateTime maxDate)
		{
			// Check Date Range
			if (prodRun.ProductionDateTime >= minDate && prodRun.ProductionDateTime < maxDate)
				return true;
			else
				return false;
		}

		protected ArrayList GetReportList(string prodRun)
		{
			ArrayList reportList = new ArrayList();
			IEnumerator reports = ProductionReportTypes.ISFT.Enumerator();
			while (reports.MoveNext())
			{
				ArrayList report = new ArrayList();
				SYREVANPrototype _prototype = (SYREVANPrototype)reports.Current;
				report.Add(_prototype.Name);
				report.Add(_prototype.Description);
				reportList.Add(report);
			}
			
			// reportList is filled in place by the outfeed step and returned from there.
			return GetOutfeedReportList(reportList, prodRun);
		}


		protected ArrayList GetOutfeedReportList(ArrayList reportList, string prodRun)
		{
			// Add Outfeed Job Reports
			ArrayList outfeedReportList = new ArrayList();
			DataTable reports = reportService.GetJobsForProductionRun(prodRun);
			foreach (DataRow report in reports.Rows)
			{
				// Column 1 of each job row is cast to string and matched case-insensitively; rows
				// with no match are skipped.
				SYREVANPrototype _prototype = (SYREVANPrototype)OutfeedProductionReportTypes.ISFT.MatchStringCaseInsensitive((string)report[1]);
				// Duplicates are detected by Description, so several jobs of one outfeed type add
				// a single entry.
				if (_prototype != null && !outfeedReportList.Contains(_prototype.Description))
				{
					outfeedReportList.Add(_prototype.Description);
					ArrayList rptDet = new ArrayList();
					rptDet.Add(_prototype.Name);
					// Outfeed entries carry Tag as element [1], so they sort by Tag while standard
					// entries sort by Description.
					rptDet.Add((string)_prototype.Tag);
					reportList.Add(rptDet);
				}
			}
			reportList.Sort(ReportNameComparer.GetInstance());

			return reportList;
		}

		/// <summary>
		/// Only GetInstance can create one, because the constructor is protected; each call returns
		/// a new instance.
		/// </summary>
		internal class ReportNameComparer : IComparer
		{
			#region Object Factory
			protected ReportNameComparer() {}

			public static ReportNameComparer GetInstance()
			{
				return new ReportNameComparer();
			}
			#endregion

			#region IComparer Members

			int IComparer.Compare(object x, object y)
			{
				ArrayList reportX = (ArrayList)x;
				ArrayList reportY = (ArrayList)y;

				// Compares element [1] with String.CompareTo, which uses the current culture.
				string stringX = (string)reportX[1];
				string stringY = (string)reportY[1];

				return (stringX.CompareTo(stringY));
			}

			#endregion
		}
	}
}
