/*
 * Exposes the interface assembly's event topic names under this module's namespace.
 */
using MimeRia.Modules.JobTracking.Interface.Constants;

namespace MimeRia.Modules.JobTracking.Constants
{
    public class EventTopicNames : MimeRia.Modules.JobTracking.Interface.Constants.EventTopicNames
    {
    }
}
