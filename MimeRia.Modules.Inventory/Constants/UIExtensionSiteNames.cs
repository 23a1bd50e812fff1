/*
 * Smart part and dialog keys; the views that ModuleController registers, and the names that
 * InventoryWorkItem passes to ShowDialog, must match these strings exactly.
 */
namespace MimeRia.Modules.Inventory.Constants
{
    public class UIExtensionSiteNames : Interface.Constants.UIExtensionSiteNames
    {
        public const string InventoryNavigation = "InventoryNavigationBar";
        public const string InventorySpace = "Inventoryspace";
        public const string ChooseLocations = "FrmChooseLocations";
        public const string AddInventory = "FrmAddInventoryLength";
        public const string EditInventory = "EditInventory";
        public const string Inventory = "Inventory";
    }
}
