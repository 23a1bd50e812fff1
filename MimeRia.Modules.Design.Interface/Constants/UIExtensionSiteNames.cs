/*
 * Re-exposes the infrastructure UI extension site name constants under the design module's
 * namespace.
 */
namespace MimeRia.Modules.Design.Interface.Constants
{
	public class UIExtensionSiteNames : MimeRia.Infrastructure.Interface.Constants.UIExtensionSiteNames
	{
		public UIExtensionSiteNames() : base(){}
	}
}
