/*
 * Concrete collection type that adds only a public parameterless constructor to its base.
 */
namespace MimeRia.Infrastructure.JalriTo {

   public class CutOperationCollection : CutOperationCollectionOrmTemplate {
      public CutOperationCollection() : base() {}
   }
}
