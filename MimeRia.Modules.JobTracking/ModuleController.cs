/*
 * Controller that builds the job tracking module inside its work item: it registers the toolbar,
 * the JobTrackingWorkItem child, the context menus, the explorer bar group and the two tracking
 * views. Run's order matters, since ExtendMenu and AddViews reach JobTrackingWorkItem, which
 * AddWorkItems must add first.
 */
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.JobTracking.Constants;
using MimeRia.Modules.JobTracking.Helper;
using Infragistics.Win.UltraWinGrid;

namespace MimeRia.Modules.JobTracking
{
    public class ModuleController : WorkItemController
    {
        public override void Run()
        {
            AddServices();
            ExtendToolStrip();
            AddWorkItems();
            ExtendMenu();
            AddViews();
        }

        private void AddWorkItems()
        {
            WorkItem.WorkItems.AddNew<JobTrackingWorkItem>("JobTrackingWorkItem");
        }

        public JobTrackingWorkItem JobTrackingWorkItem
        {
            // Looks the child up by the ID AddWorkItems gave it, on every access.
            get { return WorkItem.WorkItems.Get<JobTrackingWorkItem>("JobTrackingWorkItem"); }
        }

        private void AddServices()
        {
        }

        private void ExtendMenu()
        {
            ShellService.BuildContextMenu("TrackingTree");
            ShellService.BuildContextMenu("ProcessTrackingGrid");
            JobTrackingWorkItem.SmartParts.AddNew<TrackingNavigationView>("TrackingNavigationView");

            // Ties the explorer bar group to the TrackingNavigationView part and to the
            // TrackingClick command handled by JobTrackingWorkItem.
            ShellService.AddGroupToExplorerBarWorkspace("JobTracking",
                                            "TrackingNavigationView",
                                            "TrackingClick",
                                            "JobTrackingWorkItem");
        }

        private void ExtendToolStrip()
        {
            WorkItem.ShellService.BuildToolBar("JobTracking");            
        }

        private void AddViews()
        {
            // These IDs are the names setTabWorkspace passes to SmartParts.Get.
            JobTrackingWorkItem.SmartParts.AddNew<ProcessTrackingView>("ProcessTrackingView");
            JobTrackingWorkItem.SmartParts.AddNew<JobProcessTrackingView>("JobProcessTrackingView");
        }        
    }
}
