/*
 * Typed list of Batch entities; its public parameterless constructor lets the base class's FindBy
 * create result lists.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   public class BatchCollection : bribeLioCollectionBase<Batch>
   {
      #region Constructor
      public BatchCollection()
      {}
      #endregion
   }
}
