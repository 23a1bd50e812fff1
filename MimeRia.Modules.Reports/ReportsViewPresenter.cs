/*
 * Keeps one report-data entry per view tab and passes the current tab's parameters and report list
 * to the reports service for showing or printing. BuildDataIndex must fill the cache with one
 * entry per tab before UpdateReportDataCache or SetCurrentTab use an index, because both read
 * entries by position. UpdateReportDataCache merges a tab's changes and then selects that tab, so
 * ShowReports and PrintReports act on the latest cached data.
 */
using System.Collections;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.Reports.Services;
namespace MimeRia.Modules.Reports
{
	#region ReportsViewPresenter

	public class ReportsViewPresenter : bribeLioPresenterBase<IReportsView>
	{
/////////////////////////////////VARIABLES////////////////////////////////////

		#region Variables
		ArrayList tabReportDataCache = new ArrayList();
		/// <summary>
		/// Entry of the selected tab; it stays unset until SetCurrentTab runs while the cache holds
		/// entries.
		/// </summary>
		ReportDataArgs currentReportData;
		ReportsService reportService;
		#endregion////////////////

/////////////////////////////////METHODS//////////////////////////////////////

		#region Methods
		#region Methods - Overridden
		public override void OnViewReady()
		{
			base.OnViewReady();
			// Selects the first tab; this does nothing if BuildDataIndex has not yet added
			// entries.
			this.SetCurrentTab(0);
		}
		#endregion////////////////
		#region Methods - bribeLioPresenterBase 	
		public void OnCloseView()
		{
			base.CloseView();
		}
		#endregion////////////////

		#endregion////////////////
/////////////////////////////////PROPERTIES///////////////////////////////////

		#region Properties
		[ServiceDependency]
		public ReportsService ReportingService
		{
			get{return this.reportService;}
			set{this.reportService = value;}
		}

		#endregion////////////////
		public void ShowReports()
		{
			// A non-empty ParameterList takes precedence; when it has zero entries, the Parameters
			// table is sent instead.
			if (this.currentReportData.ParameterList.Count > 0)
				reportService.ShowReports(this.currentReportData.ParameterList, this.currentReportData.ReportList);
			else
				reportService.ShowReports(this.currentReportData.Parameters, this.currentReportData.ReportList);
		}

		public void PrintReports()
		{
			if (this.currentReportData.ParameterList.Count > 0)
				reportService.PrintReports(this.currentReportData.ParameterList, this.currentReportData.ReportList);
			else
				reportService.PrintReports(this.currentReportData.Parameters, this.currentReportData.ReportList);

		}


		public void UpdateReportDataCache(ReportDataArgs tabData, int currentTab)
		{
			// Only non-null parts replace the cached ones, so a tabData carrying just a ReportList
			// leaves the cached Parameters and ParameterList unchanged.
			if (tabData.Parameters != null)
			{
				ReportDataArgs cacheItem = (ReportDataArgs)tabReportDataCache[currentTab];
				cacheItem.Parameters = tabData.Parameters;
				tabReportDataCache[currentTab] = cacheItem;
			}
			if (tabData.ReportList != null)
			{
				ReportDataArgs cacheItem = (ReportDataArgs)tabReportDataCache[currentTab];
				cacheItem.ReportList = tabData.ReportList;
				tabReportDataCache[currentTab] = cacheItem;
			}
			if (tabData.ParameterList != null)
			{
				ReportDataArgs cacheItem = (ReportDataArgs)tabReportDataCache[currentTab];
				cacheItem.ParameterList = tabData.ParameterList;
				tabReportDataCache[currentTab] = cacheItem;
			}
			// Re-reads the entry so that currentReportData reflects the merged values.
			this.SetCurrentTab(currentTab);
		}

		public void SetCurrentTab(int tabIndex)
		{
			if (this.tabReportDataCache.Count > 0)
				this.currentReportData = (ReportDataArgs)this.tabReportDataCache[tabIndex];
		}

		public void BuildDataIndex(int tabCount)
		{
			for(int ctr = 0; ctr < tabCount; ctr++)
			{
				// Each tab starts from empty collections; calling this again appends further
				// entries rather than resetting the cache.
				tabReportDataCache.Add(new ReportDataArgs(new Hashtable(), new ArrayList(), new ArrayList()));
			}
		}
	}
	#endregion
}
