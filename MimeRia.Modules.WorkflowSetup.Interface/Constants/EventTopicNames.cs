/*
 * Adds no members of its own, so this module's namespace reuses the infrastructure base class's
 * event topic names.
 */
namespace MimeRia.Modules.WorkflowSetup.Interface.Constants
{
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
