/*
 * Command names that extend the shared set; InventoryWorkItem binds its command handlers to these
 * exact strings.
 */
namespace MimeRia.Modules.Inventory.Constants
{
    public class CommandNames : Interface.Constants.CommandNames
    {
        public const string ChooseLocations = "ChooseLocations";
        public const string AddLength = "Add";
        public const string InventoryClick = "InventoryClick";
        public const string Delete = "Delete";
        public const string EditInventory = "Edit";
    }
}
