/*
 * Makes the shared infrastructure event topic name constants available under this module's
 * namespace.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.Design.Services.Constants
{
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
