/*
 * Empty subclass reachable from this module's namespace, inheriting everything from the
 * infrastructure base.
 */
using MimeRia.Infrastructure.Interface.Constants;



namespace MimeRia.Modules.Users.Interface.Constants
{
    public class UIExtensionSiteNames : Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
