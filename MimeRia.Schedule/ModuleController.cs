using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.JobScheduling;

namespace MimeRia.Schedule
{
    public class ModuleController : WorkItemController
    {
        /// <summary>
        /// The work item comes first: the navigation view and its presenter reach it by name.
        /// </summary>
        public override void Run()
        {
            ExtendToolStrip();
            AddWorkItems();
            ExtendMenu();
        }

        private void AddWorkItems()
        {
            WorkItem.WorkItems.AddNew<JobSchedulingWorkItem>("JobSchedulingWorkItem");
        }

        public JobSchedulingWorkItem JobSchedulingWorkItem
        {
            get { return WorkItem.WorkItems.Get<JobSchedulingWorkItem>("JobSchedulingWorkItem"); }
        }

        private void ExtendToolStrip()
        {
            WorkItem.ShellService.BuildToolBar("Schedule");
        }

        /// <summary>
        /// The navigation view is the Schedule group of the explorer bar; selecting the group fires
        /// "ScheduleClick", which shows the calendar view on the right.
        /// </summary>
        private void ExtendMenu()
        {
            JobSchedulingWorkItem.SmartParts.AddNew<ScheduleNavigationView>("ScheduleNavigationView");
            ShellService.AddGroupToExplorerBarWorkspace("Schedule", "ScheduleNavigationView", "ScheduleClick");
        }
    }
}
