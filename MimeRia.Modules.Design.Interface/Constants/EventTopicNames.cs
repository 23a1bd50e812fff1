/*
 * Re-exposes the infrastructure event topic name constants under the design module's namespace.
 */
namespace MimeRia.Modules.Design.Interface.Constants
{
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
        public EventTopicNames() : base() { }
    }
}
