/*
 * Adds no members; the fully qualified base avoids clashing with this class's own name.
 */
using MimeRia.Infrastructure.Interface.Constants;



namespace MimeRia.Modules.Users.Interface.Constants
{
    public class EventTopicNames : Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
