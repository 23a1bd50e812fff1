/*
 * Re-exposes the shared UI extension site name constants under this module's namespace by
 * inheriting them unchanged.
 */
using MimeRia.Modules.CutConfig.Interface.Constants;

namespace MimeRia.Modules.CutConfig.Constants
{
    public class UIExtensionSiteNames : Interface.Constants.UIExtensionSiteNames
    {
    }
}
