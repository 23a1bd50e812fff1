/*
 * Presents workflow process groups in a job-tracking view. The groups are fetched lazily from the
 * injected workflow service, sorted by group ID and cached. When the process tree is refreshed
 * through the event broker, the cache is rebuilt and the check marks carried by the event are
 * copied onto it before the view redraws its grid. Filter changes are passed straight to the view.
 */
#region Using Directives
using System;
using System.Collections;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using System.Collections;
using MimeRia.Modules.SharedServices.Services.Interface;
#endregion
namespace MimeRia.Modules.JobTracking
{
	public class ProcessTrackingViewPresenter : bribeLioPresenterBase<IProcessTrackingView>
	{
		/// <summary>
		/// Null means not loaded yet: the property getter fills it on first read, and the refresh
		/// handler overwrites it.
		/// </summary>
		ProcessGroupCollection processGroupCollection = null;

		#region Services
		private IWorkflowService workflowService;
		/// <summary>
		/// The CompositeUI object builder sets this when the presenter is built, so it is null
		/// before injection.
		/// </summary>
		[ServiceDependency]
		public IWorkflowService WorkflowService
		{
			get { return workflowService; }
			set { workflowService = value; }
		}
		#endregion
		
		public ProcessGroupCollection ProcessGroupCollection
		{
			get
			{
				if (processGroupCollection == null)
				{
					processGroupCollection = this.getProcessGroupCollection();
				}
				return processGroupCollection;
			}
			set
			{
				processGroupCollection = value;
			}
		}

		#region Event Handlers

		public override void OnViewReady()
		{
			base.OnViewReady();
		}
		public void OnCloseView()
		{
			CloseView();
		}
		
		#endregion

		#region Common Functions
		public JobTrackingWorkItem JobTrackingWorkItem
		{
			// Looks up the child work item registered under the key "JobTrackingWorkItem" on the
			// base work item.
			get { return ((WorkItem)bribeLioWorkItem).WorkItems.Get<JobTrackingWorkItem>("JobTrackingWorkItem"); }
		}
		
		#endregion
		
		#region Methods

		public JobCollection GetJobCollection()
		{
			return WorkflowService.GetJobCollection();
		}
		#region Find Methods

		public String FindProcessGroupByProcessId(int processGroupID)
		{
			// Asks the service again on every call instead of using the cached collection, and
			// returns an empty string when no ID matches.
			ProcessGroupCollection processGroups = workflowService.GetProcessGroupCollection();

			foreach (ProcessGroup processGroup in processGroups)
			{
				if (processGroup.ProcessGroupID == processGroupID)
				{
					return  processGroup.ProcessGroupName;
				}
			}
			return String.Empty; 
		}
		#endregion
		
		#region EventSubscription
		[EventSubscription("topic://bribeLioEventBroker/ProcessTreeRefeshed")]
		public void ProcessTreeRefreshed(Object sender, EventArgs e)
		{
			// The reload must come first so that the check states below are copied onto the fresh
			// objects, not the stale ones.
			this.processGroupCollection = this.getProcessGroupCollection();
			// The cast requires the event to carry an EventArgs wrapping a ProcessGroupCollection.
			ProcessGroupCollection handlerProcessGroupCollection = ((MimeRia.Infrastructure.Interface.EventArgs<MimeRia.Infrastructure.Interface.BusinessEntities.ProcessGroupCollection>)e).Data;
			this.ProcessGroupCollection= this.SyncUpCheckStatusOnProcessGroups(handlerProcessGroupCollection);
			View.RefreshProcessGrid();
		}

		[EventSubscription("topic://bribeLioEventBroker/ProcessTreeFilterChanged")]
		public void ProcessTreeFilterChanged(Object sender, EventArgs e)
		{
			this.View.ProcessTreeNodeClicked();
		}
		#endregion


		#endregion


		#region Process and Processgroup methods
		
		protected ProcessGroupCollection SyncUpCheckStatusOnProcessGroups(ProcessGroupCollection processGroups)
		{
			ProcessGroup tempProcessGroup = null;

			// Each cached group is matched to an incoming group by name, and its group-level and
			// process-level check marks are taken from that match.
			foreach (ProcessGroup processGroup in this.ProcessGroupCollection)
			{
				tempProcessGroup=this.findProcessGroupByName(processGroups,processGroup.ProcessGroupName);
				processGroup.IsChecked=tempProcessGroup.IsChecked;
				this.SyncUpCheckStatusOnProcesses(tempProcessGroup,processGroup);
			}
			return this.ProcessGroupCollection;

		}
		
		protected ProcessGroup findProcessGroupByName(ProcessGroupCollection processGroups, String processGroupName)
		{
			foreach (ProcessGroup processGroup in processGroups)
			{
				if (processGroup.ProcessGroupName==processGroupName)
				{
					return processGroup;
				}
			}
			return null;
		}

		protected ProcessGroup SyncUpCheckStatusOnProcesses(ProcessGroup processGroup, ProcessGroup thisProcessGroup)
		{
			// Processes are paired by position, not by ID, so both groups are expected to list
			// their processes in the same order.
			for(int i=0;i<processGroup.ProcessCollection.Count;i++)
			{
				Process process = processGroup.ProcessCollection[i] as Process;
				Process thisProcess = thisProcessGroup.ProcessCollection[i] as Process;

				thisProcess.IsChecked = process.IsChecked;
			}

			return thisProcessGroup;
		}

		protected ProcessGroupCollection getProcessGroupCollection()
		{
			ProcessGroupCollection newProcessGroupCollection = WorkflowService.GetTrackingProcessGroups();

			ProcessGroupCollection processGroupCollection = new ProcessGroupCollection();
			// Sorts the IDs, then rebuilds the list in that order; for example, IDs 7, 2, 5 from
			// the service come out as 2, 5, 7.
			ArrayList idList = new ArrayList();
			foreach (ProcessGroup processGroup in newProcessGroupCollection)
			{
				idList.Add(processGroup.ProcessGroupID);
			}
			idList.Sort();
			foreach (int id in idList)
			{
				foreach (ProcessGroup processGroup in newProcessGroupCollection)
				{
					if (processGroup.ProcessGroupID == id) processGroupCollection.Add(processGroup);
				}
			}
			// Writing through the property also updates the cache when this is called directly
			// rather than from the getter.
			this.ProcessGroupCollection = processGroupCollection;
			return processGroupCollection;

		}

		#endregion
	}
}
