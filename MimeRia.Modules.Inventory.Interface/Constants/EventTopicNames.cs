/*
 * Empty subclass of the infrastructure EventTopicNames; inventory code gets its inherited members
 * unchanged.
 */
namespace MimeRia.Modules.Inventory.Interface.Constants
{
    public class EventTopicNames : Infrastructure.Interface.Constants.EventTopicNames
    {
        public EventTopicNames()
        { 
        }
    }
}
