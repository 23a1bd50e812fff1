/*
 * Makes the infrastructure UIExtensionSiteNames members reachable under this module's namespace
 * through inheritance.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public class UIExtensionSiteNames: MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
