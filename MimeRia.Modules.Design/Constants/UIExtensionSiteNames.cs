/*
 * Inherits the interface UIExtensionSiteNames class unchanged, adding no members of its own.
 */
using MimeRia.Modules.Design.Interface.Constants;

namespace MimeRia.Modules.Design.Constants
{
    public class UIExtensionSiteNames : Interface.Constants.UIExtensionSiteNames
    {
    }
}
