/*
 * Adds no members of its own, so this module's namespace reuses the infrastructure base class's UI
 * extension site names.
 */
namespace MimeRia.Modules.WorkflowSetup.Interface.Constants
{
    public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
