using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Infrastructure.Interface.BusinessEntities.Constants
{
   /// <summary>
   /// Standard UIExtensionSite names.
   /// </summary>
   public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
   {
   }
}
