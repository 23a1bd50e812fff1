/*
 * Exposes the interface assembly's UI extension site names under this module's namespace.
 */
using MimeRia.Modules.JobTracking.Interface.Constants;

namespace MimeRia.Modules.JobTracking.Constants
{
    public class UIExtensionSiteNames : Interface.Constants.UIExtensionSiteNames
    {
    }
}
