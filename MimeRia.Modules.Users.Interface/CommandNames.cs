/*
 * Empty subclass re-exposing the infrastructure base's static members under this module's
 * namespace.
 */
using MimeRia.Infrastructure.Interface.Constants;



namespace MimeRia.Modules.Users.Interface.Constants
{
    public class CommandNames : Infrastructure.Interface.Constants.CommandNames
    {
    }
}
