/*
 * Starts the Cut Optimizer module. Run registers services, builds the toolbar, creates two child
 * work items under fixed ids, registers their views, and then builds context menus and the
 * explorer-bar group. The two properties look each work item up by id on every access. So
 * AddWorkItems must run before AddViews and ExtendMenu, which use them.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.WinForms;
using Infragistics.Practices.CompositeUI.WinForms;
using System.Security.Permissions;
using WinLib = Microsoft.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.Commands;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.CutOptimizer.Properties;

namespace MimeRia.Modules.CutOptimizer
{
    #region WorkItem

    public class ModuleController : WorkItemController
    {
        /// <summary>
        /// AddViews ends by showing the batch detail tab, so it depends on the work items created
        /// just before it.
        /// </summary>
        public override void Run()
        {
            AddServices();
            ExtendToolStrip();
            AddWorkItems();
            AddViews();
            ExtendMenu();
        }

        private void AddWorkItems()
        {
            // These ids must match the keys used by the property getters and by AddViews.
            WorkItem.WorkItems.AddNew<CutOptimizerWorkItem>("CutOptimizerWorkItem");
            WorkItem.WorkItems.AddNew<CutOptimizationScenariosWorkItem>("CutOptimizationScenariosWorkItem");
        }
        private void AddServices()
        {
            WorkItem.RegisterService.RegisterAllServices("CutOptimizer");
        }

        #region Public Properties
        public CutOptimizerWorkItem CutOptimizerWorkItem
        {
            get { return WorkItem.WorkItems.Get<CutOptimizerWorkItem>("CutOptimizerWorkItem"); }
        }
        public CutOptimizationScenariosWorkItem CutOptimizationScenariosWorkItem
        {
            get { return WorkItem.WorkItems.Get<CutOptimizationScenariosWorkItem>("CutOptimizationScenariosWorkItem"); }
        }
        #endregion

        #region Menu
        private void ExtendMenu()
        {
            ShellService.BuildContextMenu("AvailableJobs");
            ShellService.BuildContextMenu("AvailableProducts");
            ShellService.BuildContextMenu("JobProductToBatch");
            ShellService.BuildContextMenu("InventoryConsiderList");

            // Register a smart part to the navigation bar
            CutOptimizerWorkItem.SmartParts.AddNew<BatchNavigationView>("BatchNavigationBar");
            // Add the BatchNavigationBar to the Shell's Explorer Bar and connect it up to a command and Cut OptimizerWorkItem
            ShellService.AddGroupToExplorerBarWorkspace("CutOptimizer", "BatchNavigationBar", "CutOptimizerClick", "CutOptimizerWorkItem");
        }
        #endregion

        #region ToolStrip
        private void ExtendToolStrip()
        {
            WorkItem.ShellService.BuildToolBar("CutOptimizer");
        }

        #endregion

        #region View
        private void AddViews()
        {
            // Registered before the SetTabWorkSpace call below, which shows the part by this id.
            CutOptimizerWorkItem.SmartParts.AddNew<BatchDetailView>("BatchDetailSpace");
            // The id must match the one CutOptimizationScenariosWorkItem looks up when the launch
            // event arrives.
            CutOptimizationScenariosWorkItem.SmartParts.AddNew<CutOptimizationScenariosView>("CutOptimizationScenariosView");

            // Shows the Cut Optimizer tab once at start-up, the same call the group command makes.
            WorkItem.WorkItems.Get<CutOptimizerWorkItem>("CutOptimizerWorkItem").SetTabWorkSpace("Cut Optimizer");
        }
        #endregion
    }
    #endregion
}
