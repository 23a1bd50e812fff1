/*
 * Empty subclass that exposes the shared event topic constants under this namespace.
 */
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;

namespace MimeRia.Infrastructure.Interface.BusinessEntities.Constants
{
   public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
   {
   }
}
