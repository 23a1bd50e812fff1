namespace MimeRia.Infrastructure.JalriTo {
	/// <summary>
	/// Strongly typed CutOperationSeqCollection
	/// </summary>
   public class CutOperationSeqCollection : CutOperationSeqCollectionOrmTemplate {

      public CutOperationSeqCollection() : base() {}

   }
}
