/*
 * Workspace titles and resource names; the group click handler compares the active group text with
 * InventoryTitle before it does anything.
 */
namespace MimeRia.Modules.Inventory.Constants
{
    public class WorkspaceNames : Interface.Constants.WorkspaceNames
    {
        public const string InventoryTitle = "Inventory Manager";
        public const string Inventory = "Inventory";
        public const string InventoryWorkItem = "InventoryWorkItem";
        public const string InventoryBaseImage = "Inventory1";
        public const string InventoryProductImage = "Inventory";
    }
}
