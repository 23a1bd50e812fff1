/*
 * Connects a report selector view to the CAB event broker. LoadReportList and ClearReportList
 * raise JobSelected with a job ID and either the job report catalogue from JobReportTypes or an
 * empty list, and UpdateReportData raises ReportDataChanged. GetCompletedJobList pulls jobs from
 * the injected ReportsService, orders them by last batch date and keeps those inside a date
 * window. Lists go out as ArrayLists of two-string ArrayLists.
 */
using System;
using System.Collections;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Modules.Reports.Services;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Jobs.Interface;



namespace MimeRia.Modules.Reports {
	public class JobReportsSelectorPresenter: bribeLioPresenterBase<IReportsSelector>
	{

		//Events
		#region define & implement ReportService Proxy events
		[EventPublication("topic://bribeLioEventBroker/ReportItemSelected", Microsoft.Practices.CompositeUI.EventBroker.PublicationScope.WorkItem)]
		public event EventHandler JobSelected;
		[EventPublication("topic://bribeLioEventBroker/ReportDataChanged", Microsoft.Practices.CompositeUI.EventBroker.PublicationScope.WorkItem)]
		public event EventHandler ReportDataChanged;
		#endregion

		public override void OnViewReady() {
			base.OnViewReady ();
		}

		public void OnCloseView() {
			CloseView();
		}
		#region ReportingService dependency declaration
		ReportsService reportService;
		/// <summary>
		/// CAB sets this when the presenter is built up, so GetCompletedJobList only works after
		/// that injection.
		/// </summary>
		[ServiceDependency]
		public ReportsService ReportingService {
			get {return reportService; }
			set { reportService = value; }
		}
		#endregion

		JobEntityCollection jec;

		public void LoadReportList( string jobID ) {
			this.JobSelected( this, new SelectedItemArgs( "Job", jobID, GetReportList () ) );
		}
		/// <summary>
		/// Uses the same topic as LoadReportList but sends an empty list, so subscribers see the
		/// job with no reports on offer.
		/// </summary>
		public void ClearReportList( string jobID ) {
			this.JobSelected( this, new SelectedItemArgs( "Job", jobID, new ArrayList() ) );
		}
		public void UpdateReportData( Hashtable parms ) {
			this.ReportDataChanged( this, new ReportDataArgs( parms, null, null ) );
		}
		public ArrayList GetCompletedJobList( DateTime minDate, DateTime maxDate ) {
			ArrayList retVal = new ArrayList();
			jec = reportService.GetJobList();
			MimeRia.Infrastructure.JalriTo.JobEntity[] jobEntities = jec.JobEntities;
			// Array.Sort reorders the array returned by JobEntities in place, ascending by
			// LastBatchedDate. The sort is unstable, so jobs with equal dates may come out in any
			// order.
			Array.Sort( jobEntities, JecBatchDateComparer.GetInstance() );
            foreach (MimeRia.Infrastructure.JalriTo.JobEntity je in jobEntities)
            {
                if (PassesFilter(je, minDate, maxDate))
                {
                    ArrayList item = new ArrayList();
                    item.Add(je.JobID.ToString());
                    item.Add(je.MaterialListName.ToString());
                    retVal.Add(item);
                }
            }
			return retVal;
		}
		protected bool PassesFilter( JobEntity job, DateTime minDate, DateTime maxDate ) {
			// The window is half-open: a job batched exactly at minDate is kept and one batched
			// exactly at maxDate is dropped. For example, with min 08:00 and max 16:00, a 16:00
			// batch falls outside.
			bool retVal = (job.LastBatchedDate >= minDate && job.LastBatchedDate  < maxDate );
			return retVal;
		}

		#region get reports
		protected ArrayList GetReportList() {
			ArrayList reportList = new ArrayList();
			// Walks the items reachable from JobReportTypes' shared support. Each Current must be
			// a SYREVANPrototype, or the cast throws InvalidCastException.
			System.Collections.IEnumerator availableReports = JobReportTypes.ISFT.Enumerator();
			while ( availableReports.MoveNext() ) {
				ArrayList report = new ArrayList();
                MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.SYREVANPrototype reportElement = (MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.SYREVANPrototype)availableReports.Current;
				report.Add( reportElement.Name );
				report.Add( reportElement.Description );
				reportList.Add( report );
			}
			return reportList;
		}
		#endregion
		#region Comparer Class
		internal class JecBatchDateComparer: System.Collections.IComparer {
			protected JecBatchDateComparer() {
			}

			public static JecBatchDateComparer GetInstance() {
				return new JecBatchDateComparer();
			}
			/// <summary>
			/// Both arguments must be JobEntity instances. The result follows DateTime.CompareTo,
			/// so an earlier LastBatchedDate sorts first.
			/// </summary>
			int IComparer.Compare ( object x, object y) {
				MimeRia.Infrastructure.JalriTo.JobEntity leftItem = (MimeRia.Infrastructure.JalriTo.JobEntity) x;
				MimeRia.Infrastructure.JalriTo.JobEntity rightItem = (MimeRia.Infrastructure.JalriTo.JobEntity) y;
				return leftItem.LastBatchedDate.CompareTo( rightItem.LastBatchedDate );
			}
		}
		#endregion	
	}
}
