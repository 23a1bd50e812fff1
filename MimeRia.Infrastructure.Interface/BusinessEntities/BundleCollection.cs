/*
 * Typed list of Bundle entities; its public parameterless constructor lets base FindBy create
 * result lists.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   public class BundleCollection : bribeLioCollectionBase<Bundle>
   {
      public BundleCollection ()
      {}
   }
}
