/*
 * Makes the shared infrastructure UI extension site names available under this module's namespace.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.Design.Services.Constants
{
    public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
