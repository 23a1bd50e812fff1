namespace MimeRia.Modules.Jobs.Interface.Constants
{
    /// <summary>
    /// Public property to access a static list of UI Extension Site names.
    /// </summary>
    public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
    {
    }
}
