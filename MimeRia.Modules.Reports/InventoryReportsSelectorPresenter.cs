/*
 * Publishes the inventory report catalog to the report selector through the CAB event broker. It
 * reuses the ReportItemSelected topic of the history presenter, with the "Inventory" key and an
 * empty item ID.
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

using MimeRia.Modules.Reports.Services;

namespace MimeRia.Modules.Reports
{
	public class InventoryReportsSelectorPresenter : bribeLioPresenterBase<IReportsSelector>
	{

		public InventoryReportsSelectorPresenter()
		{
		}

		[EventPublication("topic://bribeLioEventBroker/ReportItemSelected", PublicationScope.WorkItem)]
		public event EventHandler LoadInventoryList;

		public override void OnViewReady()
		{
			base.OnViewReady();
		}

		public void OnCloseView()
		{
			CloseView();
		}

		public void LoadReportList()
		{
			LoadInventoryList(this, new SelectedItemArgs("Inventory", "", this.GetReportList()));
		}

		/// <summary>
		/// Walks the catalog from InventoryReportTypes.ISFT and returns one [Name, Description]
		/// list per prototype, the shape that LoadReportList places in SelectedItemArgs.
		/// </summary>
		protected ArrayList GetReportList()
		{
			ArrayList iReports = new ArrayList();

			IEnumerator i = InventoryReportTypes.ISFT.Enumerator();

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
	}
}
