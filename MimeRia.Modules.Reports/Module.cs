/*
 * Sets up the Reports module. On load it adds a controlled work item to the root work item and
 * runs that item's ModuleController. The controller builds the Reports menus and adds a
 * ReportsWorkItem under the key "ReportsWorkItem". It then registers the Reports services and adds
 * the ReportsView and DesignReportsView smart parts to that work item. The last step depends on
 * order: AddViews reaches the work item through the ReportsWorkItem property, which looks it up by
 * the key AddWorkItems used, so AddWorkItems must run before AddViews.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Reports
{
    public class Module : ModuleInit
    {
        /// <summary>
        /// Root work item supplied through dependency injection; Load adds the controller's work
        /// item beneath it.
        /// </summary>
        private WorkItem _rootWorkItem;

        [InjectionConstructor]
        public Module([ServiceDependency] WorkItem rootWorkItem)
        {
            this._rootWorkItem = rootWorkItem;
        }
        
        public override void Load()
        {
            base.Load();

            // load up the only controller
            ControlledWorkItem<ModuleController> moduleController
                = _rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
            // Run performs all of the module's setup in one pass.
            moduleController.Controller.Run();
        }  
    }

    public class ModuleController : WorkItemController
    {        
        /// <summary>
        /// Run the controller
        /// </summary>
        public override void Run()
        {
            // extend the menu
            ExtendMenu();

            AddWorkItems();

            //Add and register local services
            AddServices();

            // extend the toolbar
            ExtendToolStrip();

            AddViews();
        }
        #region IMPLEMENTATION

        private void AddWorkItems()
        {
            WorkItem.WorkItems.AddNew<ReportsWorkItem>("ReportsWorkItem");
        }

        public ReportsWorkItem ReportsWorkItem
        {
            get
            {
                // Returns the instance AddWorkItems stored under this same key, so the two key
                // strings must stay identical.
                return WorkItem.WorkItems.Get<ReportsWorkItem>("ReportsWorkItem");
            }
        }


        private void AddServices()
        {
            base.WorkItem.RegisterService.RegisterAllServices("Reports");
        }

        /// <summary>
        /// Extend the menu.
        /// </summary>
        private void ExtendMenu()
        {
            base.WorkItem.ShellService.BuildAllMenus("Reports");
        }
        private void ExtendToolStrip()
        {
        }

        private void AddViews()
        {
            // Both views are added to the ReportsWorkItem rather than to the controller's own work
            // item.
            ReportsWorkItem.SmartParts.AddNew<ReportsView>("ReportsView");
            ReportsWorkItem.SmartParts.AddNew<DesignReportsView>("DesignReportsView");
        }

        #endregion
    }
}
