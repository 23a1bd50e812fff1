/*
 * Inherits everything from the shared infrastructure event topic names and adds no members.
 */
namespace MimeRia.Modules.Jobs.Services.Constants
{
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
