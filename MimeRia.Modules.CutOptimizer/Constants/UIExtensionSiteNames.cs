/*
 * Re-exposes inherited extension-site name constants in this namespace without adding any.
 */
using MimeRia.Modules.CutOptimizer.Interface.Constants;

namespace MimeRia.Modules.CutOptimizer.Constants
{
    public class UIExtensionSiteNames : MimeRia.Modules.CutOptimizer.Interface.Constants.UIExtensionSiteNames
    {
    }
}
