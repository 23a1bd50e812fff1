/*
 * Adds nothing to the shared interface extension-site name constants it inherits.
 */
namespace MimeRia.Modules.Reports.Constants
{
    public class UIExtensionSiteNames : Modules.Reports.Interface.Constants.UIExtensionSiteNames
    {
    }
}
