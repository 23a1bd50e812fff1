/*
 * Starts the jobs module when the module loads. Run creates the "JobsWorkItem" child, builds and
 * shows the Jobs menus and toolbar, adds the explorer bar group, then registers the views and
 * shows the default tab. The JobsWorkItem property looks the child up by name, so AddWorkItems
 * must run before ExtendMenu and AddViews use it.
 */
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using Infragistics.Shared;
using MimeRia.Infrastructure.Interface.Services;
using Infragistics.Win;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.Helper;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Modules.Jobs.Interface.Services;

namespace MimeRia.Modules.Jobs
{
    public class ModuleController : WorkItemController
    {
        #region Run

        //Entry point of the Module
        public override void Run()
        {
            AddServices();
            AddWorkItems();
            ExtendToolStrip();
            ExtendMenu();
            AddViews();
        }

        private void AddWorkItems()
        {
            this.WorkItem.WorkItems.AddNew<JobsWorkItem>("JobsWorkItem");
        }

        public JobsWorkItem JobsWorkItem
        {
            get
            {
                return WorkItem.WorkItems.Get<JobsWorkItem>("JobsWorkItem");
            }
        }

        #endregion

        #region Methods
        //Add Additional Services to the Module
        //This is empty since there is no services added for this module.
        private void AddServices()
        {
        }

        private void ExtendMenu()
        {
            JobsWorkItem.SmartParts.AddNew<JobsNavigationBar>("JobNavigationBar");
            // The group is tied to the JobClick command, so selecting it runs the work item's
            // workSpace_GroupClick handler.
            ShellService.AddGroupToExplorerBarWorkspace("Jobs", "JobNavigationBar", Constants.CommandNames.JobClick, "JobsWorkItem");
        }

        private void ExtendToolStrip()
        {
            WorkItem.ShellService.BuildAllMenus("Jobs");
            WorkItem.ShellService.BuildToolBar("Jobs");
            WorkItem.ShellService.ShowToolBar("Jobs");
            WorkItem.ShellService.ShowMenu("Jobs");
        }        

        private void AddViews()
        {                   
            JobsWorkItem.SmartParts.AddNew<JobProperties>("JobProperties");
            this.JobsWorkItem.SmartParts.AddNew<JobDetailSpace>("JobDetailSpace");
            this.JobsWorkItem.SmartParts.AddNew<TotalLinearFtgView>("TotalLinearFtgView");
            this.JobsWorkItem.SmartParts.AddNew<ImportJobView>("ImportJobView");
            // Must come after JobDetailSpace is registered, because SetTabWorkSpace fetches it by
            // that name to show it.
            this.JobsWorkItem.SetTabWorkSpace();
        }
        #endregion
        
    }
}
