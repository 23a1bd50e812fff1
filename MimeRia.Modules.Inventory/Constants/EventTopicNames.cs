/*
 * Broker topics on which InventoryWorkItem publishes its global RefreshTree and RefreshGrid
 * events.
 */
namespace MimeRia.Modules.Inventory.Constants
{
    public class EventTopicNames : Interface.Constants.EventTopicNames
    {
        public const string RefreshTree = "topic://bribeLioEventBroker/RefreshTree";
        public const string RefreshGrid = "topic://bribeLioEventBroker/RefreshGrid";
    }
}
