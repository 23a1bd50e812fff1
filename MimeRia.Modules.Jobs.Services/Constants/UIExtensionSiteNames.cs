/*
 * Inherits everything from the shared infrastructure UI extension site names and adds no members.
 */
namespace MimeRia.Modules.Jobs.Services.Constants
{
    public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
