/*
 * Re-exposes the inherited UI extension site name constants in this namespace, adding none.
 */
namespace MimeRia.Modules.SharedServices.Services.Constants
{
    public class UIExtensionSiteNames : Interface.Constants.UIExtensionSiteNames
    {
    }
}
