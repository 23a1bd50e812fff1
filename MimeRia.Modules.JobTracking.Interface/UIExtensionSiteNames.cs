/*
 * Empty subclass; module code reaches inherited extension-site members through this namespace.
 */
namespace MimeRia.Modules.JobTracking.Interface.Constants
{
    public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
