/*
 * Makes the infrastructure EventTopicNames members reachable under this module's namespace through
 * inheritance.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public class EventTopicNames :MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
