/*
 * Builds the inventory module inside its controlled work item. Run registers the services, builds
 * the toolbar and menus, adds the explorer-bar group with its navigation bar, creates the
 * InventoryWorkItem child and registers its views. The order matters: the views go into
 * InventoryWorkItem, which must exist first, and the final SetTabWorkSpace call looks up the
 * Inventoryspace view that was just added.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.Inventory.Constants;
using MimeRia.Modules.Inventory.Interface.Services;
using CommandNames = MimeRia.Modules.Inventory.Constants.CommandNames;
using UIExtensionSiteNames = MimeRia.Modules.Inventory.Constants.UIExtensionSiteNames;
using WorkspaceNames = MimeRia.Modules.Inventory.Constants.WorkspaceNames;

namespace MimeRia.Modules.Inventory
{
    public class ModuleController : WorkItemController
    {

        public override void Run()
        {
            AddServices();
            ExtendToolStrip();
            ExtendMenu();
            AddWorkItems();
            AddViews();
        }

        private void AddWorkItems()
        {
            // Both the InventoryWorkItem property and AddViews look the child up by this key, so
            // all three places must change together.
            this.WorkItem.WorkItems.AddNew<InventoryWorkItem>("InventoryWorkItem");
        }

        private void AddServices()
        {
            WorkItem.RegisterService.RegisterAllServices("Inventory");
        }

        public InventoryWorkItem InventoryWorkItem
        {
            get
            {
                return this.WorkItem.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem");
            }
        }

        private void ExtendMenu()
        {
            WorkItem.ShellService.BuildAllMenus("Inventory");
            WorkItem.SmartParts.AddNew<InventoryNavigationBar>(UIExtensionSiteNames.InventoryNavigation);

            // Clicking this group fires the InventoryClick command, which
            // InventoryWorkItem.workSpace_GroupClick handles.
            ShellService.AddGroupToExplorerBarWorkspace(WorkspaceNames.Inventory, UIExtensionSiteNames.InventoryNavigation, CommandNames.InventoryClick);
        }

        private void ExtendToolStrip()
        {
            WorkItem.ShellService.BuildToolBar("Inventory");
        }

        private void AddViews()
        {
            // These keys match the names that InventoryWorkItem passes to ShowDialog and to
            // SmartParts.Get.
            this.InventoryWorkItem.SmartParts.AddNew<Inventoryspace>("Inventoryspace");
            this.InventoryWorkItem.SmartParts.AddNew<Views.ChooseLocations.FrmChooseLocations>("FrmChooseLocations");
            this.InventoryWorkItem.SmartParts.AddNew<Views.AddInventoryLength.FrmAddInventoryLength>("FrmAddInventoryLength");
            this.InventoryWorkItem.SmartParts.AddNew<Views.User_Control.EditInventory>("EditInventory");
            this.WorkItem.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem").SetTabWorkSpace("Inventory Manager", "Inventory1");
        }
      
    }
}
