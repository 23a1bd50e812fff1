/*
 * Exposes the infrastructure event topic names under this module's namespace, adding none.
 */
namespace MimeRia.Modules.CutConfig.Interface.Constants
{
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
