/*
 * Re-exposes the inherited event topic name constants in this namespace, adding none.
 */
namespace MimeRia.Modules.SharedServices.Services.Constants
{
    public class EventTopicNames : Interface.Constants.EventTopicNames
    {
    }
}
