/*
 * Re-exposes the shared event topic name constants under this module's namespace by inheriting
 * them unchanged.
 */
using MimeRia.Modules.CutConfig.Interface.Constants;

namespace MimeRia.Modules.CutConfig.Constants
{
    public class EventTopicNames : Interface.Constants.EventTopicNames
    {
    }
}
