/*
 * Empty subclass; module code reaches inherited event-topic members through this namespace.
 */
namespace MimeRia.Modules.JobTracking.Interface.Constants
{
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
