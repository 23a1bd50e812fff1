/*
 * Empty subclass of the infrastructure UIExtensionSiteNames; inventory code gets its inherited
 * members unchanged.
 */
namespace MimeRia.Modules.Inventory.Interface.Constants
{
    public class UIExtensionSiteNames : Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
        public UIExtensionSiteNames()
        { 
        }
    }
}
