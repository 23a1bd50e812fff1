/*
 * Exposes the infrastructure UI extension site names under this module's namespace, adding none.
 */
namespace MimeRia.Modules.CutConfig.Interface.Constants
{
    public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
